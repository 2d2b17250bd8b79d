/*
 * Carries a MouseDown callback's button, shift state and x and y position as public, writable
 * fields filled by the constructor.
 */
using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the MouseDown event.
	public class _MediaPlayerEvents_MouseDownEvent
	{
		public short button;
		public short shiftState;
		public int x;
		public int y;
	
		public _MediaPlayerEvents_MouseDownEvent(short button,short shiftState,int x,int y)
		{
			this.button = button;
			this.shiftState = shiftState;
			this.x = x;
			this.y = y;
		}
	}
}
