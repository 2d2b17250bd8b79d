/*
 * Carries the three integers of a DVDNotify callback, an event code and two parameters, as public
 * fields set by the constructor.
 */
using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the DVDNotify event.
	public class _MediaPlayerEvents_DVDNotifyEvent
	{
		public int eventCode;
		public int eventParam1;
		public int eventParam2;
	
		public _MediaPlayerEvents_DVDNotifyEvent(int eventCode,int eventParam1,int eventParam2)
		{
			this.eventCode = eventCode;
			this.eventParam1 = eventParam1;
			this.eventParam2 = eventParam2;
		}
	}
}
