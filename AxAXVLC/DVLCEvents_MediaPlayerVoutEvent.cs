/*
 * Carries the int count from the control's Vout callback to handlers, stored unchanged by the
 * constructor.
 */
namespace AxAXVLC {
	/* EVENTHANDLER DVLCEvents::MediaPlayerVoutEvent */
	public class DVLCEvents_MediaPlayerVoutEvent 
	{

		#region Private Data Members

		public int count; 
		#endregion

		#region Construction/Finalization
		public DVLCEvents_MediaPlayerVoutEvent(int count)
		{
			this.count = count;
		}
		#endregion
	}
}
