using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.Drawing.Text;

namespace C1.C1Preview
{
    /// <summary>Paper size, orientation and margins of the pages.</summary>
    public class C1PageSettings
    {
        private Unit _left = new Unit(1, UnitTypeEnum.Inch), _top = new Unit(1, UnitTypeEnum.Inch);
        private Unit _right = new Unit(1, UnitTypeEnum.Inch), _bottom = new Unit(1, UnitTypeEnum.Inch);

        public bool Landscape { get; set; }
        public PaperKind PaperKind { get; set; } = PaperKind.Letter;
        /// <summary>Paper width (portrait) for a custom paper size; auto uses PaperKind.</summary>
        public Unit Width { get; set; } = Unit.Auto;
        /// <summary>Paper height (portrait) for a custom paper size; auto uses PaperKind.</summary>
        public Unit Height { get; set; } = Unit.Auto;

        public Unit LeftMargin { get => _left; set => _left = value; }
        public Unit TopMargin { get => _top; set => _top = value; }
        public Unit RightMargin { get => _right; set => _right = value; }
        public Unit BottomMargin { get => _bottom; set => _bottom = value; }

        /// <summary>The paper size in points, orientation applied.</summary>
        internal SizeF PaperSizePt(UnitTypeEnum du)
        {
            double w, h;
            switch (PaperKind)
            {
                case PaperKind.A4: w = 595.28; h = 841.89; break;
                case PaperKind.A3: w = 841.89; h = 1190.55; break;
                case PaperKind.A5: w = 419.53; h = 595.28; break;
                case PaperKind.Legal: w = 612; h = 1008; break;
                case PaperKind.Tabloid: w = 792; h = 1224; break;
                case PaperKind.Executive: w = 522; h = 756; break;
                default: w = 612; h = 792; break; // Letter
            }
            if (!Width.IsAuto) w = Width.ToPoints(du);
            if (!Height.IsAuto) h = Height.ToPoints(du);
            return Landscape ? new SizeF((float)h, (float)w) : new SizeF((float)w, (float)h);
        }

        /// <summary>Copies orientation and margins from a System.Drawing page setup.</summary>
        public void AssignFrom(PageSettings ps)
        {
            if (ps == null) return;
            Landscape = ps.Landscape;
            try { PaperKind = ps.PaperSize.Kind; } catch { }
            LeftMargin = new Unit(ps.Margins.Left, UnitTypeEnum.InHs);
            TopMargin = new Unit(ps.Margins.Top, UnitTypeEnum.InHs);
            RightMargin = new Unit(ps.Margins.Right, UnitTypeEnum.InHs);
            BottomMargin = new Unit(ps.Margins.Bottom, UnitTypeEnum.InHs);
        }

        /// <summary>A System.Drawing page setup with the same orientation and margins.</summary>
        public PageSettings ToPageSettings()
        {
            var ps = new PageSettings();
            ps.Landscape = Landscape;
            Func<Unit, int> hs = u => (int)Math.Round(u.ToPoints(UnitTypeEnum.Inch) / 0.72);
            ps.Margins = new Margins(hs(LeftMargin), hs(RightMargin), hs(TopMargin), hs(BottomMargin));
            return ps;
        }
    }

    /// <summary>Page settings plus the page header and footer.</summary>
    public class PageLayout
    {
        public C1PageSettings PageSettings { get; set; } = new C1PageSettings();
        /// <summary>Drawn at the top of every page, inside the top margin's edge.</summary>
        public RenderObject PageHeader { get; set; }
        /// <summary>Drawn at the bottom of every page, above the bottom margin. [PageNo] and [PageCount] are filled in.</summary>
        public RenderObject PageFooter { get; set; }
    }

    public class DocumentInfo
    {
        public string Creator { get; set; } = "";
        public string Author { get; set; } = "";
        public string Title { get; set; } = "";
        public string Subject { get; set; } = "";
        public string Keywords { get; set; } = "";
        public string Producer { get; set; } = "";
    }

    /// <summary>One laid-out page: its size in points and the drawing on it.</summary>
    public class C1Page
    {
        internal readonly List<DrawOp> Ops;

