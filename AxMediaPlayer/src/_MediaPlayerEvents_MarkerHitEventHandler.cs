using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the MarkerHit event.
	public delegate void  _MediaPlayerEvents_MarkerHitEventHandler(object sender, _MediaPlayerEvents_MarkerHitEvent e);
}
