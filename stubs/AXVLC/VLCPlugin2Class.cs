using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;

namespace AXVLC
{
    /// <summary>libvlc's player states.</summary>
    public enum VLCState
    {
        NothingSpecial = 0,
        Opening = 1,
        Buffering = 2,
        Playing = 3,
        Paused = 4,
        Stopped = 5,
        Ended = 6,
        Error = 7,
    }

    /// <summary>
    /// A plain renderer stand-in for the VLC plug-in: a playlist and a play clock, no decoding.
    /// While playing, input.time advances by elapsed wall time x input.rate; the length comes
    /// from the file's header (<see cref="MediaHeader"/>), and when the clock reaches it playback
    /// ends with EndReached. A file whose length can't be read plays with length 0 and never ends
    /// by itself; a file that isn't there gives EncounteredError.
    /// <para>
    /// The plug-in has no thread of its own: the clock is read lazily, and end of media and the
    /// TimeChanged/PositionChanged notifications happen in <see cref="Tick"/>, which the host
    /// calls regularly (the AxAXVLC control calls it from a WinForms timer). Events go to the
    /// sinks given to <see cref="Advise"/>, in order, on the thread that called the plug-in, and
    /// never nested: a handler that calls back into the plug-in has its events delivered after
    /// it returns.
    /// </para>
    /// </summary>
    public class VLCPlugin2Class
    {
        /// <summary>What VersionInfo returns; the forms need its first digit to be 3 or more.</summary>
        public const string StandInVersion = "3.0.0 stand-in";

        private sealed class Item
        {
            public string Mrl;
        }

        private static readonly Stopwatch Wall = Stopwatch.StartNew();

        private readonly object sync = new object();
        private readonly List<Item> items = new List<Item>();
        private readonly List<DVLCEvents> sinks = new List<DVLCEvents>();
        private readonly Queue<Action<DVLCEvents>> pending = new Queue<Action<DVLCEvents>>();
        private bool dispatching;

        private int current = -1;
        private VLCState state = VLCState.NothingSpecial;
        private string mediaPath = "";
        private MediaInfo media = new MediaInfo();
        private double baseTime;       // media ms at the anchor
        private double anchorWall;     // clock ms when baseTime was taken
        private double rate = 1.0;
        private int lastTimeSent = int.MinValue;
        private bool mute;
        private string aspect = "";
        private Func<double> clock = () => Wall.Elapsed.TotalMilliseconds;

        private readonly PlaylistImpl playlistObj;
        private readonly ItemsImpl itemsObj;
        private readonly InputImpl inputObj;
        private readonly AudioImpl audioObj;
        private readonly VideoImpl videoObj;

        public VLCPlugin2Class()
        {
            itemsObj = new ItemsImpl(this);
            playlistObj = new PlaylistImpl(this);
            inputObj = new InputImpl(this);
            audioObj = new AudioImpl(this);
            videoObj = new VideoImpl(this);
        }

        // ---- connection point ----------------------------------------------------------------

        /// <summary>Adds an event sink (the COM connection point's Advise).</summary>
        public void Advise(DVLCEvents sink)
        {
            if (sink == null) throw new ArgumentNullException(nameof(sink));
            lock (sync) { if (!sinks.Contains(sink)) sinks.Add(sink); }
        }

        /// <summary>Removes an event sink.</summary>
        public void Unadvise(DVLCEvents sink)
        {
            lock (sync) { sinks.Remove(sink); }
        }

        // ---- the plug-in's own members ---------------------------------------------------------

        /// <summary>VLC's version string; the stand-in says "3.0.0 stand-in".</summary>
        public string VersionInfo => StandInVersion;
        public IVLCAudio audio => audioObj;
        public IVLCInput input => inputObj;
        public IVLCPlaylist playlist => playlistObj;
        public IVLCVideo video => videoObj;

        // ---- for the host (the AxAXVLC control) and for tests ---------------------------------

        /// <summary>
        /// The wall clock in milliseconds that the play clock follows. Tests may set their own;
        /// the default is a monotonic stopwatch.
        /// </summary>
        public Func<double> Clock
        {
            get { lock (sync) return clock; }
            set
            {
                if (value == null) throw new ArgumentNullException(nameof(value));
                lock (sync)
                {
                    double t = CurrentTime();
                    clock = value;
                    baseTime = t;
                    anchorWall = clock();
                }
            }
        }

        public VLCState State { get { lock (sync) return state; } }

        /// <summary>The file the current item resolved to ("" when none).</summary>
        public string MediaPath { get { lock (sync) return mediaPath; } }

