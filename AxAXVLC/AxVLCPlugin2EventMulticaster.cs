/*
 * Receives event calls from the unmanaged ActiveX control through the AXVLC.DVLCEvents interface
 * and hands each one to the owning AxVLCPlugin2 wrapper, which raises the matching managed event.
 * Events with no payload are passed on with a fresh System.EventArgs. Events that carry one value
 * first wrap it in the matching DVLCEvents_* class. The only shared state is the parent reference
 * fixed at construction, so an instance must be built with its wrapper before any event reaches
 * it.
 */
using System;
using System.Runtime.InteropServices;

namespace AxAXVLC {

	/* EVENTMULTICASTER */
	// Handles events raised from the unmanaged ActiveX control.
	// Translates new EventHandler + EventArgs into new DVLCEvents + EventArgs delegates.	
	[ClassInterface(ClassInterfaceType.None)] 
	public class AxVLCPlugin2EventMulticaster : AXVLC.DVLCEvents
	{

		#region Private Data Members
		/// <summary>
		/// Every callback forwards to this wrapper's Raise methods and also passes it as the
		/// sender, so subscribers see the control rather than this sink.
		/// </summary>
		AxVLCPlugin2 parent;
		#endregion

		#region Construction/Finalization
		/// <summary>
		/// The parent is stored without a null check, so a null parent fails with a
		/// NullReferenceException at the first incoming event, not here.
		/// </summary>
		public AxVLCPlugin2EventMulticaster(AxVLCPlugin2 parent) 
		{
			this.parent = parent;
		}
		#endregion
		 
		
		#region Functions wrapping to Managed Events

		/// <summary>
		/// These methods are virtual, so a derived sink can override how a single event is
		/// forwarded.
		/// </summary>
		public virtual void MediaPlayerNothingSpecial()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerNothingSpecial(parent, e);
		}


		public virtual void MediaPlayerOpening()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerOpening(parent, e);
		}


		/// <summary>
		/// The value from the control is copied into the args object unchanged, with no range check
		/// or conversion before subscribers see it.
		/// </summary>
		public virtual void MediaPlayerBuffering(int cache)
		{
			DVLCEvents_MediaPlayerBufferingEvent e = new DVLCEvents_MediaPlayerBufferingEvent(cache);
			parent.RaiseOnMediaPlayerBuffering(parent, e);
		}


		public virtual void MediaPlayerPlaying()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerPlaying(parent, e);
		}


		public virtual void MediaPlayerPaused()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerPaused(parent, e);
		}


		public virtual void MediaPlayerForward()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerForward(parent, e);
		}


		public virtual void MediaPlayerBackward()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerBackward(parent, e);
		}


		public virtual void MediaPlayerEncounteredError()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerEncounteredError(parent, e);
		}


		public virtual void MediaPlayerEndReached()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerEndReached(parent, e);
		}


		public virtual void MediaPlayerStopped()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerStopped(parent, e);
		}


		public virtual void MediaPlayerStopAsyncDone()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerStopAsyncDone(parent, e);
		}


		/// <summary>
		/// This follows the same pattern as buffering: the int arrives from the control and reaches
		/// handlers as e.time.
		/// </summary>
		public virtual void MediaPlayerTimeChanged(int time)
		{
			DVLCEvents_MediaPlayerTimeChangedEvent e = new DVLCEvents_MediaPlayerTimeChangedEvent(time);
			parent.RaiseOnMediaPlayerTimeChanged(parent, e);
		}


		/// <summary>
		/// The float position is forwarded as it is, so handlers read exactly what the control
		/// reported in e.position.
		/// </summary>
		public virtual void MediaPlayerPositionChanged(float position)
		{
			DVLCEvents_MediaPlayerPositionChangedEvent e = new DVLCEvents_MediaPlayerPositionChangedEvent(position);
			parent.RaiseOnMediaPlayerPositionChanged(parent, e);
		}


		/// <summary>
		/// Boolean payloads follow the same wrap-and-forward path and reach handlers as e.seekable
		/// here and e.pausable below.
		/// </summary>
		public virtual void MediaPlayerSeekableChanged(bool seekable)
		{
			DVLCEvents_MediaPlayerSeekableChangedEvent e = new DVLCEvents_MediaPlayerSeekableChangedEvent(seekable);
			parent.RaiseOnMediaPlayerSeekableChanged(parent, e);
		}


		public virtual void MediaPlayerPausableChanged(bool pausable)
		{
			DVLCEvents_MediaPlayerPausableChangedEvent e = new DVLCEvents_MediaPlayerPausableChangedEvent(pausable);
			parent.RaiseOnMediaPlayerPausableChanged(parent, e);
		}


		public virtual void MediaPlayerMediaChanged()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerMediaChanged(parent, e);
		}


		public virtual void MediaPlayerTitleChanged(int title)
		{
			DVLCEvents_MediaPlayerTitleChangedEvent e = new DVLCEvents_MediaPlayerTitleChangedEvent(title);
			parent.RaiseOnMediaPlayerTitleChanged(parent, e);
		}


		public virtual void MediaPlayerLengthChanged(int length)
		{
			DVLCEvents_MediaPlayerLengthChangedEvent e = new DVLCEvents_MediaPlayerLengthChangedEvent(length);
			parent.RaiseOnMediaPlayerLengthChanged(parent, e);
		}


		public virtual void MediaPlayerChapterChanged(int chapter)
		{
			DVLCEvents_MediaPlayerChapterChangedEvent e = new DVLCEvents_MediaPlayerChapterChangedEvent(chapter);
			parent.RaiseOnMediaPlayerChapterChanged(parent, e);
		}


		public virtual void MediaPlayerVout(int count)
		{
			DVLCEvents_MediaPlayerVoutEvent e = new DVLCEvents_MediaPlayerVoutEvent(count);
			parent.RaiseOnMediaPlayerVout(parent, e);
		}


		public virtual void MediaPlayerMuted()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerMuted(parent, e);
		}


		public virtual void MediaPlayerUnmuted()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnMediaPlayerUnmuted(parent, e);
		}


		/// <summary>
		/// Like the other callbacks, this one allocates a new args object per call, so a later
		/// event never overwrites an object a handler kept.
		/// </summary>
		public virtual void MediaPlayerAudioVolume(float volume)
		{
			DVLCEvents_MediaPlayerAudioVolumeEvent e = new DVLCEvents_MediaPlayerAudioVolumeEvent(volume);
			parent.RaiseOnMediaPlayerAudioVolume(parent, e);
		}
		#endregion
	}
}
