using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the Warning event.
	public delegate void _MediaPlayerEvents_WarningEventHandler(object sender, _MediaPlayerEvents_WarningEvent e);
}