        internal C1Page(C1PrintDocument doc, int index, SizeF sizePt, List<DrawOp> ops)
        {
            Document = doc;
            Index = index;
            SizeInPoints = sizePt;
            Ops = ops;
        }

        public C1PrintDocument Document { get; }
        /// <summary>Zero-based page index.</summary>
        public int Index { get; }
        public int PageNo => Index + 1;
        public SizeF SizeInPoints { get; }

        /// <summary>Draws the page on <paramref name="g"/> (pixel units) with its top-left at <paramref name="origin"/>.</summary>
        public void Draw(Graphics g, PointF origin, float pixelsPerPoint)
        {
            var state = g.Save();
            try
            {
                g.TextRenderingHint = TextRenderingHint.AntiAlias;
                g.SmoothingMode = SmoothingMode.AntiAlias;
                using (var rc = new RenderContext
                {
                    G = g,
                    Scale = pixelsPerPoint,
                    OffsetX = origin.X,
                    OffsetY = origin.Y,
                    PageNo = Index + 1,
                    PageCount = Document.PageCount,
                })
                {
                    foreach (var op in Ops) op.Render(rc);
                }
            }
            finally
            {
                g.Restore(state);
            }
        }

        /// <summary>The page as a white bitmap at <paramref name="dpi"/> dots per inch.</summary>
        public Bitmap ToBitmap(float dpi)
        {
            float s = dpi / 72f;
            int w = Math.Max(1, (int)Math.Round(SizeInPoints.Width * s));
            int h = Math.Max(1, (int)Math.Round(SizeInPoints.Height * s));
            var bmp = new Bitmap(w, h, PixelFormat.Format24bppRgb);
            bmp.SetResolution(dpi, dpi);
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
                Draw(g, PointF.Empty, s);
            }
            return bmp;
        }

