using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the OpenStateChange event.
	public class _MediaPlayerEvents_OpenStateChangeEvent
	{
		/// <summary>
		/// States are plain integers passed through unchanged, not mapped to an enum.
		/// </summary>
		public int oldState;
		public int newState;
	
		public _MediaPlayerEvents_OpenStateChangeEvent(int oldState,int newState)
		{
			this.oldState = oldState;
			this.newState = newState;
		}
	}
}
