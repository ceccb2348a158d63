// Page layout of the C1.C1Preview stand-in: content cut into slices and stacked down the pages.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;

namespace C1.C1Preview
{
    /// <summary>
    /// An unbreakable horizontal strip of laid-out content (a text line, a block of table rows, an
    /// image, or the spacing and border above or below an object). The pager stacks slices down
    /// the pages and breaks pages only between them.
    /// </summary>
    internal sealed class Slice
    {
        public double Height;
        /// <summary>Adds the slice's drawing to a page with its top at y; the flag tells whether no earlier slice of the owner is on the page.</summary>
        public Action<List<DrawOp>, double, bool> Draw;
        public bool BreakAfter, KeepWithNext;
        /// <summary>Decorations (backgrounds and borders) that enclose this slice, outermost first.</summary>
        public List<Decor> Decors;
        public object Owner;
        /// <summary>Drawn first when this slice starts its owner's part of a page (repeated table headers).</summary>
        public Slice HeaderSlice;
        /// <summary>Nonzero for slices of an object with an explicit Y: they are placed together, AbsY below the top of the page's body.</summary>
        public int AbsRun;
        public double AbsY;
    }

    /// <summary>
    /// The background and borders of one object. The pager records, page by page, how far the
    /// object's slices reach, and the decoration is drawn around each such fragment.
    /// </summary>
    internal sealed class Decor
    {
        public int Depth;
        public double Left, Width;
        public Look Look;
        public Slice FirstSlice, LastSlice;
        /// <summary>Extra drawing over the fragment's box below the spacing (a table's outer grid lines).</summary>
        public Action<List<DrawOp>, RectangleF> DrawExtra;

        private RectangleF BorderBox(double top, double bottom, bool first) =>
            RectangleF.FromLTRB((float)Left, (float)(top + (first ? Look.SpaceTop : 0)), (float)(Left + Width), (float)bottom);

        public void DrawBack(List<DrawOp> ops, double top, double bottom, bool first)
        {
            RectangleF bb = BorderBox(top, bottom, first);
            if (Look.BackColor.A != 0 && bb.Height > 0 && bb.Width > 0) ops.Add(new FillRectOp(bb, Look.BackColor));
        }

        public void DrawFore(List<DrawOp> ops, double top, double bottom, bool first, bool last)
        {
            var k = Look;
            RectangleF bb = BorderBox(top, bottom, first);
            if (DrawExtra != null)
            {
                double t = bb.Top + (first ? k.BorderTopW : 0);
                double b = bb.Bottom - (last ? k.BorderBottomW : 0);
                DrawExtra(ops, RectangleF.FromLTRB(bb.Left, (float)t, bb.Right, (float)b));
            }
            if (first && k.BorderTopW > 0)
                ops.Add(new LineOp(bb.Left, bb.Top + k.BorderTopW / 2, bb.Right, bb.Top + k.BorderTopW / 2, k.BorderTop, k.DU));
            if (last && k.BorderBottomW > 0)
                ops.Add(new LineOp(bb.Left, bb.Bottom - k.BorderBottomW / 2, bb.Right, bb.Bottom - k.BorderBottomW / 2, k.BorderBottom, k.DU));
        }
    }

    internal sealed class LayoutCtx
    {
        public UnitTypeEnum DU;
        public double BodyHeight;
        private int _absRun;
        public int NextAbsRun() => ++_absRun;
    }

    /// <summary>Stacks slices down pages of a given body area.</summary>
    internal sealed class Pager
    {
        private sealed class Frag { public double Top, Bottom; public bool First, Last; }

        private const double Eps = 0.01;
        private readonly double _top, _bottom;
        public readonly List<List<DrawOp>> Pages = new List<List<DrawOp>>();
        private List<DrawOp> _cur;
        private bool _used;
        private double _y;
        private bool _pendingBreak;
        private readonly Dictionary<Decor, Dictionary<int, Frag>> _frags = new Dictionary<Decor, Dictionary<int, Frag>>();
        private readonly Dictionary<object, int> _ownerPage = new Dictionary<object, int>();

