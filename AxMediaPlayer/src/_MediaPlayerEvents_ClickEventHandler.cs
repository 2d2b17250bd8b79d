using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the Click event.
	public delegate void _MediaPlayerEvents_ClickEventHandler(object sender, _MediaPlayerEvents_ClickEvent e);
}
