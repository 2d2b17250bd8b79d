using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the PositionChange event.
	public delegate void _MediaPlayerEvents_PositionChangeEventHandler(object sender, _MediaPlayerEvents_PositionChangeEvent e);
}
