using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the PlayStateChange event.
	public class _MediaPlayerEvents_PlayStateChangeEvent
	{
		/// <summary>
		/// States are plain integers passed through unchanged, not mapped to an enum.
		/// </summary>
		public int oldState;
		public int newState;
	
		public _MediaPlayerEvents_PlayStateChangeEvent(int oldState,int newState)
		{
			this.oldState = oldState;
			this.newState = newState;
		}
	}
}
