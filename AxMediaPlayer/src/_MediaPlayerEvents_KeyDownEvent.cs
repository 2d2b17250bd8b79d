using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the KeyDown event.
	public class _MediaPlayerEvents_KeyDownEvent
	{
		/// <summary>
		/// Key code and shift state are raw shorts from the player, passed through unchanged.
		/// </summary>
		public short keyCode;
		public short shiftState;
	
		public _MediaPlayerEvents_KeyDownEvent(short keyCode,short shiftState)
		{
			this.keyCode = keyCode;
			this.shiftState = shiftState;
		}
	}
}
