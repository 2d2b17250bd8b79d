using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the Disconnect event.
	public delegate void _MediaPlayerEvents_DisconnectEventHandler(object sender, _MediaPlayerEvents_DisconnectEvent e);
}
