using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the KeyUp event.
	public delegate void  _MediaPlayerEvents_KeyUpEventHandler(object sender, _MediaPlayerEvents_KeyUpEvent e);
}
