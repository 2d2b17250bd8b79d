using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the EndOfStream event.
	public class _MediaPlayerEvents_EndOfStreamEvent
	{
		/// <summary>
		/// The result code from the player is passed through unchanged.
		/// </summary>
		public int result;
	
		public _MediaPlayerEvents_EndOfStreamEvent(int result)
		{
			this.result = result;
		}
	}
}
