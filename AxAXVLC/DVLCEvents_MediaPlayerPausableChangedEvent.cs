/*
 * Carries the pausable flag reported by the control; the sink builds a new instance for each
 * callback before handlers run.
 */
namespace AxAXVLC {
	/* EVENTHANDLER DVLCEvents::MediaPlayerPausableChangedEvent */
	public class DVLCEvents_MediaPlayerPausableChangedEvent 
	{

		#region Private Data Members

		public bool pausable; 
		#endregion

		#region Construction/Finalization
		public DVLCEvents_MediaPlayerPausableChangedEvent(bool pausable)
		{
			this.pausable = pausable;
		}
		#endregion
	}
}
