/*
 * Carries the old and new position values of a PositionChange callback as public double fields set
 * by the constructor.
 */
using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the PositionChange event.
	public class _MediaPlayerEvents_PositionChangeEvent
	{
		public double oldPosition;
		public double newPosition;
	
		public _MediaPlayerEvents_PositionChangeEvent(double oldPosition,double newPosition)
		{
			this.oldPosition = oldPosition;
			this.newPosition = newPosition;
		}
	}
}
