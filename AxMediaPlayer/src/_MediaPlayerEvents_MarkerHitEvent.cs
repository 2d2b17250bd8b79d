using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the MarkerHit event.
	public class _MediaPlayerEvents_MarkerHitEvent
	{
		/// <summary>
		/// The marker number arrives unchanged from the player.
		/// </summary>
		public int markerNum;
	
		public _MediaPlayerEvents_MarkerHitEvent(int markerNum)
		{
			this.markerNum = markerNum;
		}
	}
}