        /// <summary>All text drawn on the page, for searching.</summary>
        public IEnumerable<string> Texts
        {
            get
            {
                foreach (var op in Ops)
                {
                    var t = op.SearchText;
                    if (t != null) yield return TextEngine.SubstitutePageTags(t, Index + 1, Document.PageCount);
                }
            }
        }
    }

    public class C1PageCollection : IEnumerable<C1Page>
    {
        private readonly List<C1Page> _pages;
        internal C1PageCollection(List<C1Page> pages) { _pages = pages; }
        public int Count => _pages.Count;
        public C1Page this[int index] => _pages[index];
        public IEnumerator<C1Page> GetEnumerator() => _pages.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _pages.GetEnumerator();
    }

    /// <summary>
    /// A document built from render objects in <see cref="Body"/>. <see cref="Reflow"/> lays it
    /// out on pages (paper and margins from <see cref="PageLayout"/>, with its header and
    /// footer); the pages can then be shown by a C1PrintPreviewControl, printed, or exported.
    /// </summary>
    [ToolboxItem(true)]
    public class C1PrintDocument : Component
    {
        private readonly List<C1Page> _pages = new List<C1Page>();
        private bool _generated;

        public C1PrintDocument()
        {
            Body = new RenderArea();
            Pages = new C1PageCollection(_pages);
        }

        public C1PrintDocument(IContainer container) : this() { container?.Add(this); }

        public RenderArea Body { get; private set; }
        public PageLayout PageLayout { get; set; } = new PageLayout();
        public DocumentInfo DocumentInfo { get; } = new DocumentInfo();
        /// <summary>The root style: its ambient properties (font, colors, alignment) reach every object.</summary>
        public Style Style { get; } = new Style();
        /// <summary>The unit of plain numbers given as lengths.</summary>
        public UnitTypeEnum DefaultUnit { get; set; } = UnitTypeEnum.Inch;

        public C1PageCollection Pages { get; }
        public int PageCount => _pages.Count;
        /// <summary>True once the document has been laid out (and not cleared since).</summary>
        public bool IsGenerated => _generated;

        /// <summary>Raised after the pages were laid out anew or cleared.</summary>
        public event EventHandler PagesChanged;

        /// <summary>Removes all content and pages. Page layout and styles are kept.</summary>
        public void Clear()
        {
            Body = new RenderArea();
            _pages.Clear();
            _generated = false;
            PagesChanged?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Lays the document out on pages.</summary>
        public void Reflow()
        {
            var du = DefaultUnit;
            var ps = PageLayout.PageSettings ?? new C1PageSettings();
            SizeF paper = ps.PaperSizePt(du);
            double ml = ps.LeftMargin.ToPoints(du), mt = ps.TopMargin.ToPoints(du);
            double mr = ps.RightMargin.ToPoints(du), mb = ps.BottomMargin.ToPoints(du);
            double width = Math.Max(36, paper.Width - ml - mr);

            var ctx = new LayoutCtx { DU = du, BodyHeight = paper.Height - mt - mb };
            Look root = Look.Resolve(Look.Root(du), new[] { Style });

            double hh = 0, fh = 0;
            List<DrawOp> header = null, footer = null;
            if (PageLayout.PageHeader != null) header = Pager.LayoutAlone(PageLayout.PageHeader, ctx, root, ml, width, out hh);
            if (PageLayout.PageFooter != null) footer = Pager.LayoutAlone(PageLayout.PageFooter, ctx, root, ml, width, out fh);

            double top = mt + hh, bottom = paper.Height - mb - fh;
            if (bottom - top < 36) bottom = top + 36;
            ctx.BodyHeight = bottom - top;

            var slices = new List<Slice>();
            Body.LayoutBlock(ctx, root, ml, width, null, new List<Decor>(), slices);
            var pager = new Pager(top, bottom);
            pager.Run(slices);
            pager.Finish();

            _pages.Clear();
            foreach (var pb in pager.Pages)
            {
                var ops = new List<DrawOp>();
                if (header != null) foreach (var op in header) ops.Add(op.Shift(0, mt));
                ops.AddRange(pb.Ops);
                if (footer != null) foreach (var op in footer) ops.Add(op.Shift(0, bottom));
                _pages.Add(new C1Page(this, pb.Index, paper, ops));
            }
            _generated = true;
            PagesChanged?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Same as <see cref="Reflow"/>.</summary>
        public void Generate() => Reflow();

        /// <summary>Lays the document out if it never was.</summary>
        internal void EnsureGenerated()
        {
            if (!_generated) Reflow();
        }

        /// <summary>Exports to a file; the format follows the extension (.pdf, or .png/.jpg/.bmp/.gif/.tif for page images).</summary>
        public void Export(string fileName)
        {
            global::C1.C1Preview.Export.Exporter ex = global::C1.C1Preview.Export.Exporter.ForFile(fileName);
            ex.Document = this;
            ex.Export(fileName);
        }

        /// <summary>Prints all pages on the default printer.</summary>
        public void Print() => Print(null);

        public void Print(PrinterSettings printer)
        {
            EnsureGenerated();
            using (var pd = CreatePrintDocument())
            {
                if (printer != null) pd.PrinterSettings = printer;
                pd.Print();
            }
        }

        /// <summary>A System.Drawing.Printing document that prints these pages.</summary>
        public PrintDocument CreatePrintDocument()
        {
            var pd = new PrintDocument();
            pd.DocumentName = string.IsNullOrEmpty(DocumentInfo.Title) ? "C1PrintDocument" : DocumentInfo.Title;
            pd.DefaultPageSettings.Landscape = PageLayout.PageSettings.Landscape;
            int next = 0;
            pd.BeginPrint += (s, e) =>
            {
                next = pd.PrinterSettings.PrintRange == PrintRange.SomePages ? Math.Max(0, pd.PrinterSettings.FromPage - 1) : 0;
            };
            pd.PrintPage += (s, e) =>
            {
                int last = pd.PrinterSettings.PrintRange == PrintRange.SomePages ? Math.Min(_pages.Count, pd.PrinterSettings.ToPage) : _pages.Count;
                if (next >= last) { e.HasMorePages = false; return; }
                var g = e.Graphics;
                g.PageUnit = GraphicsUnit.Pixel;
                float s2 = g.DpiX / 72f;
                var origin = new PointF(-e.PageSettings.HardMarginX / 100f * g.DpiX, -e.PageSettings.HardMarginY / 100f * g.DpiY);
                _pages[next].Draw(g, origin, s2);
                next++;
                e.HasMorePages = next < last;
            };
            return pd;
        }
    }
}
