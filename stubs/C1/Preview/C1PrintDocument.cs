// C1.C1Preview.C1PrintDocument: a document of render objects, its page layout and its laid-out pages.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.Drawing.Text;
using System.Linq;

namespace C1.C1Preview
{
    /// <summary>Orientation and margins of the (US Letter) pages.</summary>
    public class C1PageSettings
    {
        public bool Landscape { get; set; }
        public Unit LeftMargin { get; set; } = "1in";
        public Unit TopMargin { get; set; } = "1in";
        public Unit RightMargin { get; set; } = "1in";
        public Unit BottomMargin { get; set; } = "1in";

        /// <summary>The paper size in points, orientation applied.</summary>
        internal SizeF PaperSizePt => Landscape ? new SizeF(792, 612) : new SizeF(612, 792);
    }

    /// <summary>Page settings plus the page footer.</summary>
    public class PageLayout
    {
        public C1PageSettings PageSettings { get; } = new C1PageSettings();
        /// <summary>Drawn at the bottom of every page, above the bottom margin. [PageNo] and [PageCount] are filled in.</summary>
        public RenderObject PageFooter { get; set; }
    }

    public class DocumentInfo
    {
        /// <summary>Written into the PDF's document information.</summary>
        public string Creator { get; set; } = "";
    }

    /// <summary>One laid-out page: its size in points, the body's drawing and the footer's.</summary>
    internal sealed class C1Page
    {
        public readonly List<DrawOp> Ops, Footer;
        public readonly double FooterTop;
        public readonly SizeF SizeInPoints;
        private readonly int _pageNo;
        private readonly C1PrintDocument _doc;

        public C1Page(C1PrintDocument doc, int pageNo, SizeF sizePt, List<DrawOp> ops, List<DrawOp> footer, double footerTop)
        {
            _doc = doc;
            _pageNo = pageNo;
            SizeInPoints = sizePt;
            Ops = ops;
            Footer = footer;
            FooterTop = footerTop;
        }

        /// <summary>Draws the page on <paramref name="g"/> (pixel units) with its top-left at <paramref name="origin"/>.</summary>
        public void Draw(Graphics g, PointF origin, float pixelsPerPoint)
        {
            var state = g.Save();
            g.TextRenderingHint = TextRenderingHint.AntiAlias;
            g.SmoothingMode = SmoothingMode.AntiAlias;
            using (var rc = new RenderContext { G = g, Scale = pixelsPerPoint, OffsetX = origin.X, OffsetY = origin.Y, PageNo = _pageNo, PageCount = _doc.PageCount })
            {
                foreach (var op in Ops) op.Render(rc);
                rc.OffsetY += (float)(FooterTop * pixelsPerPoint);
                foreach (var op in Footer) op.Render(rc);
            }
            g.Restore(state);
        }

        /// <summary>The page as a white bitmap at <paramref name="dpi"/> dots per inch.</summary>
        public Bitmap ToBitmap(float dpi)
        {
            float s = dpi / 72f;
            var bmp = new Bitmap(Math.Max(1, (int)Math.Round(SizeInPoints.Width * s)), Math.Max(1, (int)Math.Round(SizeInPoints.Height * s)), PixelFormat.Format24bppRgb);
            bmp.SetResolution(dpi, dpi);
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
                Draw(g, PointF.Empty, s);
            }
            return bmp;
        }

        /// <summary>The text lines on the page with their boxes, [PageNo] and [PageCount] filled in.</summary>
        public IEnumerable<KeyValuePair<RectangleF, string>> Texts
        {
            get
            {
                foreach (var op in Ops.Concat(Footer))
                {
                    var t = op as TextOp;
                    if (t == null) continue;
                    var box = t.Bounds;
                    if (Footer.Contains(op)) box.Offset(0, (float)FooterTop);
                    yield return new KeyValuePair<RectangleF, string>(box, TextEngine.SubstitutePageTags(t.Text, _pageNo, _doc.PageCount));
                }
            }
        }
    }

    /// <summary>
    /// A document built from render objects in <see cref="Body"/>. <see cref="Reflow"/> lays it
    /// out on pages (paper and margins from <see cref="PageLayout"/>, with its footer); the pages
    /// can then be shown by a C1PrintPreviewControl, printed, or exported.
    /// </summary>
    public class C1PrintDocument
    {
        internal readonly List<C1Page> Pages = new List<C1Page>();
        private bool _generated;

        public RenderArea Body { get; private set; } = new RenderArea();
        public PageLayout PageLayout { get; } = new PageLayout();
        public DocumentInfo DocumentInfo { get; } = new DocumentInfo();
        /// <summary>The unit of plain numbers given as lengths.</summary>
        public UnitTypeEnum DefaultUnit { get; set; } = UnitTypeEnum.Inch;

        public int PageCount => Pages.Count;

        /// <summary>Raised after the pages were laid out anew or cleared.</summary>
        internal event EventHandler PagesChanged;

        /// <summary>Removes all content and pages. Page layout is kept.</summary>
        public void Clear()
        {
            Body = new RenderArea();
            Pages.Clear();
            _generated = false;
            PagesChanged?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Lays the document out on pages.</summary>
        public void Reflow()
        {
            var du = DefaultUnit;
            var ps = PageLayout.PageSettings;
            SizeF paper = ps.PaperSizePt;
            double ml = ps.LeftMargin.ToPoints(du), mt = ps.TopMargin.ToPoints(du);
            double mr = ps.RightMargin.ToPoints(du), mb = ps.BottomMargin.ToPoints(du);
            double width = Math.Max(36, paper.Width - ml - mr);

            var ctx = new LayoutCtx { DU = du, BodyHeight = paper.Height - mt - mb };
            Look root = Look.Root(du);

            double fh = 0;
            var footer = new List<DrawOp>();
            if (PageLayout.PageFooter != null) footer = Pager.LayoutAlone(PageLayout.PageFooter, ctx, root, ml, width, out fh);

            double bottom = Math.Max(mt + 36, paper.Height - mb - fh);
            ctx.BodyHeight = bottom - mt;

            var slices = new List<Slice>();
            Body.LayoutBlock(ctx, root, ml, width, new List<Decor>(), slices);
            var pager = new Pager(mt, bottom);
            pager.Run(slices);

            Pages.Clear();
            for (int i = 0; i < pager.Pages.Count; i++) Pages.Add(new C1Page(this, i + 1, paper, pager.Pages[i], footer, bottom));
            _generated = true;
            PagesChanged?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Lays the document out if it never was.</summary>
        internal void EnsureGenerated()
        {
            if (!_generated) Reflow();
        }

        /// <summary>A System.Drawing.Printing document that prints these pages.</summary>
        internal PrintDocument CreatePrintDocument()
        {
            var pd = new PrintDocument { DocumentName = "Report" };
            pd.DefaultPageSettings.Landscape = PageLayout.PageSettings.Landscape;
            int next = 0;
            pd.BeginPrint += (s, e) => next = 0;
            pd.PrintPage += (s, e) =>
            {
                var g = e.Graphics;
                g.PageUnit = GraphicsUnit.Pixel;
                var origin = new PointF(-e.PageSettings.HardMarginX / 100f * g.DpiX, -e.PageSettings.HardMarginY / 100f * g.DpiY);
                Pages[next].Draw(g, origin, g.DpiX / 72f);
                next++;
                e.HasMorePages = next < Pages.Count;
            };
            return pd;
        }
    }
}
