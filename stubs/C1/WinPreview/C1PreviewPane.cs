using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;
using C1.C1Preview;

namespace C1.Win.C1Preview
{
    public enum ZoomModeEnum { Custom, ActualSize, PageWidth, WholePage }

    /// <summary>How pages are arranged in the pane.</summary>
    public enum PagesLayoutEnum { SinglePage, Continuous, TwoUp, TwoUpContinuous }

    public enum MouseModeEnum { Hand, SelectText, ZoomIn, ZoomOut }

    /// <summary>Options of one export format, as in the preview's Save dialog.</summary>
    public class ExporterOptions
    {
        public ExporterOptions(string exportProviderFormatKey, string optionsDialogClassName, bool enabled, bool showOptions, bool preview)
        {
            FormatKey = exportProviderFormatKey;
            OptionsDialogClassName = optionsDialogClassName;
            Enabled = enabled;
            ShowOptions = showOptions;
            Preview = preview;
        }

        public string FormatKey { get; }
        public string OptionsDialogClassName { get; set; }
        /// <summary>Whether the format is offered by the Save button.</summary>
        public bool Enabled { get; set; }
        public bool ShowOptions { get; set; }
        /// <summary>Whether the exported file is opened afterwards.</summary>
        public bool Preview { get; set; }
    }

    public class ExportOptions
    {
        private ExporterOptions[] _content = new ExporterOptions[0];

        public ExporterOptions[] Content
        {
            get => _content;
            set => _content = value ?? new ExporterOptions[0];
        }

        public ExporterOptions this[string formatKey] =>
            _content.FirstOrDefault(o => string.Equals(o.FormatKey, formatKey, StringComparison.OrdinalIgnoreCase));

        internal bool IsEnabled(string formatKey)
        {
            var o = this[formatKey];
            return o == null || o.Enabled;
        }
    }

    /// <summary>
    /// Shows the pages of a C1PrintDocument, scaled by ZoomFactor or fitted to the pane, one
    /// after the other (continuous) or one (or two) at a time.
    /// </summary>
    public class C1PreviewPane : ScrollableControl, ISupportInitialize
    {
        private const int Gap = 12;
        private object _document;
        private C1PrintDocument _doc;
        private double _zoom = 1.0;
        private ZoomModeEnum _zoomMode = ZoomModeEnum.PageWidth;
        private PagesLayoutEnum _layout = PagesLayoutEnum.Continuous;
        private MouseModeEnum _mouseMode = MouseModeEnum.Hand;
        private int _current;
        private int _initCount;
        private readonly List<RectangleF> _rects = new List<RectangleF>(); // page rectangles in scrolled space
        private readonly Dictionary<int, Bitmap> _cache = new Dictionary<int, Bitmap>();
        private readonly List<int> _cacheOrder = new List<int>();
        private float _cacheScale;
        private readonly List<int> _history = new List<int>();
        private int _historyPos = -1;
        private Point _dragStart;
        private Point _dragScroll;
        private bool _dragging;

        public C1PreviewPane()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
            BackColor = Color.FromArgb(160, 160, 160);
            AutoScroll = true;
            ExportOptions = new ExportOptions();
            TabStop = true;
        }

        /// <summary>The document shown: a C1PrintDocument.</summary>
        [DefaultValue(null)]
        public object Document
        {
            get => _document;
            set
            {
                if (_doc != null) _doc.PagesChanged -= OnPagesChanged;
                _document = value;
                _doc = value as C1PrintDocument;
                if (_doc != null) _doc.PagesChanged += OnPagesChanged;
                _current = 0;
                _history.Clear();
                _historyPos = -1;
                Rebuild();
            }
        }

        public ExportOptions ExportOptions { get; }
        public bool IntegrateExternalTools { get; set; }

        public int PageCount => _doc?.PageCount ?? 0;

        /// <summary>Zero-based index of the page at the top of the view.</summary>
        public int StartPageIndex
        {
            get => _current;
            set => GoToPage(value);
        }

