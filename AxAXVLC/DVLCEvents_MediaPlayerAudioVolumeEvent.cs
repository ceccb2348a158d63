/*
 * Holds the float volume reported by the control's audio-volume callback, set by the constructor
 * and read by handlers.
 */
namespace AxAXVLC {
	/* EVENTHANDLER DVLCEvents::MediaPlayerAudioVolumeEvent */
	public class DVLCEvents_MediaPlayerAudioVolumeEvent 
	{

		#region Private Data Members

		public float volume; 
		#endregion

		#region Construction/Finalization
		public DVLCEvents_MediaPlayerAudioVolumeEvent(float volume)
		{
			this.volume = volume;
		}
		#endregion
	}
}
