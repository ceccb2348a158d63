/*
 * Holds the int time value from the time-changed callback, which the constructor copies in
 * unchanged for handlers.
 */
namespace AxAXVLC {
	/* EVENTHANDLER DVLCEvents::MediaPlayerTimeChangedEvent */
	public class DVLCEvents_MediaPlayerTimeChangedEvent 
	{

		#region Private Data Members

		public int time; 
		#endregion

		#region Construction/Finalization
		public DVLCEvents_MediaPlayerTimeChangedEvent(int time)
		{
			this.time = time;
		}
		#endregion
	}
}