        /// <summary>1 = 100 %; setting it switches ZoomMode to Custom.</summary>
        public double ZoomFactor
        {
            get => _zoom;
            set
            {
                _zoom = Math.Max(0.05, Math.Min(20, value));
                _zoomMode = ZoomModeEnum.Custom;
                Rebuild();
                ZoomChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public ZoomModeEnum ZoomMode
        {
            get => _zoomMode;
            set
            {
                _zoomMode = value;
                if (value == ZoomModeEnum.ActualSize) _zoom = 1.0;
                Rebuild();
                ZoomChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public PagesLayoutEnum PagesLayout
        {
            get => _layout;
            set
            {
                _layout = value;
                Rebuild();
                GoToPage(_current, false);
                ViewChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public MouseModeEnum MouseMode
        {
            get => _mouseMode;
            set
            {
                _mouseMode = value;
                Cursor = value == MouseModeEnum.Hand ? Cursors.Hand : value == MouseModeEnum.SelectText ? Cursors.IBeam : Cursors.Cross;
                ViewChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public bool CanGoHistoryPrev => _historyPos > 0;
        public bool CanGoHistoryNext => _historyPos >= 0 && _historyPos < _history.Count - 1;

        public event EventHandler PageChanged;
        public event EventHandler ZoomChanged;
        public event EventHandler ViewChanged;
        public event EventHandler DocumentPagesChanged;

        public void BeginInit() { _initCount++; }

        public void EndInit()
        {
            if (_initCount > 0) _initCount--;
            if (_initCount == 0) Rebuild();
        }

        private void OnPagesChanged(object sender, EventArgs e)
        {
            if (InvokeRequired) { BeginInvoke((Action)(() => OnPagesChanged(sender, e))); return; }
            if (_current >= PageCount) _current = Math.Max(0, PageCount - 1);
            ClearCache();
            Rebuild();
            DocumentPagesChanged?.Invoke(this, EventArgs.Empty);
            PageChanged?.Invoke(this, EventArgs.Empty);
        }

        private int PagesPerRow => _layout == PagesLayoutEnum.TwoUp || _layout == PagesLayoutEnum.TwoUpContinuous ? 2 : 1;
        private bool Continuous => _layout == PagesLayoutEnum.Continuous || _layout == PagesLayoutEnum.TwoUpContinuous;

        /// <summary>Pixels per point at the current zoom.</summary>
        public float PixelsPerPoint
        {
            get
            {
                if (_doc == null || PageCount == 0) return (float)(_zoom * 96 / 72);
                SizeF max = new SizeF(_doc.Pages.Max(p => p.SizeInPoints.Width), _doc.Pages.Max(p => p.SizeInPoints.Height));
                int per = PagesPerRow;
                float availW = Math.Max(50, ClientSize.Width - Gap * (per + 1) - SystemInformation.VerticalScrollBarWidth);
                float availH = Math.Max(50, ClientSize.Height - Gap * 2);
                switch (_zoomMode)
                {
                    case ZoomModeEnum.PageWidth: return availW / (max.Width * per);
                    case ZoomModeEnum.WholePage: return Math.Min(availW / (max.Width * per), availH / max.Height);
                    default: return (float)(_zoom * 96 / 72);
                }
            }
        }

        /// <summary>The effective zoom (1 = 100 %), also in the fitting modes.</summary>
        public double EffectiveZoom => PixelsPerPoint * 72 / 96.0;

        private void ClearCache()
        {
            foreach (var b in _cache.Values) b.Dispose();
            _cache.Clear();
            _cacheOrder.Clear();
        }

        private void Rebuild()
        {
            if (_initCount > 0) return;
            _rects.Clear();
            if (_doc != null && PageCount > 0)
            {
                float s = PixelsPerPoint;
                if (Math.Abs(s - _cacheScale) > 0.0001f) { ClearCache(); _cacheScale = s; }
                int per = PagesPerRow;
                float y = Gap, maxW = 0;
                int rowStart = Continuous ? 0 : (_current / per) * per;
                int rowEnd = Continuous ? PageCount : Math.Min(PageCount, rowStart + per);
                for (int i = 0; i < PageCount; i++) _rects.Add(RectangleF.Empty);
                for (int i = rowStart; i < rowEnd; i += per)
                {
                    float x = Gap, rowH = 0;
                    for (int j = i; j < Math.Min(rowEnd, i + per); j++)
                    {
                        var sz = _doc.Pages[j].SizeInPoints;
                        var r = new RectangleF(x, y, sz.Width * s, sz.Height * s);
                        _rects[j] = r;
                        x += r.Width + Gap;
                        rowH = Math.Max(rowH, r.Height);
                    }
                    maxW = Math.Max(maxW, x);
                    y += rowH + Gap;
                }
                // Centre narrower content horizontally.
                float cw = ClientSize.Width;
                if (maxW < cw)
                {
                    float dx = (cw - maxW) / 2;
                    for (int i = 0; i < _rects.Count; i++)
                        if (!_rects[i].IsEmpty) { var r = _rects[i]; r.X += dx; _rects[i] = r; }
                }
                AutoScrollMinSize = new Size((int)Math.Ceiling(maxW), (int)Math.Ceiling(y));
            }
            else
            {
                AutoScrollMinSize = Size.Empty;
            }
            Invalidate();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            if (_zoomMode == ZoomModeEnum.PageWidth || _zoomMode == ZoomModeEnum.WholePage) Rebuild();
        }

        private Bitmap PageBitmap(int i)
        {
            Bitmap b;
            if (_cache.TryGetValue(i, out b)) return b;
            b = _doc.Pages[i].ToBitmap(_cacheScale * 72f);
            _cache[i] = b;
            _cacheOrder.Add(i);
            while (_cacheOrder.Count > 12)
            {
                int old = _cacheOrder[0];
                _cacheOrder.RemoveAt(0);
                _cache[old].Dispose();
                _cache.Remove(old);
            }
            return b;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            g.Clear(BackColor);
            if (_doc == null || PageCount == 0 || _rects.Count != PageCount)
                return;
            var scroll = AutoScrollPosition;
            for (int i = 0; i < _rects.Count; i++)
            {
                if (_rects[i].IsEmpty) continue;
                var r = _rects[i];
                r.Offset(scroll.X, scroll.Y);
                if (!r.IntersectsWith(e.ClipRectangle)) continue;
                using (var shadow = new SolidBrush(Color.FromArgb(90, 0, 0, 0)))
                    g.FillRectangle(shadow, r.X + 4, r.Y + 4, r.Width, r.Height);
                var bmp = PageBitmap(i);
                g.InterpolationMode = InterpolationMode.NearestNeighbor;
                g.DrawImage(bmp, new Rectangle((int)r.X, (int)r.Y, bmp.Width, bmp.Height));
                g.DrawRectangle(Pens.DimGray, (int)r.X, (int)r.Y, bmp.Width - 1, bmp.Height - 1);
            }
        }

        protected override void OnScroll(ScrollEventArgs se)
        {
            base.OnScroll(se);
            UpdateCurrentFromScroll();
            Invalidate();
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            if ((ModifierKeys & Keys.Control) != 0)
            {
                ZoomFactor = EffectiveZoom * (e.Delta > 0 ? 1.25 : 0.8);
                return;
            }
            if (!Continuous && AutoScrollMinSize.Height <= ClientSize.Height)
            {
                GoToPage(_current + (e.Delta > 0 ? -PagesPerRow : PagesPerRow));
                return;
            }
            base.OnMouseWheel(e);
            UpdateCurrentFromScroll();
            Invalidate();
        }

        private void UpdateCurrentFromScroll()
        {
            if (!Continuous || _rects.Count == 0) return;
            float top = -AutoScrollPosition.Y + ClientSize.Height / 3f;
            int cur = 0;
            for (int i = 0; i < _rects.Count; i++)
                if (!_rects[i].IsEmpty && _rects[i].Top <= top) cur = i;
            if (cur != _current)
            {
                _current = cur;
                PageChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        /// <summary>Shows the page with the given zero-based index.</summary>
        public void GoToPage(int index) => GoToPage(index, true);

        private void GoToPage(int index, bool record)
        {
            if (PageCount == 0) return;
            index = Math.Max(0, Math.Min(PageCount - 1, index));
            if (record) Record(index);
            _current = index;
            if (!Continuous) Rebuild();
            if (index < _rects.Count && !_rects[index].IsEmpty)
                AutoScrollPosition = new Point(-AutoScrollPosition.X, (int)Math.Max(0, _rects[index].Top - Gap));
            Invalidate();
            PageChanged?.Invoke(this, EventArgs.Empty);
        }

        private void Record(int index)
        {
            if (_historyPos >= 0 && _history[_historyPos] == index) return;
            if (_historyPos < _history.Count - 1) _history.RemoveRange(_historyPos + 1, _history.Count - _historyPos - 1);
            if (_history.Count == 0) _history.Add(_current);
            _history.Add(index);
            _historyPos = _history.Count - 1;
        }

        public void GoFirst() => GoToPage(0);
        public void GoLast() => GoToPage(PageCount - 1);
        public void GoNext() => GoToPage(_current + (Continuous ? 1 : PagesPerRow));
        public void GoPrev() => GoToPage(_current - (Continuous ? 1 : PagesPerRow));

        public void HistoryPrev()
        {
            if (!CanGoHistoryPrev) return;
            _historyPos--;
            GoToPage(_history[_historyPos], false);
        }

        public void HistoryNext()
        {
            if (!CanGoHistoryNext) return;
            _historyPos++;
            GoToPage(_history[_historyPos], false);
        }

        /// <summary>Looks for text after the current page (wrapping around); shows the page and returns its index, or -1.</summary>
        public int Find(string text, bool matchCase = false)
        {
            if (_doc == null || string.IsNullOrEmpty(text) || PageCount == 0) return -1;
            var cmp = matchCase ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            for (int k = 1; k <= PageCount; k++)
            {
                int i = (_current + k) % PageCount;
                string all = string.Join(" ", _doc.Pages[i].Texts);
                if (all.IndexOf(text, cmp) >= 0)
                {
                    GoToPage(i);
                    return i;
                }
            }
            return -1;
        }

        private bool HitPage(Point client, out int page, out PointF pt)
        {
            var scroll = AutoScrollPosition;
            for (int i = 0; i < _rects.Count; i++)
            {
                if (_rects[i].IsEmpty) continue;
                var r = _rects[i];
                r.Offset(scroll.X, scroll.Y);
                if (r.Contains(client))
                {
                    page = i;
                    pt = new PointF((client.X - r.X) / _cacheScale, (client.Y - r.Y) / _cacheScale);
                    return true;
                }
            }
            page = -1;
            pt = PointF.Empty;
            return false;
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Focus();
            if (e.Button != MouseButtons.Left) return;
            switch (_mouseMode)
            {
                case MouseModeEnum.Hand:
                    _dragging = true;
                    _dragStart = e.Location;
                    _dragScroll = new Point(-AutoScrollPosition.X, -AutoScrollPosition.Y);
                    break;
                case MouseModeEnum.ZoomIn:
                case MouseModeEnum.ZoomOut:
                    ZoomAt(e.Location, _mouseMode == MouseModeEnum.ZoomIn ? 1.5 : 1 / 1.5);
                    break;
                case MouseModeEnum.SelectText:
                    CopyTextAt(e.Location);
                    break;
            }
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (!_dragging) return;
            AutoScrollPosition = new Point(_dragScroll.X - (e.X - _dragStart.X), _dragScroll.Y - (e.Y - _dragStart.Y));
            UpdateCurrentFromScroll();
            Invalidate();
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            _dragging = false;
        }

        private void ZoomAt(Point client, double factor)
        {
            int page;
            PointF pt;
            bool hit = HitPage(client, out page, out pt);
            ZoomFactor = EffectiveZoom * factor;
            if (hit && page < _rects.Count && !_rects[page].IsEmpty)
            {
                var r = _rects[page];
                float x = r.X + pt.X * _cacheScale - client.X;
                float y = r.Y + pt.Y * _cacheScale - client.Y;
                AutoScrollPosition = new Point((int)Math.Max(0, x), (int)Math.Max(0, y));
                UpdateCurrentFromScroll();
            }
        }

        /// <summary>Copies the line of text under the point to the clipboard.</summary>
        private void CopyTextAt(Point client)
        {
            int page;
            PointF pt;
            if (!HitPage(client, out page, out pt)) return;
            var p = _doc.Pages[page];
            foreach (var op in p.Ops)
            {
                var t = op.SearchText;
                if (t == null) continue;
                var b = op.Bounds;
                b.Inflate(1, 1);
                if (b.Contains(pt))
                {
                    try { Clipboard.SetText(TextEngine.SubstitutePageTags(t, page + 1, PageCount).Trim()); } catch { }
                    return;
                }
            }
        }

        protected override bool IsInputKey(Keys keyData)
        {
            switch (keyData & Keys.KeyCode)
            {
                case Keys.Up:
                case Keys.Down:
                case Keys.PageUp:
                case Keys.PageDown:
                case Keys.Home:
                case Keys.End:
                    return true;
            }
            return base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            int line = 40;
            var pos = new Point(-AutoScrollPosition.X, -AutoScrollPosition.Y);
            switch (e.KeyCode)
            {
                case Keys.PageDown: if (Continuous) AutoScrollPosition = new Point(pos.X, pos.Y + ClientSize.Height - line); else GoNext(); break;
                case Keys.PageUp: if (Continuous) AutoScrollPosition = new Point(pos.X, pos.Y - ClientSize.Height + line); else GoPrev(); break;
                case Keys.Down: AutoScrollPosition = new Point(pos.X, pos.Y + line); break;
                case Keys.Up: AutoScrollPosition = new Point(pos.X, pos.Y - line); break;
                case Keys.Home: GoFirst(); break;
                case Keys.End: GoLast(); break;
                default: return;
            }
            UpdateCurrentFromScroll();
            Invalidate();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (_doc != null) _doc.PagesChanged -= OnPagesChanged;
                ClearCache();
            }
            base.Dispose(disposing);
        }
    }
}
