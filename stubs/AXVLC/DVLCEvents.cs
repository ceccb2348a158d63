// Stand-in for the VLC ActiveX plug-in's COM type library (axvlc.dll), which can't be had here.
// Only the shapes the program and its AxAXVLC wrapper use are given; nothing here talks to VLC.
namespace AXVLC
{
    /// <summary>
    /// The plug-in's outgoing event interface. A sink given to <see cref="VLCPlugin2Class.Advise"/>
    /// gets these calls on the thread that drove the plug-in (the AxAXVLC control drives it from
    /// its own WinForms timer, so that is the form's thread).
    /// </summary>
    public interface DVLCEvents
    {
        void MediaPlayerNothingSpecial();
        void MediaPlayerOpening();
        void MediaPlayerBuffering(int cache);
        void MediaPlayerPlaying();
        void MediaPlayerPaused();
        void MediaPlayerForward();
        void MediaPlayerBackward();
        void MediaPlayerEncounteredError();
        void MediaPlayerEndReached();
        void MediaPlayerStopped();
        void MediaPlayerStopAsyncDone();
        /// <summary>Media time in milliseconds.</summary>
        void MediaPlayerTimeChanged(int time);
        /// <summary>Media position, 0 to 1.</summary>
        void MediaPlayerPositionChanged(float position);
        void MediaPlayerSeekableChanged(bool seekable);
        void MediaPlayerPausableChanged(bool pausable);
        void MediaPlayerMediaChanged();
        void MediaPlayerTitleChanged(int title);
        /// <summary>Media length in milliseconds.</summary>
        void MediaPlayerLengthChanged(int length);
        void MediaPlayerChapterChanged(int chapter);
        void MediaPlayerVout(int count);
        void MediaPlayerMuted();
        void MediaPlayerUnmuted();
        void MediaPlayerAudioVolume(float volume);
    }
}
