// C1.Win.C1Preview.C1PreviewPane: the pages of a C1PrintDocument on screen, and the export settings.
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
    /// <summary>The settings of one export format, as the designer gives them.</summary>
    public class ExporterOptions
    {
        /// <summary>
        /// The optionsDialogClassName and showOptions arguments are ignored in this stub, whereas
        /// the library's ExporterOptions keeps them.
        /// </summary>
        public ExporterOptions(string exportProviderFormatKey, string optionsDialogClassName, bool enabled, bool showOptions, bool preview)
        {
            FormatKey = exportProviderFormatKey;
            Enabled = enabled;
            Preview = preview;
        }

        internal string FormatKey { get; }
        /// <summary>Whether the Save button offers the format.</summary>
        internal bool Enabled { get; }
        /// <summary>Whether the exported file is opened afterwards.</summary>
        internal bool Preview { get; }
    }

    /// <summary>
    /// The export formats' settings. The Save button writes PDF only: it uses the "Pdf" entry, if
    /// any; options dialogs do not exist here.
    /// </summary>
    public class ExportOptions
    {
        public ExporterOptions[] Content { get; set; } = new ExporterOptions[0];

        internal ExporterOptions Pdf =>
            Content?.FirstOrDefault(o => string.Equals(o.FormatKey, "Pdf", StringComparison.OrdinalIgnoreCase));
    }

    /// <summary>
    /// Shows the pages of a C1PrintDocument, scaled by a zoom factor or fitted to the pane, one
    /// after the other (continuous) or one (or two) at a time.
    /// </summary>
    public class C1PreviewPane : ScrollableControl, ISupportInitialize
    {
        internal enum FitMode { None, PageWidth, WholePage }
        internal enum MouseMode { Hand, SelectText, ZoomIn, ZoomOut }

        private const int Gap = 12;
        private C1PrintDocument _doc;
        private double _zoom = 1.0;
        private FitMode _fit = FitMode.PageWidth;
        private int _perRow = 1;
        private bool _continuous = true;
        private MouseMode _mouseMode = MouseMode.Hand;
        private int _current;
        private int _initCount;
        private readonly List<RectangleF> _rects = new List<RectangleF>(); // page rectangles in scrolled space
        private readonly Dictionary<int, Bitmap> _cache = new Dictionary<int, Bitmap>();
        private float _cacheScale;
        private readonly List<int> _history = new List<int>();
        private int _historyPos = -1;
        private Point _dragStart, _dragScroll;
        private bool _dragging;

        public C1PreviewPane()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
            BackColor = Color.FromArgb(160, 160, 160);
            AutoScroll = true;
        }

        /// <summary>The document shown: a C1PrintDocument.</summary>
        [DefaultValue(null)]
        public object Document
        {
            get => _doc;
            set
            {
                if (_doc != null) _doc.PagesChanged -= OnPagesChanged;
                // Any value that is not a C1PrintDocument leaves the pane with no document in this
                // stub, while the library's pane also accepts other document types such as
                // C1MultiDocument.
                _doc = value as C1PrintDocument;
                if (_doc != null) _doc.PagesChanged += OnPagesChanged;
                _current = 0;
                _history.Clear();
                _historyPos = -1;
                ClearCache();
                Rebuild();
            }
        }

        public ExportOptions ExportOptions { get; } = new ExportOptions();
        /// <summary>Kept as set; no outside tools are offered here.</summary>
        public bool IntegrateExternalTools { get; set; }

        /// <summary>Raised when the page, zoom, page layout, mouse mode or the document's pages change.</summary>
        internal event EventHandler StateChanged;

        internal C1PrintDocument Doc => _doc;
        internal int PageCount => _doc?.PageCount ?? 0;
        /// <summary>Zero-based index of the page at the top of the view.</summary>
        internal int CurrentPage => _current;
        internal int PerRow => _perRow;
        internal bool Continuous => _continuous;

        internal MouseMode Mode
        {
            get => _mouseMode;
            set
            {
                _mouseMode = value;
                Cursor = value == MouseMode.Hand ? Cursors.Hand : value == MouseMode.SelectText ? Cursors.IBeam : Cursors.Cross;
                Changed();
            }
        }

        /// <summary>The zoom (1 = 100 %), also in the fitting modes; setting it ends fitting.</summary>
        internal double Zoom
        {
            get => PixelsPerPoint * 72 / 96.0;
            set
            {
                _zoom = Math.Max(0.05, Math.Min(20, value));
                _fit = FitMode.None;
                Rebuild();
                Changed();
            }
        }

        internal void SetFit(FitMode fit)
        {
            _fit = fit;
            Rebuild();
            Changed();
        }

        internal void SetLayout(int perRow, bool continuous)
        {
            _perRow = perRow;
            _continuous = continuous;
            Rebuild();
            GoToPage(_current, false);
        }

        public void BeginInit() { _initCount++; }

        public void EndInit()
        {
            if (_initCount > 0) _initCount--;
            if (_initCount == 0) Rebuild();
        }

        private void Changed() => StateChanged?.Invoke(this, EventArgs.Empty);

        private void OnPagesChanged(object sender, EventArgs e)
        {
            if (InvokeRequired) { BeginInvoke((Action)(() => OnPagesChanged(sender, e))); return; }
            if (_current >= PageCount) _current = Math.Max(0, PageCount - 1);
            ClearCache();
            Rebuild();
            Changed();
        }

        /// <summary>Pixels per point at the current zoom.</summary>
        private float PixelsPerPoint
        {
            get
            {
                if (PageCount == 0 || _fit == FitMode.None) return (float)(_zoom * 96 / 72);
                float maxW = _doc.Pages.Max(p => p.SizeInPoints.Width), maxH = _doc.Pages.Max(p => p.SizeInPoints.Height);
                float availW = Math.Max(50, ClientSize.Width - Gap * (_perRow + 1) - SystemInformation.VerticalScrollBarWidth);
                float availH = Math.Max(50, ClientSize.Height - Gap * 2);
                return _fit == FitMode.PageWidth ? availW / (maxW * _perRow) : Math.Min(availW / (maxW * _perRow), availH / maxH);
            }
        }

        private void ClearCache()
        {
            foreach (var b in _cache.Values) b.Dispose();
            _cache.Clear();
        }

        /// <summary>Places the pages shown (all of them, or the current row) and sets the scroll size.</summary>
        private void Rebuild()
        {
            if (_initCount > 0) return;
            _rects.Clear();
            AutoScrollMinSize = Size.Empty;
            if (PageCount > 0)
            {
                float s = PixelsPerPoint;
                if (Math.Abs(s - _cacheScale) > 0.0001f) { ClearCache(); _cacheScale = s; }
                int rowStart = _continuous ? 0 : _current / _perRow * _perRow;
                int rowEnd = _continuous ? PageCount : Math.Min(PageCount, rowStart + _perRow);
                float y = Gap, maxW = 0;
                _rects.AddRange(Enumerable.Repeat(RectangleF.Empty, PageCount));
                for (int i = rowStart; i < rowEnd; i += _perRow)
                {
                    float x = Gap, rowH = 0;
                    for (int j = i; j < Math.Min(rowEnd, i + _perRow); j++)
                    {
                        var sz = _doc.Pages[j].SizeInPoints;
                        _rects[j] = new RectangleF(x, y, sz.Width * s, sz.Height * s);
                        x += _rects[j].Width + Gap;
                        rowH = Math.Max(rowH, _rects[j].Height);
                    }
                    maxW = Math.Max(maxW, x);
                    y += rowH + Gap;
                }
                // Centre narrower content horizontally.
                float dx = Math.Max(0, (ClientSize.Width - maxW) / 2);
                for (int i = 0; i < _rects.Count; i++)
                    if (!_rects[i].IsEmpty) _rects[i] = new RectangleF(_rects[i].X + dx, _rects[i].Y, _rects[i].Width, _rects[i].Height);
                AutoScrollMinSize = new Size((int)Math.Ceiling(maxW), (int)Math.Ceiling(y));
            }
            Invalidate();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            if (_fit != FitMode.None) { Rebuild(); Changed(); }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            g.Clear(BackColor);
            if (PageCount == 0 || _rects.Count != PageCount) return;
            var scroll = AutoScrollPosition;
            for (int i = 0; i < _rects.Count; i++)
            {
                if (_rects[i].IsEmpty) continue;
                var r = _rects[i];
                r.Offset(scroll.X, scroll.Y);
                if (!r.IntersectsWith(e.ClipRectangle)) continue;
                Bitmap bmp;
                if (!_cache.TryGetValue(i, out bmp))
                {
                    if (_cache.Count >= 12) ClearCache();
                    _cache[i] = bmp = _doc.Pages[i].ToBitmap(_cacheScale * 72f);
                }
                using (var shadow = new SolidBrush(Color.FromArgb(90, 0, 0, 0)))
                    g.FillRectangle(shadow, r.X + 4, r.Y + 4, r.Width, r.Height);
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
            if (!_continuous && AutoScrollMinSize.Height <= ClientSize.Height)
            {
                GoToPage(_current + (e.Delta > 0 ? -_perRow : _perRow));
                return;
            }
            base.OnMouseWheel(e);
            UpdateCurrentFromScroll();
            Invalidate();
        }

        /// <summary>In continuous view, the current page is the last one whose top is above a third of the pane.</summary>
        private void UpdateCurrentFromScroll()
        {
            if (!_continuous || _rects.Count == 0) return;
            float top = -AutoScrollPosition.Y + ClientSize.Height / 3f;
            int cur = 0;
            for (int i = 0; i < _rects.Count; i++)
                if (_rects[i].Top <= top) cur = i;
            if (cur != _current)
            {
                _current = cur;
                Changed();
            }
        }

        /// <summary>Shows the page with the given zero-based index.</summary>
        internal void GoToPage(int index) => GoToPage(index, true);

        private void GoToPage(int index, bool record)
        {
            if (PageCount == 0) return;
            index = Math.Max(0, Math.Min(PageCount - 1, index));
            if (record && (_historyPos < 0 || _history[_historyPos] != index))
            {
                _history.RemoveRange(_historyPos + 1, _history.Count - _historyPos - 1);
                if (_history.Count == 0) _history.Add(_current);
                _history.Add(index);
                _historyPos = _history.Count - 1;
            }
            _current = index;
            if (!_continuous) Rebuild();
            if (index < _rects.Count && !_rects[index].IsEmpty)
                AutoScrollPosition = new Point(-AutoScrollPosition.X, (int)Math.Max(0, _rects[index].Top - Gap));
            Invalidate();
            Changed();
        }

        internal bool CanGoBack => _historyPos > 0;
        internal bool CanGoForward => _historyPos >= 0 && _historyPos < _history.Count - 1;

        /// <summary>Goes back (-1) or forward (+1) in the pages visited.</summary>
        internal void GoHistory(int step)
        {
            if (step < 0 ? !CanGoBack : !CanGoForward) return;
            _historyPos += step;
            GoToPage(_history[_historyPos], false);
        }

        /// <summary>Looks for text after the current page (wrapping around); shows the page and returns its index, or -1.</summary>
        internal int Find(string text, bool matchCase)
        {
            if (string.IsNullOrEmpty(text)) return -1;
            var cmp = matchCase ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            for (int k = 1; k <= PageCount; k++)
            {
                int i = (_current + k) % PageCount;
                if (string.Join(" ", _doc.Pages[i].Texts.Select(t => t.Value)).IndexOf(text, cmp) >= 0)
                {
                    GoToPage(i);
                    return i;
                }
            }
            return -1;
        }

        /// <summary>The page under a point of the pane, and the point on it in points.</summary>
        private bool HitPage(Point client, out int page, out PointF pt)
        {
            for (page = 0; page < _rects.Count; page++)
            {
                var r = _rects[page];
                r.Offset(AutoScrollPosition.X, AutoScrollPosition.Y);
                if (!_rects[page].IsEmpty && r.Contains(client))
                {
                    pt = new PointF((client.X - r.X) / _cacheScale, (client.Y - r.Y) / _cacheScale);
                    return true;
                }
            }
            pt = PointF.Empty;
            return false;
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Focus();
            if (e.Button != MouseButtons.Left) return;
            int page;
            PointF pt;
            switch (_mouseMode)
            {
                case MouseMode.Hand:
                    _dragging = true;
                    _dragStart = e.Location;
                    _dragScroll = new Point(-AutoScrollPosition.X, -AutoScrollPosition.Y);
                    break;
                case MouseMode.ZoomIn:
                case MouseMode.ZoomOut:
                    // Zoom, keeping the point under the mouse where it was.
                    bool hit = HitPage(e.Location, out page, out pt);
                    Zoom *= _mouseMode == MouseMode.ZoomIn ? 1.5 : 1 / 1.5;
                    if (hit && !_rects[page].IsEmpty)
                    {
                        AutoScrollPosition = new Point((int)Math.Max(0, _rects[page].X + pt.X * _cacheScale - e.X), (int)Math.Max(0, _rects[page].Y + pt.Y * _cacheScale - e.Y));
                        UpdateCurrentFromScroll();
                    }
                    break;
                case MouseMode.SelectText:
                    // Copies the line of text under the mouse.
                    if (!HitPage(e.Location, out page, out pt)) break;
                    foreach (var t in _doc.Pages[page].Texts)
                    {
                        if (!RectangleF.Inflate(t.Key, 1, 1).Contains(pt)) continue;
                        try { Clipboard.SetText(t.Value.Trim()); } catch { }
                        break;
                    }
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
