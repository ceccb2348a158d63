using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;

namespace C1.C1Preview
{
    internal sealed class SliceInfo
    {
        /// <summary>True when no earlier slice of the same owner is on this page.</summary>
        public bool FirstOfOwnerOnPage;
    }

    /// <summary>
    /// An unbreakable horizontal strip of laid-out content (a text line, a block of table rows, an
    /// image, or the spacing/border/padding above or below an object). The pager stacks slices
    /// down the pages and breaks pages only between them.
    /// </summary>
    internal sealed class Slice
    {
        public double Height;
        /// <summary>Adds the slice's drawing to a page, with its top at the given y.</summary>
        public Action<List<DrawOp>, double, SliceInfo> Draw;
        public bool BreakBefore, BreakAfter, KeepWithNext;
        /// <summary>Decorations (backgrounds and borders) that enclose this slice, outermost first.</summary>
        public List<Decor> Decors;
        public object Owner;
        /// <summary>Drawn first when this slice starts its owner's part of a page (repeated table headers).</summary>
        public Slice HeaderSlice;
        /// <summary>Nonzero for slices of an object with an explicit Y: they are placed together at AbsY.</summary>
        public int AbsRun;
        public double AbsY;
        public Decor AbsAnchor;
    }

    /// <summary>
    /// The background and borders of one object. The pager records, page by page, how far the
    /// object's slices reach, and the decoration is drawn around each such fragment.
    /// </summary>
    internal sealed class Decor
    {
        public int Depth;
        public double Left, Width;  // outer box, spacing included
        public Look Look;
        public Slice FirstSlice, LastSlice;
        /// <summary>Extra drawing over the fragment's content box (a table's outer grid lines).</summary>
        public Action<List<DrawOp>, RectangleF, bool, bool> DrawExtra;

        public void DrawBack(List<DrawOp> ops, double top, double bottom, bool first, bool last)
        {
            RectangleF bb = BorderBox(top, bottom, first, last);
            if (Look.BackColor.A != 0 && bb.Height > 0 && bb.Width > 0)
                ops.Add(new FillRectOp(bb, Look.BackColor));
        }

        public void DrawFore(List<DrawOp> ops, double top, double bottom, bool first, bool last)
        {
            var k = Look;
            var du = k.DefaultUnit;
            RectangleF bb = BorderBox(top, bottom, first, last);
            if (DrawExtra != null)
            {
                double t = bb.Top + (first ? k.BorderTopW + k.PadTop : 0);
                double b = bb.Bottom - (last ? k.BorderBottomW + k.PadBottom : 0);
                double l = bb.Left + k.BorderLeftW + k.PadLeft;
                double r = bb.Right - k.BorderRightW - k.PadRight;
                DrawExtra(ops, RectangleF.FromLTRB((float)l, (float)t, (float)r, (float)b), first, last);
            }
            if (first && k.BorderTopW > 0)
            {
                double y = bb.Top + k.BorderTopW / 2;
                ops.Add(new LineOp(bb.Left, y, bb.Right, y, k.BorderTop, du));
            }
            if (last && k.BorderBottomW > 0)
            {
                double y = bb.Bottom - k.BorderBottomW / 2;
                ops.Add(new LineOp(bb.Left, y, bb.Right, y, k.BorderBottom, du));
            }
            if (k.BorderLeftW > 0)
            {
                double x = bb.Left + k.BorderLeftW / 2;
                ops.Add(new LineOp(x, bb.Top, x, bb.Bottom, k.BorderLeft, du));
            }
            if (k.BorderRightW > 0)
            {
                double x = bb.Right - k.BorderRightW / 2;
                ops.Add(new LineOp(x, bb.Top, x, bb.Bottom, k.BorderRight, du));
            }
        }

        private RectangleF BorderBox(double top, double bottom, bool first, bool last)
        {
            var k = Look;
            double t = top + (first ? k.SpaceTop : 0);
            double b = bottom - (last ? k.SpaceBottom : 0);
            double l = Left + k.SpaceLeft;
            double r = Left + Width - k.SpaceRight;
            return RectangleF.FromLTRB((float)l, (float)t, (float)r, (float)Math.Max(t, b));
        }
    }

    internal sealed class LayoutCtx
    {
        public UnitTypeEnum DU;
        public double BodyHeight;
        private int _absRun;
        public int NextAbsRun() => ++_absRun;
    }

    internal sealed class PageBuild
    {
        public int Index;
        public bool Used;
        public readonly List<DrawOp> Ops = new List<DrawOp>();
    }

    /// <summary>Stacks slices down pages of a given body area.</summary>
    internal sealed class Pager
    {
        private sealed class Frag { public double Top, Bottom; public bool First, Last; }

        private readonly double _top, _bottom;
        private const double Eps = 0.01;
        public readonly List<PageBuild> Pages = new List<PageBuild>();
        private PageBuild _cur;
        private double _y;
        private bool _pendingBreak;
        private readonly List<Decor> _decors = new List<Decor>();
        private readonly Dictionary<Decor, Dictionary<int, Frag>> _frags = new Dictionary<Decor, Dictionary<int, Frag>>();
        private readonly Dictionary<object, int> _ownerPage = new Dictionary<object, int>();

        public Pager(double top, double bottom)
        {
            _top = top;
            _bottom = bottom;
        }

        /// <summary>The lowest point reached on the last page.</summary>
        public double MaxY { get; private set; }

        private void NewPage()
        {
            _cur = new PageBuild { Index = Pages.Count };
            Pages.Add(_cur);
            _y = _top;
            _pendingBreak = false;
        }

