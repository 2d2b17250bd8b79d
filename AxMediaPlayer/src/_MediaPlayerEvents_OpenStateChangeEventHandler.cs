using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the OpenStateChange event.
	public delegate void _MediaPlayerEvents_OpenStateChangeEventHandler(object sender, _MediaPlayerEvents_OpenStateChangeEvent e);
}
