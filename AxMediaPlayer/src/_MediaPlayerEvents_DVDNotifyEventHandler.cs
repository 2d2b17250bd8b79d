using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the DVDNotify event.
	public delegate void _MediaPlayerEvents_DVDNotifyEventHandler(object sender, _MediaPlayerEvents_DVDNotifyEvent e);
}
