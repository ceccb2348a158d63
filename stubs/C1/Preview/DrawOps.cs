using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;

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
            {
                sf = new Font(f.FontFamily, Math.Max(0.01f, f.SizeInPoints * Scale), f.Style, GraphicsUnit.Pixel);
                _fonts[key] = sf;
            }
            return sf;
        }

        public void Dispose()
        {
            foreach (var f in _fonts.Values) f.Dispose();
            _fonts.Clear();
            Format.Dispose();
        }
    }

    /// <summary>One drawing operation on a page, in points from the page's top-left corner.</summary>
    internal abstract class DrawOp
    {
        public abstract void Render(RenderContext rc);
        public abstract DrawOp Shift(double dx, double dy);
        /// <summary>Text this operation shows, for searching; null when none.</summary>
        public virtual string SearchText => null;
        public virtual RectangleF Bounds => RectangleF.Empty;
    }

    internal sealed class FillRectOp : DrawOp
    {
        public RectangleF R;
        public Color Color;
        public FillRectOp(RectangleF r, Color c) { R = r; Color = c; }

        public override void Render(RenderContext rc)
        {
            if (Color.A == 0 || R.Width <= 0 || R.Height <= 0) return;
            using (var b = new SolidBrush(Color)) rc.G.FillRectangle(b, rc.Rect(R));
        }

        public override DrawOp Shift(double dx, double dy) =>
            new FillRectOp(new RectangleF((float)(R.X + dx), (float)(R.Y + dy), R.Width, R.Height), Color);

        public override RectangleF Bounds => R;
    }

    internal sealed class LineOp : DrawOp
    {
        public double X1, Y1, X2, Y2, Width;
        public Color Color;
        public DashStyle Dash;

        public LineOp(double x1, double y1, double x2, double y2, LineDef def, UnitTypeEnum du)
            : this(x1, y1, x2, y2, def.Points(du), def.Color, def.DashStyle) { }

        public LineOp(double x1, double y1, double x2, double y2, double width, Color color, DashStyle dash)
        {
            X1 = x1; Y1 = y1; X2 = x2; Y2 = y2; Width = width; Color = color; Dash = dash;
        }

        public override void Render(RenderContext rc)
        {
            if (Color.A == 0 || Width <= 0) return;
            using (var p = new Pen(Color, Math.Max(1f, rc.L(Width))))
            {
                p.DashStyle = Dash;
                p.StartCap = p.EndCap = LineCap.Square;
                rc.G.DrawLine(p, rc.X(X1), rc.Y(Y1), rc.X(X2), rc.Y(Y2));
            }
        }

        public override DrawOp Shift(double dx, double dy) =>
            new LineOp(X1 + dx, Y1 + dy, X2 + dx, Y2 + dy, Width, Color, Dash);

        public override RectangleF Bounds =>
            RectangleF.FromLTRB((float)Math.Min(X1, X2), (float)Math.Min(Y1, Y2), (float)Math.Max(X1, X2), (float)Math.Max(Y1, Y2));
    }

    /// <summary>
    /// A piece of text. It is drawn at (X, Y) in a frame whose origin is (OriginX, OriginY) on
    /// the page, rotated counterclockwise by Angle degrees. When the text holds [PageNo] or
    /// [PageCount] it is substituted at draw time and, if AlignWidth is set, re-aligned inside
    /// [AlignLeft, AlignLeft + AlignWidth] of the frame.
    /// </summary>
    internal sealed class TextOp : DrawOp
    {
        public string Text;
        public Font Font;
        public Color Color;
        public double OriginX, OriginY, Angle, X, Y;
        public RectangleF? Clip;
        public double AlignLeft, AlignWidth;
        public AlignHorzEnum Align;

        public TextOp Clone() => (TextOp)MemberwiseClone();

        public override void Render(RenderContext rc)
        {
            if (string.IsNullOrEmpty(Text) || Color.A == 0) return;
            string text = Text;
            double x = X;
            if (TextEngine.HasPageTags(text))
            {
                text = TextEngine.SubstitutePageTags(text, rc.PageNo, rc.PageCount);
                if (AlignWidth > 0)
                {
                    double w = TextEngine.Width(text.TrimEnd(), Font);
                    if (Align == AlignHorzEnum.Center) x = AlignLeft + (AlignWidth - w) / 2;
                    else if (Align == AlignHorzEnum.Right) x = AlignLeft + AlignWidth - w;
                    else x = AlignLeft;
                }
            }
            if (text.Trim().Length == 0) return;
            var g = rc.G;
            GraphicsState st = g.Save();
            try
            {
                if (Clip.HasValue) g.SetClip(rc.Rect(Clip.Value), CombineMode.Intersect);
                g.TranslateTransform(rc.X(OriginX), rc.Y(OriginY));
                if (Angle != 0) g.RotateTransform((float)-Angle);
                using (var b = new SolidBrush(Color))
                    g.DrawString(text, rc.Font(Font), b, rc.L(x), rc.L(Y), rc.Format);
            }
            finally
            {
                g.Restore(st);
            }
        }

        public override DrawOp Shift(double dx, double dy)
        {
            var t = Clone();
            t.OriginX += dx;
            t.OriginY += dy;
            if (Clip.HasValue) { var c = Clip.Value; c.Offset((float)dx, (float)dy); t.Clip = c; }
            return t;
        }

        public override string SearchText => Text;

        public override RectangleF Bounds
        {
            get
            {
                if (Angle != 0) return new RectangleF((float)OriginX, (float)OriginY, 1, 1);
                return new RectangleF((float)(OriginX + X), (float)(OriginY + Y), (float)TextEngine.Width(Text, Font), (float)TextEngine.LineHeight(Font));
            }
        }
    }

    internal sealed class ImageOp : DrawOp
    {
        public Image Image;
        public RectangleF R;
        public RectangleF? Clip;

        public ImageOp(Image image, RectangleF r, RectangleF? clip = null) { Image = image; R = r; Clip = clip; }

        public override void Render(RenderContext rc)
        {
            if (Image == null || R.Width <= 0 || R.Height <= 0) return;
            var g = rc.G;
            GraphicsState st = g.Save();
            try
            {
                if (Clip.HasValue) g.SetClip(rc.Rect(Clip.Value), CombineMode.Intersect);
                g.InterpolationMode = InterpolationMode.HighQualityBicubic;
                g.DrawImage(Image, rc.Rect(R));
            }
            finally
            {
                g.Restore(st);
            }
        }

        public override DrawOp Shift(double dx, double dy)
        {
            var r = R; r.Offset((float)dx, (float)dy);
            RectangleF? c = null;
            if (Clip.HasValue) { var cc = Clip.Value; cc.Offset((float)dx, (float)dy); c = cc; }
            return new ImageOp(Image, r, c);
        }

        public override RectangleF Bounds => R;
    }

    /// <summary>Helpers that turn laid-out text into text operations.</summary>
    internal static class DrawText
    {
        /// <summary>
        /// Adds the block's lines, laid out for the box (x, y, w, h) on the page, aligned
        /// vertically in it and rotated by <paramref name="angle"/> degrees counterclockwise.
        /// For 90 and 270 degrees the block must have been laid out for width h.
        /// </summary>
        public static void Add(List<DrawOp> ops, TextBlock block, double x, double y, double w, double h,
            AlignVertEnum alignVert, double angle, RectangleF? clip)
        {
            if (block == null || block.Lines.Count == 0) return;
            double a = ((angle % 360) + 360) % 360;
            double ox, oy, boxH;
            if (Math.Abs(a - 90) < 0.01) { ox = x; oy = y + h; boxH = w; }
            else if (Math.Abs(a - 270) < 0.01) { ox = x + w; oy = y; boxH = w; }
            else if (Math.Abs(a - 180) < 0.01) { ox = x + w; oy = y + h; boxH = h; }
            else if (a < 0.01) { ox = x; oy = y; boxH = h; a = 0; }
            else
            {
                // Any other angle: turn the block about the box centre.
                ox = x + w / 2 - block.LayoutWidth / 2;
                oy = y + h / 2 - block.Height / 2;
                boxH = block.Height;
            }

            double dy = 0;
            if (alignVert == AlignVertEnum.Center) dy = (boxH - block.Height) / 2;
            else if (alignVert == AlignVertEnum.Bottom) dy = boxH - block.Height;

            foreach (var line in block.Lines)
            {
                bool single = line.Pieces.Count == 1;
                foreach (var p in line.Pieces)
                {
                    var op = new TextOp
                    {
                        Text = p.Text,
                        Font = p.Font,
                        Color = p.Color,
                        OriginX = ox,
                        OriginY = oy,
                        Angle = a,
                        X = p.X,
                        Y = dy + line.Y + (line.Ascent - TextEngine.Ascent(p.Font)),
                        Clip = clip,
                    };
                    if (single && TextEngine.HasPageTags(p.Text))
                    {
                        op.AlignLeft = 0;
                        op.AlignWidth = block.LayoutWidth;
                        op.Align = block.Align;
                    }
                    if (a != 0 && !(Math.Abs(a - 90) < 0.01 || Math.Abs(a - 180) < 0.01 || Math.Abs(a - 270) < 0.01))
                    {
                        // Rotate about the block centre: move the frame origin to the centre.
                        double cx = block.LayoutWidth / 2, cy = block.Height / 2;
                        op.OriginX = ox + cx;
                        op.OriginY = oy + cy;
                        op.X = p.X - cx;
                        op.Y = line.Y + (line.Ascent - TextEngine.Ascent(p.Font)) - cy;
                        op.AlignLeft = -cx;
                    }
                    ops.Add(op);
                }
            }
        }
    }
}