        /// <summary>
        /// Advances the play clock: raises TimeChanged and PositionChanged when the time moved,
        /// and at the length stops the clock and raises EndReached.
        /// </summary>
        public void Tick()
        {
            lock (sync)
            {
                if (state == VLCState.Playing)
                {
                    double t = CurrentTime();
                    double len = media.LengthMs;
                    if (len > 0 && t >= len)
                        ReachEnd();
                    else
                        ReportTime(t);
                }
            }
            Flush();
        }

        // ---- the clock ------------------------------------------------------------------------

        private bool Loaded =>
            state == VLCState.Opening || state == VLCState.Buffering ||
            state == VLCState.Playing || state == VLCState.Paused || state == VLCState.Ended;

        private double CurrentTime()
        {
            double len = media.LengthMs;
            switch (state)
            {
                case VLCState.Playing:
                    double t = baseTime + (clock() - anchorWall) * rate;
                    if (len > 0 && t > len) t = len;
                    return Math.Max(0, t);
                case VLCState.Opening:
                case VLCState.Buffering:
                case VLCState.Paused:
                    return baseTime;
                case VLCState.Ended:
                    return len > 0 ? len : baseTime;
                default:
                    return 0;
            }
        }

        private void Rebase()
        {
            baseTime = CurrentTime();
            anchorWall = clock();
        }

        private double Position(double t)
        {
            double len = media.LengthMs;
            return len > 0 ? Math.Min(1.0, Math.Max(0.0, t / len)) : 0.0;
        }

        private void ReportTime(double t)
        {
            int ms = (int)Math.Min(int.MaxValue, Math.Round(t));
            if (ms == lastTimeSent) return;
            lastTimeSent = ms;
            float pos = (float)Position(t);
            Raise(s => s.MediaPlayerTimeChanged(ms));
            Raise(s => s.MediaPlayerPositionChanged(pos));
        }

        private void ReachEnd()
        {
            baseTime = media.LengthMs;
            state = VLCState.Ended;
            ReportTime(baseTime);
            Raise(s => s.MediaPlayerEndReached());
        }

        // ---- playlist operations (all called under the lock) --------------------------------------

        private int Add(string uri)
        {
            if (uri == null) throw new ArgumentNullException(nameof(uri));
            items.Add(new Item { Mrl = uri });
            return items.Count - 1;
        }

        private void Open(int index)
        {
            current = index;
            lastTimeSent = int.MinValue;
            mediaPath = MediaUri.ToPath(items[index].Mrl);
            media = new MediaInfo();
            baseTime = 0;
            anchorWall = clock();
            state = VLCState.Opening;
            Raise(s => s.MediaPlayerMediaChanged());
            Raise(s => s.MediaPlayerOpening());

            bool exists;
            try { exists = File.Exists(mediaPath); }
            catch (Exception) { exists = false; }
            if (!exists)
            {
                state = VLCState.Error;
                Raise(s => s.MediaPlayerEncounteredError());
                return;
            }

            media = MediaHeader.Read(mediaPath);
            int len = (int)Math.Min(int.MaxValue, Math.Round(media.LengthMs));
            Raise(s => s.MediaPlayerBuffering(100));
            Raise(s => s.MediaPlayerLengthChanged(len));
            Raise(s => s.MediaPlayerSeekableChanged(true));
            Raise(s => s.MediaPlayerPausableChanged(true));
            state = VLCState.Playing;
            baseTime = 0;
            anchorWall = clock();
            Raise(s => s.MediaPlayerPlaying());
            Raise(s => s.MediaPlayerVout(1));
            ReportTime(0);
        }

        private void Play()
        {
            switch (state)
            {
                case VLCState.Paused:
                    Resume();
                    break;
                case VLCState.Playing:
                case VLCState.Opening:
                case VLCState.Buffering:
                    break;
                default:
                    if (current >= 0 && current < items.Count) Open(current);
                    else if (items.Count > 0) Open(0);
                    break;
            }
        }

        private void Pause()
        {
            if (state != VLCState.Playing) return;
            Rebase();
            state = VLCState.Paused;
            Raise(s => s.MediaPlayerPaused());
        }

        private void Resume()
        {
            if (state != VLCState.Paused) return;
            anchorWall = clock();
            state = VLCState.Playing;
            Raise(s => s.MediaPlayerPlaying());
        }

        private void Stop()
        {
            if (!Loaded && state != VLCState.Error) return;
            state = VLCState.Stopped;
            baseTime = 0;
            lastTimeSent = int.MinValue;
            Raise(s => s.MediaPlayerStopped());
        }

        private void Clear()
        {
            Stop();
            items.Clear();
            current = -1;
        }

        private void Seek(double ms)
        {
            if (state != VLCState.Playing && state != VLCState.Paused &&
                state != VLCState.Opening && state != VLCState.Buffering) return;
            if (double.IsNaN(ms)) return;
            double len = media.LengthMs;
            double t = Math.Max(0, ms);
            if (len > 0) t = Math.Min(t, len);
            baseTime = t;
            anchorWall = clock();
            ReportTime(t);
        }

