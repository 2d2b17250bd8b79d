/*
 * Carries a Warning callback's type code, integer parameter and description string as public
 * fields copied from the constructor's arguments.
 */
using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the Warning event.
	public class _MediaPlayerEvents_WarningEvent
	{
		public int warningType;
		public int param;
		public string description;
	
		public _MediaPlayerEvents_WarningEvent(int warningType,int param,string description)
		{
			this.warningType = warningType;
			this.param = param;
			this.description = description;
		}
	}
}
