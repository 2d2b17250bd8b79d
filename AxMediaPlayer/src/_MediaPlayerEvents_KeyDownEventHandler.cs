using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the KeyDown event.
	public delegate void _MediaPlayerEvents_KeyDownEventHandler(object sender, _MediaPlayerEvents_KeyDownEvent e);
}
