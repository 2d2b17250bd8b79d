using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Represents the method that will handle the DblClick event.
	public delegate void _MediaPlayerEvents_DblClickEventHandler(object sender, _MediaPlayerEvents_DblClickEvent e);
}
