// The drawing on a laid-out page of the C1.C1Preview stand-in: fills, lines, text and images.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace C1.C1Preview
{
    /// <summary>Where and how a page is drawn: pixels per point, the page origin in pixels, page numbers.</summary>
    internal sealed class RenderContext : IDisposable
    {
        public Graphics G;
        public float Scale;
        public float OffsetX, OffsetY;
        public int PageNo, PageCount;
        public readonly StringFormat Format = TextEngine.NewFormat();
        private readonly Dictionary<string, Font> _fonts = new Dictionary<string, Font>();

        public float X(double x) => (float)(OffsetX + x * Scale);
        public float Y(double y) => (float)(OffsetY + y * Scale);
        public float L(double len) => (float)(len * Scale);
        public RectangleF Rect(RectangleF r) => new RectangleF(X(r.X), Y(r.Y), L(r.Width), L(r.Height));

        public Font Font(Font f)
        {
            string key = TextEngine.FontKey(f);
            Font sf;
            if (!_fonts.TryGetValue(key, out sf))
                _fonts[key] = sf = new Font(f.FontFamily, Math.Max(0.01f, f.SizeInPoints * Scale), f.Style, GraphicsUnit.Pixel);
            return sf;
        }

        public void Dispose()
        {
            foreach (var f in _fonts.Values) f.Dispose();
            Format.Dispose();
        }
    }

    /// <summary>One drawing operation on a page, in points from the page's top-left corner.</summary>
    internal abstract class DrawOp
    {
        public abstract void Render(RenderContext rc);
    }

    internal sealed class FillRectOp : DrawOp
    {
        private readonly RectangleF _r;
        private readonly Color _color;
        public FillRectOp(RectangleF r, Color c) { _r = r; _color = c; }

        public override void Render(RenderContext rc)
        {
            using (var b = new SolidBrush(_color)) rc.G.FillRectangle(b, rc.Rect(_r));
        }
    }

    internal sealed class LineOp : DrawOp
    {
        private readonly double _x1, _y1, _x2, _y2, _width;
        private readonly Color _color;

        public LineOp(double x1, double y1, double x2, double y2, LineDef def, UnitTypeEnum du)
        {
            _x1 = x1; _y1 = y1; _x2 = x2; _y2 = y2;
            _width = def.Points(du);
            _color = def.Color;
        }

        public override void Render(RenderContext rc)
        {
            if (_width <= 0) return;
            using (var p = new Pen(_color, Math.Max(1f, rc.L(_width))))
            {
                p.StartCap = p.EndCap = LineCap.Square;
                rc.G.DrawLine(p, rc.X(_x1), rc.Y(_y1), rc.X(_x2), rc.Y(_y2));
            }
        }
    }

    /// <summary>
    /// One line of text, in a frame whose origin is (OriginX, OriginY) on the page, rotated
    /// counterclockwise by Angle degrees. [PageNo] and [PageCount] are filled in when drawn, and
    /// the line is then aligned in [0, Width] of the frame at height Y.
    /// </summary>
    internal sealed class TextOp : DrawOp
    {
        public string Text;
        public Font Font;
        public Color Color;
        public double OriginX, OriginY, Angle, Y, Width;
        public AlignHorzEnum Align;
        public RectangleF? Clip;

        private double X(string text)
        {
            double w = TextEngine.Width(text.TrimEnd(), Font);
            return Align == AlignHorzEnum.Center ? (Width - w) / 2 : Align == AlignHorzEnum.Right ? Width - w : 0;
        }

        public override void Render(RenderContext rc)
        {
            string text = TextEngine.SubstitutePageTags(Text, rc.PageNo, rc.PageCount);
            if (text.Trim().Length == 0 || Color.A == 0) return;
            var g = rc.G;
            GraphicsState st = g.Save();
            try
            {
                if (Clip.HasValue) g.SetClip(rc.Rect(Clip.Value), CombineMode.Intersect);
                g.TranslateTransform(rc.X(OriginX), rc.Y(OriginY));
                if (Angle != 0) g.RotateTransform((float)-Angle);
                using (var b = new SolidBrush(Color))
                    g.DrawString(text, rc.Font(Font), b, rc.L(X(text)), rc.L(Y), rc.Format);
            }
            finally
            {
                g.Restore(st);
            }
        }

        /// <summary>The box of unrotated text on the page, for the preview's text tool.</summary>
        public RectangleF Bounds =>
            Angle != 0 ? new RectangleF((float)OriginX, (float)OriginY, 1, 1)
                       : new RectangleF((float)(OriginX + X(Text)), (float)(OriginY + Y), (float)TextEngine.Width(Text, Font), (float)TextEngine.LineHeight(Font));
    }

    internal sealed class ImageOp : DrawOp
    {
        private readonly Image _image;
        private readonly RectangleF _r;
        private readonly RectangleF? _clip;

        public ImageOp(Image image, RectangleF r, RectangleF? clip = null) { _image = image; _r = r; _clip = clip; }

        public override void Render(RenderContext rc)
        {
            var g = rc.G;
            GraphicsState st = g.Save();
            try
            {
                if (_clip.HasValue) g.SetClip(rc.Rect(_clip.Value), CombineMode.Intersect);
                g.InterpolationMode = InterpolationMode.HighQualityBicubic;
                g.DrawImage(_image, rc.Rect(_r));
            }
            finally
            {
                g.Restore(st);
            }
        }
    }

    internal static class DrawText
    {
        /// <summary>
        /// Adds the block's lines in the box (x, y, w, h) on the page, at its top or centred
        /// vertically, turned by <paramref name="angle"/> degrees counterclockwise: 0, 90 or
        /// -90. Turned text must have been laid out for width h.
        /// </summary>
        public static void Add(List<DrawOp> ops, TextBlock block, double x, double y, double w, double h,
            AlignVertEnum alignVert, double angle, RectangleF? clip)
        {
            double a = ((angle % 360) + 360) % 360;
            double ox = x, oy = y, boxH = h;
            if (Math.Abs(a - 90) < 0.01) { oy = y + h; boxH = w; }
            else if (Math.Abs(a - 270) < 0.01) { ox = x + w; boxH = w; }
            else a = 0;

            double dy = alignVert == AlignVertEnum.Center ? (boxH - block.Height) / 2 : 0;
            for (int i = 0; i < block.Lines.Count; i++)
            {
                ops.Add(new TextOp
                {
                    Text = block.Lines[i],
                    Font = block.Font,
                    Color = block.Color,
                    OriginX = ox,
                    OriginY = oy,
                    Angle = a,
                    Y = dy + i * block.LineHeight,
                    Width = block.LayoutWidth,
                    Align = block.Align,
                    Clip = clip,
                });
            }
        }
    }
}
