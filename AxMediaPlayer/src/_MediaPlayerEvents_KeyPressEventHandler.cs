using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the KeyPress event.
	public delegate void _MediaPlayerEvents_KeyPressEventHandler(object sender, _MediaPlayerEvents_KeyPressEvent e);
}