        public Pager(double top, double bottom)
        {
            _top = top;
            _bottom = bottom;
        }

        /// <summary>The lowest point reached.</summary>
        public double MaxY { get; private set; }

        private int Page => Pages.Count - 1;

        private void NewPage()
        {
            _cur = new List<DrawOp>();
            Pages.Add(_cur);
            _used = false;
            _y = _top;
            _pendingBreak = false;
        }

        private bool OwnerOnPage(object owner)
        {
            int p;
            return owner != null && _ownerPage.TryGetValue(owner, out p) && p == Page;
        }

        private double NeededHeight(Slice s, HashSet<object> seen) =>
            s.Height + (s.HeaderSlice != null && !OwnerOnPage(s.Owner) && seen.Add(s.Owner) ? s.HeaderSlice.Height : 0);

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
                    _y = _top + s.AbsY;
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
                while (slices[g].KeepWithNext && !slices[g].BreakAfter && g + 1 < n && slices[g + 1].AbsRun == 0)
                {
                    g++;
                    need += NeededHeight(slices[g], seen);
                    content |= slices[g].Height > 0 || slices[g].Draw != null;
                }

                // A pending page break waits for something to show, so that the empty slices
                // closing the document do not open a blank last page.
                if (content && _pendingBreak) NewPage();
                if (_used && _y + need > _bottom + Eps) NewPage();

                for (int k = i; k <= g; k++)
                {
                    Place(slices[k]);
                    if (slices[k].BreakAfter) _pendingBreak = true;
                }
                i = g + 1;
            }
            Finish();
        }

        private void Place(Slice s)
        {
            if (s.HeaderSlice != null && !OwnerOnPage(s.Owner)) Place(s.HeaderSlice);
            s.Draw?.Invoke(_cur, _y, !OwnerOnPage(s.Owner));
            foreach (var d in s.Decors)
            {
                Dictionary<int, Frag> m;
                if (!_frags.TryGetValue(d, out m)) _frags[d] = m = new Dictionary<int, Frag>();
                Frag f;
                if (!m.TryGetValue(Page, out f)) m[Page] = f = new Frag { Top = _y, Bottom = _y + s.Height };
                f.Top = Math.Min(f.Top, _y);
                f.Bottom = Math.Max(f.Bottom, _y + s.Height);
                f.First |= ReferenceEquals(s, d.FirstSlice);
                f.Last |= ReferenceEquals(s, d.LastSlice);
            }
            if (s.Owner != null) _ownerPage[s.Owner] = Page;
            _y += s.Height;
            if (s.Height > 0 || s.Draw != null) _used = true;
            MaxY = Math.Max(MaxY, _y);
        }

        /// <summary>Adds the decorations under and over each page's content.</summary>
        private void Finish()
        {
            for (int p = 0; p < Pages.Count; p++)
            {
                var back = new List<DrawOp>();
                Frag f;
                foreach (var d in _frags.Keys.OrderBy(x => x.Depth))
                    if (_frags[d].TryGetValue(p, out f)) d.DrawBack(back, f.Top, f.Bottom, f.First);
                Pages[p].InsertRange(0, back);
                foreach (var d in _frags.Keys.OrderByDescending(x => x.Depth))
                    if (_frags[d].TryGetValue(p, out f)) d.DrawFore(Pages[p], f.Top, f.Bottom, f.First, f.Last);
            }
        }

        /// <summary>
        /// Lays one object out on a single unbounded page (the page footer): returns its drawing,
        /// with the object's top at y = 0, and its height.
        /// </summary>
        public static List<DrawOp> LayoutAlone(RenderObject obj, LayoutCtx ctx, Look ambient, double left, double width, out double height)
        {
            var slices = new List<Slice>();
            obj.LayoutBlock(ctx, ambient, left, width, new List<Decor>(), slices);
            foreach (var s in slices) s.BreakAfter = false;
            var p = new Pager(0, double.MaxValue / 4);
            p.Run(slices);
            height = p.MaxY;
            return p.Pages[0];
        }
    }
}
