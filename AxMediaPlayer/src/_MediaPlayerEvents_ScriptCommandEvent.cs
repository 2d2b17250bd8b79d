using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the ScriptCommand event.
	public class _MediaPlayerEvents_ScriptCommandEvent
	{
		/// <summary>
		/// Both strings come straight from the player and may be null or empty.
		/// </summary>
		public string scType;
		public string param;
	
		public _MediaPlayerEvents_ScriptCommandEvent(string scType,string param)
		{
			this.scType = scType;
			this.param = param;
		}
	}
}
