/*
 * Wraps the int chapter value from the control; the sink builds one per callback and handlers read
 * e.chapter.
 */
namespace AxAXVLC {
	/* EVENTHANDLER DVLCEvents::MediaPlayerChapterChangedEvent */
	public class DVLCEvents_MediaPlayerChapterChangedEvent 
	{

		#region Private Data Members

		public int chapter; 
		#endregion

		#region Construction/Finalization
		public DVLCEvents_MediaPlayerChapterChangedEvent(int chapter)
		{
			this.chapter = chapter;
		}
		#endregion
	}
}
