using System.Windows.Forms;
namespace AxMediaPlayer
{
	// Summary:
	//     Provides data for the KeyPress event.
	public class _MediaPlayerEvents_KeyPressEvent
	{
		/// <summary>
		/// The character code is a raw short from the player.
		/// </summary>
		public short characterCode;
	
		public _MediaPlayerEvents_KeyPressEvent(short characterCode)
		{
			this.characterCode = characterCode;
		}
	}
}
