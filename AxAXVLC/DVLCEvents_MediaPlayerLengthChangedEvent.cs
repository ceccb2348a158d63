/*
 * Packages the int length from the length-changed callback so that handlers of the matching
 * delegate can read e.length.
 */
namespace AxAXVLC {
	/* EVENTHANDLER DVLCEvents::MediaPlayerLengthChangedEvent */
	public class DVLCEvents_MediaPlayerLengthChangedEvent 
	{

		#region Private Data Members

		public int length; 
		#endregion

		#region Construction/Finalization
		public DVLCEvents_MediaPlayerLengthChangedEvent(int length)
		{
			this.length = length;
		}
		#endregion
	}
}
