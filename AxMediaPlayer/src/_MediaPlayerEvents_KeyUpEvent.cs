using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the KeyUp event.
	public class _MediaPlayerEvents_KeyUpEvent
	{
		/// <summary>
		/// Key code and shift state are raw shorts, passed through unchanged.
		/// </summary>
		public short keyCode;
		public short shiftState;
		public _MediaPlayerEvents_KeyUpEvent(short keyCode,short shiftState)
		{
			this.keyCode = keyCode;
			this.shiftState = shiftState;
		}
	}
}
