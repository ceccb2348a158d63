/*
 * Carries the int cache value from the buffering callback to handlers through a public field set
 * by the constructor.
 */
namespace AxAXVLC {
	/* EVENTHANDLER DVLCEvents::MediaPlayerBufferingEvent */
	public class DVLCEvents_MediaPlayerBufferingEvent 
	{

		#region Private Data Members

		public int cache; 
		#endregion

		#region Construction/Finalization
		public DVLCEvents_MediaPlayerBufferingEvent(int cache)
		{
			this.cache = cache;
		}
		#endregion
	}
}
