using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the Disconnect event.
	public class _MediaPlayerEvents_DisconnectEvent
	{
		/// <summary>
		/// The result code from the player is passed through unchanged.
		/// </summary>
		public int result;
	
		public _MediaPlayerEvents_DisconnectEvent(int result)
		{
			this.result = result;
		}
	}
}
