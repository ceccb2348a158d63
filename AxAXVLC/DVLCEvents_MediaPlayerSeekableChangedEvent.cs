/*
 * Carries the seekable flag from the control's callback in a public field that the constructor
 * sets and handlers read.
 */
namespace AxAXVLC {
	/* EVENTHANDLER DVLCEvents::MediaPlayerSeekableChangedEvent */
	public class DVLCEvents_MediaPlayerSeekableChangedEvent 
	{

		#region Private Data Members

		public bool seekable; 
		#endregion

		#region Construction/Finalization
		public DVLCEvents_MediaPlayerSeekableChangedEvent(bool seekable)
		{
			this.seekable = seekable;
		}
		#endregion
	}
}