        private bool OwnerOnPage(object owner)
        {
            int p;
            return owner != null && _ownerPage.TryGetValue(owner, out p) && p == _cur.Index;
        }

        private double NeededHeight(Slice s, HashSet<object> seen)
        {
            double h = s.Height;
            if (s.HeaderSlice != null && !OwnerOnPage(s.Owner) && seen.Add(s.Owner)) h += s.HeaderSlice.Height;
            return h;
        }

        public void Run(IList<Slice> slices)
        {
            NewPage();
            int n = slices.Count;
            int i = 0;
            while (i < n)
            {
                Slice s = slices[i];
                if (s.AbsRun != 0)
                {
                    if (_pendingBreak) NewPage();
                    int j = i;
                    while (j < n && slices[j].AbsRun == s.AbsRun) j++;
                    double saved = _y;
                    _y = AnchorTop(s.AbsAnchor) + s.AbsY;
                    bool brk = false;
                    for (int k = i; k < j; k++)
                    {
                        Place(slices[k]);
                        brk |= slices[k].BreakAfter;
                    }
                    _y = Math.Max(saved, _y);
                    if (brk) _pendingBreak = true;
                    i = j;
                    continue;
                }

                // The slices that must stay together with this one.
                int g = i;
                var seen = new HashSet<object>();
                double need = NeededHeight(s, seen);
                bool content = s.Height > 0 || s.Draw != null;
                while (slices[g].KeepWithNext && !slices[g].BreakAfter && g + 1 < n &&
                       slices[g + 1].AbsRun == 0 && !slices[g + 1].BreakBefore)
                {
                    g++;
                    need += NeededHeight(slices[g], seen);
                    content |= slices[g].Height > 0 || slices[g].Draw != null;
                }

                // A pending page break waits for something to show, so that the empty slices
                // closing the document do not open a blank last page.
                if (s.BreakBefore && _cur.Used) _pendingBreak = true;
                if (content && _pendingBreak) NewPage();
                if (_cur.Used && _y + need > _bottom + Eps) NewPage();

                for (int k = i; k <= g; k++)
                {
                    Place(slices[k]);
                    if (slices[k].BreakAfter) _pendingBreak = true;
                }
                i = g + 1;
            }
        }

        private double AnchorTop(Decor anchor)
        {
            Dictionary<int, Frag> m;
            Frag f;
            if (anchor != null && _frags.TryGetValue(anchor, out m) && m.TryGetValue(_cur.Index, out f))
                return f.Top + (f.First ? anchor.Look.InsetTop : 0);
            return _top;
        }

        private void Place(Slice s)
        {
            if (s.HeaderSlice != null && !OwnerOnPage(s.Owner)) Place(s.HeaderSlice);
            var info = new SliceInfo { FirstOfOwnerOnPage = !OwnerOnPage(s.Owner) };
            s.Draw?.Invoke(_cur.Ops, _y, info);
            if (s.Decors != null)
            {
                foreach (var d in s.Decors)
                {
                    Dictionary<int, Frag> m;
                    if (!_frags.TryGetValue(d, out m))
                    {
                        m = new Dictionary<int, Frag>();
                        _frags[d] = m;
                        _decors.Add(d);
                    }
                    Frag f;
                    if (!m.TryGetValue(_cur.Index, out f))
                    {
                        f = new Frag { Top = _y, Bottom = _y + s.Height };
                        m[_cur.Index] = f;
                    }
                    f.Top = Math.Min(f.Top, _y);
                    f.Bottom = Math.Max(f.Bottom, _y + s.Height);
                    if (ReferenceEquals(s, d.FirstSlice)) f.First = true;
                    if (ReferenceEquals(s, d.LastSlice)) f.Last = true;
                }
            }
            if (s.Owner != null) _ownerPage[s.Owner] = _cur.Index;
            _y += s.Height;
            if (s.Height > 0 || s.Draw != null) _cur.Used = true;
            MaxY = Math.Max(MaxY, _y);
        }

        /// <summary>Adds the decorations under and over each page's content.</summary>
        public void Finish()
        {
            foreach (var page in Pages)
            {
                var back = new List<DrawOp>();
                var fore = new List<DrawOp>();
                foreach (var d in _decors.OrderBy(x => x.Depth))
                {
                    Frag f;
                    if (_frags[d].TryGetValue(page.Index, out f))
                        d.DrawBack(back, f.Top, f.Bottom, f.First, f.Last);
                }
                foreach (var d in _decors.OrderByDescending(x => x.Depth))
                {
                    Frag f;
                    if (_frags[d].TryGetValue(page.Index, out f))
                        d.DrawFore(fore, f.Top, f.Bottom, f.First, f.Last);
                }
                page.Ops.InsertRange(0, back);
                page.Ops.AddRange(fore);
            }
        }

        /// <summary>
        /// Lays one object out on a single unbounded page (page headers and footers, objects in
        /// table cells): returns its drawing, with the object's top at y = 0, and its height.
        /// </summary>
        public static List<DrawOp> LayoutAlone(RenderObject obj, LayoutCtx ctx, Look ambient, double left, double width, out double height)
        {
            var slices = new List<Slice>();
            obj.LayoutBlock(ctx, ambient, left, width, null, new List<Decor>(), slices);
            var p = new Pager(0, double.MaxValue / 4);
            // Keep everything on one page.
            foreach (var s in slices) { s.BreakBefore = false; s.BreakAfter = false; }
            p.Run(slices);
            p.Finish();
            height = p.MaxY;
            return p.Pages.Count > 0 ? p.Pages[0].Ops : new List<DrawOp>();
        }
    }
}
