using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the MouseMove event.
	public delegate void  _MediaPlayerEvents_MouseMoveEventHandler(object sender, _MediaPlayerEvents_MouseMoveEvent e);
}
