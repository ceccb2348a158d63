using System.Drawing;
using System.Drawing.Drawing2D;

namespace C1.Win.C1Preview
{
    /// <summary>Small toolbar pictures drawn with System.Drawing.</summary>
    internal static class Glyphs
    {
        internal enum Kind
        {
            Open, Save, Print, PageSetup, Reflow,
            First, Prev, Next, Last, HistoryPrev, HistoryNext,
            Single, Continuous, Facing, FacingContinuous,
            Hand, SelectText, Find,
            ZoomIn, ZoomOut, Zoom,
        }

        internal static Bitmap Make(Kind k)
        {
            var bmp = new Bitmap(16, 16);
            using (var g = Graphics.FromImage(bmp))
            using (var pen = new Pen(Color.FromArgb(40, 60, 90), 1.4f))
            using (var fill = new SolidBrush(Color.FromArgb(40, 90, 160)))
            using (var paper = new SolidBrush(Color.White))
            {
                g.SmoothingMode = SmoothingMode.AntiAlias;
                g.Clear(Color.Transparent);
                switch (k)
                {
                    case Kind.Open:
                        g.FillPolygon(new SolidBrush(Color.Goldenrod), new[] { new PointF(1, 4), new PointF(6, 4), new PointF(7, 6), new PointF(14, 6), new PointF(14, 13), new PointF(1, 13) });
                        g.DrawPolygon(pen, new[] { new PointF(1, 4), new PointF(6, 4), new PointF(7, 6), new PointF(14, 6), new PointF(14, 13), new PointF(1, 13) });
                        break;
                    case Kind.Save:
                        g.FillRectangle(fill, 2, 2, 12, 12);
                        g.FillRectangle(paper, 4, 3, 8, 4);
                        g.FillRectangle(paper, 5, 10, 6, 4);
                        break;
                    case Kind.Print:
                        g.FillRectangle(paper, 4, 1, 8, 5);
                        g.DrawRectangle(pen, 4, 1, 8, 5);
                        g.FillRectangle(fill, 1, 6, 14, 6);
                        g.FillRectangle(paper, 4, 10, 8, 5);
                        g.DrawRectangle(pen, 4, 10, 8, 5);
                        break;
                    case Kind.PageSetup:
                        Page(g, pen, paper, 3, 1, 10, 14);
                        g.DrawLine(pen, 5, 5, 11, 5);
                        g.DrawLine(pen, 5, 8, 11, 8);
                        g.DrawLine(pen, 5, 11, 9, 11);
                        break;
                    case Kind.Reflow:
                        g.DrawArc(pen, 3, 3, 10, 10, 30, 290);
                        g.FillPolygon(fill, new[] { new PointF(13, 2), new PointF(14, 8), new PointF(9, 6) });
                        break;
                    case Kind.First:
                        g.FillRectangle(fill, 3, 3, 2, 10);
                        g.FillPolygon(fill, new[] { new PointF(13, 3), new PointF(13, 13), new PointF(6, 8) });
                        break;
                    case Kind.Prev:
                        g.FillPolygon(fill, new[] { new PointF(11, 3), new PointF(11, 13), new PointF(4, 8) });
                        break;
                    case Kind.Next:
                        g.FillPolygon(fill, new[] { new PointF(5, 3), new PointF(5, 13), new PointF(12, 8) });
                        break;
                    case Kind.Last:
                        g.FillPolygon(fill, new[] { new PointF(3, 3), new PointF(3, 13), new PointF(10, 8) });
                        g.FillRectangle(fill, 11, 3, 2, 10);
                        break;
                    case Kind.HistoryPrev:
                        g.DrawLine(pen, 3, 8, 13, 8);
                        g.FillPolygon(fill, new[] { new PointF(2, 8), new PointF(7, 4), new PointF(7, 12) });
                        break;
                    case Kind.HistoryNext:
                        g.DrawLine(pen, 3, 8, 13, 8);
                        g.FillPolygon(fill, new[] { new PointF(14, 8), new PointF(9, 4), new PointF(9, 12) });
                        break;
                    case Kind.Single:
                        Page(g, pen, paper, 4, 1, 8, 14);
                        break;
                    case Kind.Continuous:
                        Page(g, pen, paper, 4, 0, 8, 7);
                        Page(g, pen, paper, 4, 8, 8, 7);
                        break;
                    case Kind.Facing:
                        Page(g, pen, paper, 1, 2, 6, 12);
                        Page(g, pen, paper, 9, 2, 6, 12);
                        break;
                    case Kind.FacingContinuous:
                        Page(g, pen, paper, 1, 0, 6, 7);
                        Page(g, pen, paper, 9, 0, 6, 7);
                        Page(g, pen, paper, 1, 8, 6, 7);
                        Page(g, pen, paper, 9, 8, 6, 7);
                        break;
                    case Kind.Hand:
                        g.FillEllipse(fill, 4, 6, 8, 8);
                        for (int i = 0; i < 4; i++) g.FillRectangle(fill, 4 + i * 2, 2 + (i == 0 || i == 3 ? 2 : 0), 1.6f, 6);
                        break;
                    case Kind.SelectText:
                        using (var f = new Font(FontFamily.GenericSansSerif, 9f, FontStyle.Bold, GraphicsUnit.Pixel))
                            g.DrawString("A", f, fill, 0, 2);
                        g.DrawLine(pen, 11, 2, 11, 14);
                        g.DrawLine(pen, 9, 2, 13, 2);
                        g.DrawLine(pen, 9, 14, 13, 14);
                        break;
                    case Kind.Find:
                    case Kind.Zoom:
                    case Kind.ZoomIn:
                    case Kind.ZoomOut:
                        g.FillEllipse(paper, 2, 2, 9, 9);
                        g.DrawEllipse(pen, 2, 2, 9, 9);
                        using (var thick = new Pen(pen.Color, 2.5f)) g.DrawLine(thick, 10, 10, 14, 14);
                        if (k == Kind.ZoomIn || k == Kind.ZoomOut) g.DrawLine(pen, 4.5f, 6.5f, 8.5f, 6.5f);
                        if (k == Kind.ZoomIn) g.DrawLine(pen, 6.5f, 4.5f, 6.5f, 8.5f);
                        break;
                }
            }
            return bmp;
        }

        private static void Page(Graphics g, Pen pen, Brush paper, float x, float y, float w, float h)
        {
            g.FillRectangle(paper, x, y, w, h);
            g.DrawRectangle(pen, x, y, w, h);
        }
    }
}
