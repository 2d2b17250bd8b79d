using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the Buffering event.
	public class _MediaPlayerEvents_BufferingEvent
	{
		/// <summary>
		/// True when buffering begins, false when it ends.
		/// </summary>
		public bool start;
	
		public _MediaPlayerEvents_BufferingEvent(bool start)
		{
			this.start = start;
		}
	}
}
