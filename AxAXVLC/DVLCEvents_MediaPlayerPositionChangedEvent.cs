/*
 * Wraps the float position reported by the control, which the sink passes unchanged to handlers as
 * e.position.
 */
namespace AxAXVLC {
	/* EVENTHANDLER DVLCEvents::MediaPlayerPositionChangedEvent */
	public class DVLCEvents_MediaPlayerPositionChangedEvent 
	{

		#region Private Data Members

		public float position; 
		#endregion

		#region Construction/Finalization
		public DVLCEvents_MediaPlayerPositionChangedEvent(float position)
		{
			this.position = position;
		}
		#endregion
	}
}
