using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace AxAXVLC {

	/// <summary>
	/// The video control the forms' designers create. It hosts the VLC plug-in object
	/// (AXVLC.VLCPlugin2Class) and passes the members the forms call (playlist, input, audio,
	/// video, VersionInfo) on to it; the plug-in's notifications come back through an
	/// <see cref="AxVLCPlugin2EventMulticaster"/> and are raised here as managed events.
	/// <para>
	/// It derives from Control, not AxHost: under Mono AxHost.CreateHandle throws
	/// NotSupportedException, and the plug-in here is plain managed code. The designers' lines
	/// (OcxState, BeginInit/EndInit, Controls.Add) work as they are; OcxState is kept but not used.
	/// </para>
	/// <para>
	/// A WinForms timer in the control drives the plug-in's play clock, so every event reaches
	/// the forms' handlers on the control's (the form's) thread. An event raised from another
	/// thread is posted to the control's thread with BeginInvoke once the handle exists.
	/// </para>
	/// <para>
	/// The control paints a plain video area: a dark background, the frame in the media's (or the
	/// forced) aspect ratio, the media file name and the clock (time / length).
	/// </para>
	/// </summary>
	[DesignTimeVisible(true)]
	[DefaultEvent("MediaPlayerPlaying")]
	public class AxVLCPlugin2 : Control, ISupportInitialize {

		/// <summary>How often the play clock is advanced and the picture refreshed, in ms.</summary>
		public const int ClockInterval = 100;

		private readonly AXVLC.VLCPlugin2Class ocx;
		private readonly AxVLCPlugin2EventMulticaster eventMulticaster;
		private readonly Timer clock;
		private AxHost.State ocxState;
		private bool initializing;
		private string shown = "";
		private Font nameFont;
		private Font clockFont;
		private Font stateFont;

		public AxVLCPlugin2() {
			SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint |
			         ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
			base.BackColor = Color.FromArgb(16, 16, 16);
			base.ForeColor = Color.Gainsboro;

			ocx = new AXVLC.VLCPlugin2Class();
			eventMulticaster = new AxVLCPlugin2EventMulticaster(this);
			ocx.Advise(eventMulticaster);

			clock = new Timer { Interval = ClockInterval };
			clock.Tick += OnClockTick;
			clock.Start();
		}

		#region Designer support

		/// <summary>
		/// The ActiveX state the designers restore from the form's resources. Kept as given (the
		/// resources give Nothing here); the stand-in plug-in has no persisted state.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public AxHost.State OcxState {
			get { return ocxState; }
			set { ocxState = value; }
		}

		public void BeginInit() {
			initializing = true;
		}

		public void EndInit() {
			initializing = false;
			Invalidate();
		}

		/// <summary>True between BeginInit and EndInit.</summary>
		[Browsable(false)]
		public bool Initializing {
			get { return initializing; }
		}

		/// <summary>The plug-in object, as AxHost.GetOcx gives it.</summary>
		public object GetOcx() {
			return ocx;
		}

		#endregion

		#region Plug-in members

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual AXVLC.IVLCPlaylist playlist {
			get { return ocx.playlist; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual AXVLC.IVLCInput input {
			get { return ocx.input; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual AXVLC.IVLCAudio audio {
			get { return ocx.audio; }
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual AXVLC.IVLCVideo video {
			get { return ocx.video; }
		}

		[Browsable(false)]
		public virtual string VersionInfo {
			get { return ocx.VersionInfo; }
		}

		#endregion

		#region Events

		public event EventHandler MediaPlayerNothingSpecial;
		public event EventHandler MediaPlayerOpening;
		public event DVLCEvents_MediaPlayerBufferingEventHandler MediaPlayerBuffering;
		public event EventHandler MediaPlayerPlaying;
		public event EventHandler MediaPlayerPaused;
		public event EventHandler MediaPlayerForward;
		public event EventHandler MediaPlayerBackward;
		public event EventHandler MediaPlayerEncounteredError;
		public event EventHandler MediaPlayerEndReached;
		public event EventHandler MediaPlayerStopped;
		public event EventHandler MediaPlayerStopAsyncDone;
		public event DVLCEvents_MediaPlayerTimeChangedEventHandler MediaPlayerTimeChanged;
		public event DVLCEvents_MediaPlayerPositionChangedEventHandler MediaPlayerPositionChanged;
		public event DVLCEvents_MediaPlayerSeekableChangedEventHandler MediaPlayerSeekableChanged;
		public event DVLCEvents_MediaPlayerPausableChangedEventHandler MediaPlayerPausableChanged;
		public event EventHandler MediaPlayerMediaChanged;
		public event DVLCEvents_MediaPlayerTitleChangedEventHandler MediaPlayerTitleChanged;
		public event DVLCEvents_MediaPlayerLengthChangedEventHandler MediaPlayerLengthChanged;
		public event DVLCEvents_MediaPlayerChapterChangedEventHandler MediaPlayerChapterChanged;
		public event DVLCEvents_MediaPlayerVoutEventHandler MediaPlayerVout;
		public event EventHandler MediaPlayerMuted;
		public event EventHandler MediaPlayerUnmuted;
		public event DVLCEvents_MediaPlayerAudioVolumeEventHandler MediaPlayerAudioVolume;

		internal void RaiseOnMediaPlayerNothingSpecial(object sender, EventArgs e) {
			OnThread(() => MediaPlayerNothingSpecial?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerOpening(object sender, EventArgs e) {
			OnThread(() => MediaPlayerOpening?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerBuffering(object sender, DVLCEvents_MediaPlayerBufferingEvent e) {
			OnThread(() => MediaPlayerBuffering?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerPlaying(object sender, EventArgs e) {
			OnThread(() => { Invalidate(); MediaPlayerPlaying?.Invoke(sender, e); });
		}

		internal void RaiseOnMediaPlayerPaused(object sender, EventArgs e) {
			OnThread(() => { Invalidate(); MediaPlayerPaused?.Invoke(sender, e); });
		}

		internal void RaiseOnMediaPlayerForward(object sender, EventArgs e) {
			OnThread(() => MediaPlayerForward?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerBackward(object sender, EventArgs e) {
			OnThread(() => MediaPlayerBackward?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerEncounteredError(object sender, EventArgs e) {
			OnThread(() => { Invalidate(); MediaPlayerEncounteredError?.Invoke(sender, e); });
		}

		internal void RaiseOnMediaPlayerEndReached(object sender, EventArgs e) {
			OnThread(() => { Invalidate(); MediaPlayerEndReached?.Invoke(sender, e); });
		}

		internal void RaiseOnMediaPlayerStopped(object sender, EventArgs e) {
			OnThread(() => { Invalidate(); MediaPlayerStopped?.Invoke(sender, e); });
		}

		internal void RaiseOnMediaPlayerStopAsyncDone(object sender, EventArgs e) {
			OnThread(() => MediaPlayerStopAsyncDone?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerTimeChanged(object sender, DVLCEvents_MediaPlayerTimeChangedEvent e) {
			OnThread(() => MediaPlayerTimeChanged?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerPositionChanged(object sender, DVLCEvents_MediaPlayerPositionChangedEvent e) {
			OnThread(() => MediaPlayerPositionChanged?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerSeekableChanged(object sender, DVLCEvents_MediaPlayerSeekableChangedEvent e) {
			OnThread(() => MediaPlayerSeekableChanged?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerPausableChanged(object sender, DVLCEvents_MediaPlayerPausableChangedEvent e) {
			OnThread(() => MediaPlayerPausableChanged?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerMediaChanged(object sender, EventArgs e) {
			OnThread(() => { Invalidate(); MediaPlayerMediaChanged?.Invoke(sender, e); });
		}

		internal void RaiseOnMediaPlayerTitleChanged(object sender, DVLCEvents_MediaPlayerTitleChangedEvent e) {
			OnThread(() => MediaPlayerTitleChanged?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerLengthChanged(object sender, DVLCEvents_MediaPlayerLengthChangedEvent e) {
			OnThread(() => { Invalidate(); MediaPlayerLengthChanged?.Invoke(sender, e); });
		}

		internal void RaiseOnMediaPlayerChapterChanged(object sender, DVLCEvents_MediaPlayerChapterChangedEvent e) {
			OnThread(() => MediaPlayerChapterChanged?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerVout(object sender, DVLCEvents_MediaPlayerVoutEvent e) {
			OnThread(() => MediaPlayerVout?.Invoke(sender, e));
		}

		internal void RaiseOnMediaPlayerMuted(object sender, EventArgs e) {
			OnThread(() => { Invalidate(); MediaPlayerMuted?.Invoke(sender, e); });
		}

		internal void RaiseOnMediaPlayerUnmuted(object sender, EventArgs e) {
			OnThread(() => { Invalidate(); MediaPlayerUnmuted?.Invoke(sender, e); });
		}

		internal void RaiseOnMediaPlayerAudioVolume(object sender, DVLCEvents_MediaPlayerAudioVolumeEvent e) {
			OnThread(() => MediaPlayerAudioVolume?.Invoke(sender, e));
		}

		/// <summary>
		/// Runs a notification on the control's thread: at once when already there (or when no
		/// handle exists yet to post to), otherwise posted with BeginInvoke.
		/// </summary>
		private void OnThread(Action raise) {
			if (IsDisposed)
				return;
			if (IsHandleCreated && InvokeRequired) {
				try {
					BeginInvoke(raise);
				} catch (InvalidOperationException) {
					// The handle went away between the check and the post: the form is closing.
				}
				return;
			}
			raise();
		}

		#endregion

		#region Clock and painting

		private void OnClockTick(object sender, EventArgs e) {
			ocx.Tick();
			string now = Snapshot();
			if (now != shown)
				Invalidate();
		}

		private string Snapshot() {
			AXVLC.IVLCInput inp = ocx.input;
			return ocx.MediaPath + "|" + ocx.State + "|" + Tenths(inp.time) + "|" + Tenths(inp.length) + "|" +
			       inp.rate.ToString("0.###", CultureInfo.InvariantCulture) + "|" + ocx.audio.mute + "|" +
			       ocx.video.aspectRatio + "|" + ClientSize;
		}

		private static long Tenths(double ms) {
			return (long)Math.Floor(ms / 100.0);
		}

		/// <summary>A media time as h:mm:ss.t.</summary>
		public static string FormatClock(double ms) {
			if (double.IsNaN(ms) || ms < 0)
				ms = 0;
			long tenths = (long)Math.Floor(ms / 100.0);
			long s = tenths / 10;
			return string.Format(CultureInfo.InvariantCulture, "{0}:{1:00}:{2:00}.{3}",
			                     s / 3600, (s / 60) % 60, s % 60, tenths % 10);
		}

		/// <summary>The text the clock shows: "time / length".</summary>
		[Browsable(false)]
		public string ClockText {
			get { return FormatClock(ocx.input.time) + " / " + FormatClock(ocx.input.length); }
		}

		/// <summary>The media file name shown, "" when nothing is loaded.</summary>
		[Browsable(false)]
		public string MediaName {
			get {
				string path = ocx.MediaPath;
				if (string.IsNullOrEmpty(path))
					return "";
				int cut = Math.Max(path.LastIndexOf('/'), path.LastIndexOf('\\'));
				return cut >= 0 ? path.Substring(cut + 1) : path;
			}
		}

		protected override void OnPaint(PaintEventArgs e) {
			Graphics g = e.Graphics;
			g.Clear(BackColor);
			Rectangle area = ClientRectangle;
			if (area.Width < 4 || area.Height < 4)
				return;
			EnsureFonts();

			Rectangle frame = FrameRectangle(area);
			using (var frameBrush = new SolidBrush(Color.Black))
				g.FillRectangle(frameBrush, frame);
			using (var border = new Pen(Color.FromArgb(60, 60, 60)))
				g.DrawRectangle(border, frame.X, frame.Y, frame.Width - 1, frame.Height - 1);

			AXVLC.VLCState st = ocx.State;
			string name = MediaName;
			double time = ocx.input.time, length = ocx.input.length;

			using (var text = new SolidBrush(ForeColor))
			using (var dim = new SolidBrush(Color.FromArgb(150, 150, 150))) {
				var pad = 8;
				g.DrawString(name.Length > 0 ? name : "No media", nameFont, text, frame.X + pad, frame.Y + pad);

				string clockText = FormatClock(time) + " / " + FormatClock(length);
				SizeF cs = g.MeasureString(clockText, clockFont);
				g.DrawString(clockText, clockFont, text,
				             frame.X + (frame.Width - cs.Width) / 2, frame.Y + (frame.Height - cs.Height) / 2);

				string status = StateText(st);
				double rate = ocx.input.rate;
				if (st == AXVLC.VLCState.Playing && Math.Abs(rate - 1.0) > 1e-9)
					status += "  x" + rate.ToString("0.##", CultureInfo.InvariantCulture);
				if (ocx.audio.mute)
					status += "  (muted)";
				SizeF ss = g.MeasureString(status, stateFont);
				g.DrawString(status, stateFont, dim, frame.X + pad, frame.Bottom - pad - 6 - ss.Height);

				// A thin progress line along the bottom of the frame.
				if (length > 0) {
					int w = frame.Width - 2 * pad;
					int done = (int)Math.Round(w * Math.Min(1.0, Math.Max(0.0, time / length)));
					using (var track = new SolidBrush(Color.FromArgb(50, 50, 50)))
						g.FillRectangle(track, frame.X + pad, frame.Bottom - pad - 3, w, 3);
					using (var bar = new SolidBrush(Color.FromArgb(230, 140, 20)))
						g.FillRectangle(bar, frame.X + pad, frame.Bottom - pad - 3, done, 3);
				}
			}
			shown = Snapshot();
			base.OnPaint(e);
		}

		private static string StateText(AXVLC.VLCState st) {
			switch (st) {
				case AXVLC.VLCState.NothingSpecial: return "Idle";
				case AXVLC.VLCState.Opening: return "Opening";
				case AXVLC.VLCState.Buffering: return "Buffering";
				case AXVLC.VLCState.Playing: return "Playing";
				case AXVLC.VLCState.Paused: return "Paused";
				case AXVLC.VLCState.Stopped: return "Stopped";
				case AXVLC.VLCState.Ended: return "Ended";
				case AXVLC.VLCState.Error: return "Error: can't open the media";
				default: return st.ToString();
			}
		}

		/// <summary>The picture's rectangle: the whole area, or letterboxed to the aspect ratio.</summary>
		private Rectangle FrameRectangle(Rectangle area) {
			double ratio = ParseAspect(ocx.video.aspectRatio);
			if (ratio <= 0) {
				int w = ocx.video.width, h = ocx.video.height;
				if (w > 0 && h > 0)
					ratio = (double)w / h;
			}
			if (ratio <= 0)
				return area;
			int fw = area.Width, fh = (int)Math.Round(fw / ratio);
			if (fh > area.Height) {
				fh = area.Height;
				fw = (int)Math.Round(fh * ratio);
			}
			return new Rectangle(area.X + (area.Width - fw) / 2, area.Y + (area.Height - fh) / 2, Math.Max(1, fw), Math.Max(1, fh));
		}

		/// <summary>"16:9", "4:3", "1.85" or "1.85:1" as a width/height ratio; 0 when empty or unreadable.</summary>
		internal static double ParseAspect(string s) {
			if (string.IsNullOrWhiteSpace(s))
				return 0;
			string[] parts = s.Split(':', '/');
			double a, b = 1;
			if (!double.TryParse(parts[0].Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out a))
				return 0;
			if (parts.Length > 1 && !double.TryParse(parts[1].Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out b))
				return 0;
			return a > 0 && b > 0 ? a / b : 0;
		}

		private void EnsureFonts() {
			if (nameFont == null)
				nameFont = new Font(FontFamily.GenericSansSerif, 10f, FontStyle.Bold);
			if (clockFont == null)
				clockFont = new Font(FontFamily.GenericMonospace, 20f, FontStyle.Bold);
			if (stateFont == null)
				stateFont = new Font(FontFamily.GenericSansSerif, 9f);
		}

		#endregion

		protected override void Dispose(bool disposing) {
			if (disposing) {
				clock.Stop();
				clock.Tick -= OnClockTick;
				clock.Dispose();
				ocx.Unadvise(eventMulticaster);
				ocx.playlist.stop();
				nameFont?.Dispose();
				clockFont?.Dispose();
				stateFont?.Dispose();
				nameFont = clockFont = stateFont = null;
			}
			base.Dispose(disposing);
		}
	}
}
