using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the ScriptCommand event.
	public delegate void _MediaPlayerEvents_ScriptCommandEventHandler(object sender, _MediaPlayerEvents_ScriptCommandEvent e);
}
