using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the MouseDown event.
	public delegate void _MediaPlayerEvents_MouseDownEventHandler(object sender, _MediaPlayerEvents_MouseDownEvent e);
}
