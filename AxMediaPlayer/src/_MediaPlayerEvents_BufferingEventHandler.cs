using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the Buffering event.
	public delegate void _MediaPlayerEvents_BufferingEventHandler(object sender, _MediaPlayerEvents_BufferingEvent e);
}
