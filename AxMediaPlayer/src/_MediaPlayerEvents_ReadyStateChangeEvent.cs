using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the ReadyStateChange event.
	public class _MediaPlayerEvents_ReadyStateChangeEvent
	{
		/// <summary>
		/// Holds the ready state exactly as the player passed it, with no checking or mapping.
		/// </summary>
		public MediaPlayer.ReadyStateConstants readyState;
	
		public _MediaPlayerEvents_ReadyStateChangeEvent(MediaPlayer.ReadyStateConstants readyState)
		{
			this.readyState = readyState;
		}
	}
}