        // ---- events -----------------------------------------------------------------------------

        private void Raise(Action<DVLCEvents> call)
        {
            lock (sync) pending.Enqueue(call);
        }

        /// <summary>Delivers queued events outside the lock, in order, never nested.</summary>
        private void Flush()
        {
            while (true)
            {
                Action<DVLCEvents> call;
                DVLCEvents[] targets;
                lock (sync)
                {
                    if (dispatching || pending.Count == 0) return;
                    call = pending.Dequeue();
                    targets = sinks.ToArray();
                    dispatching = true;
                }
                try
                {
                    foreach (DVLCEvents sink in targets) call(sink);
                }
                finally
                {
                    lock (sync) dispatching = false;
                }
            }
        }

        /// <summary>Runs an operation under the lock, then delivers the events it raised.</summary>
        private T Do<T>(Func<T> op)
        {
            T result;
            lock (sync) result = op();
            Flush();
            return result;
        }

        private void Do(Action op)
        {
            lock (sync) op();
            Flush();
        }

        // ---- the COM sub-objects --------------------------------------------------------------

        private sealed class PlaylistImpl : IVLCPlaylist
        {
            private readonly VLCPlugin2Class p;
            public PlaylistImpl(VLCPlugin2Class p) { this.p = p; }

            public bool isPlaying
            {
                get
                {
                    lock (p.sync)
                        return p.state == VLCState.Playing || p.state == VLCState.Opening || p.state == VLCState.Buffering;
                }
            }

            public int add(string uri) => p.Do(() => p.Add(uri));

            public void play() => p.Do(p.Play);

            public void playItem(int itemId) => p.Do(() =>
            {
                if (itemId < 0 || itemId >= p.items.Count)
                    throw new ArgumentException("No playlist item with id " + itemId + ".", nameof(itemId));
                p.Open(itemId);
            });

            public void togglePause() => p.Do(() =>
            {
                if (p.state == VLCState.Playing) p.Pause();
                else if (p.state == VLCState.Paused) p.Resume();
            });

            public void stop() => p.Do(p.Stop);

            public IVLCPlaylistItems items => p.itemsObj;
        }

        private sealed class ItemsImpl : IVLCPlaylistItems
        {
            private readonly VLCPlugin2Class p;
            public ItemsImpl(VLCPlugin2Class p) { this.p = p; }
            public int count { get { lock (p.sync) return p.items.Count; } }
            public void clear() => p.Do(p.Clear);
        }

        private sealed class InputImpl : IVLCInput
        {
            private readonly VLCPlugin2Class p;
            public InputImpl(VLCPlugin2Class p) { this.p = p; }

            public double length
            {
                get { lock (p.sync) return p.Loaded ? p.media.LengthMs : 0.0; }
            }

            public double position
            {
                get { lock (p.sync) return p.Position(p.CurrentTime()); }
                set => p.Do(() =>
                {
                    if (p.media.LengthMs > 0 && !double.IsNaN(value))
                        p.Seek(Math.Min(1.0, Math.Max(0.0, value)) * p.media.LengthMs);
                });
            }

            public double time
            {
                get { lock (p.sync) return p.CurrentTime(); }
                set => p.Do(() => p.Seek(value));
            }

            public double rate
            {
                get { lock (p.sync) return p.rate; }
                set => p.Do(() =>
                {
                    if (double.IsNaN(value) || double.IsInfinity(value) || value <= 0) return;
                    p.Rebase();
                    p.rate = value;
                });
            }
        }

        private sealed class AudioImpl : IVLCAudio
        {
            private readonly VLCPlugin2Class p;
            public AudioImpl(VLCPlugin2Class p) { this.p = p; }

            public bool mute
            {
                get { lock (p.sync) return p.mute; }
                set => p.Do(() => SetMute(value));
            }

            private void SetMute(bool value)
            {
                if (p.mute == value) return;
                p.mute = value;
                if (value) p.Raise(s => s.MediaPlayerMuted());
                else p.Raise(s => s.MediaPlayerUnmuted());
            }
        }

        private sealed class VideoImpl : IVLCVideo
        {
            private readonly VLCPlugin2Class p;
            public VideoImpl(VLCPlugin2Class p) { this.p = p; }

            public int width { get { lock (p.sync) return p.Loaded ? p.media.Width : 0; } }
            public int height { get { lock (p.sync) return p.Loaded ? p.media.Height : 0; } }

            public string aspectRatio
            {
                get { lock (p.sync) return p.aspect; }
                set { lock (p.sync) p.aspect = value ?? ""; }
            }
        }
    }
}
