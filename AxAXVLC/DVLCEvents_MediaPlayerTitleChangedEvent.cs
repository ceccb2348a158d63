/*
 * Wraps the int title value reported by the control so that handlers of the title-changed delegate
 * can read e.title.
 */
namespace AxAXVLC {
	/* EVENTHANDLER DVLCEvents::MediaPlayerTitleChangedEvent */
	public class DVLCEvents_MediaPlayerTitleChangedEvent 
	{

		#region Private Data Members

		public int title; 
		#endregion

		#region Construction/Finalization
		public DVLCEvents_MediaPlayerTitleChangedEvent(int title)
		{
			this.title = title;
		}
		#endregion
	}
}
