using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the MouseUp event.
	public delegate void  _MediaPlayerEvents_MouseUpEventHandler(object sender, _MediaPlayerEvents_MouseUpEvent e);
}
