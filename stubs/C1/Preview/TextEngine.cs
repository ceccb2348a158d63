using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Text;
using System.Text.RegularExpressions;

namespace C1.C1Preview
{
    internal sealed class TextRun
    {
        public string Text;
        public Font Font;
        public Color Color;
        public TextRun(string text, Font font, Color color) { Text = text ?? ""; Font = font; Color = color; }
    }

    internal sealed class TextPiece
    {
        public string Text;
        public Font Font;
        public Color Color;
        public double X;      // from the left of the layout box
        public double Width;
    }

    internal sealed class TextLine
    {
        public readonly List<TextPiece> Pieces = new List<TextPiece>();
        public double Y;       // top of the line within the block
        public double Width;   // without trailing spaces
        public double Height;
        public double Ascent;
    }

    /// <summary>Text broken into lines for a given width.</summary>
    internal sealed class TextBlock
    {
        public readonly List<TextLine> Lines = new List<TextLine>();
        public double LayoutWidth;
        public AlignHorzEnum Align;
        public double Height;
        public double MaxLineWidth;
        public bool HasPageTags;
    }

    /// <summary>
    /// Measures and breaks text. Everything is in points: fonts are measured at a fixed pixel
    /// scale on an off-screen bitmap, with anti-aliased (not grid-fitted) typographic layout so
    /// that widths scale linearly to any output resolution.
    /// </summary>
    internal static class TextEngine
    {
        private const float K = 10f; // measuring scale: K pixels per point
        private static readonly object _lock = new object();
        private static Graphics _g;
        private static readonly Dictionary<string, Font> _fonts = new Dictionary<string, Font>();
        private static readonly Dictionary<string, double> _widths = new Dictionary<string, double>();
        private static readonly Regex _tokens = new Regex(@"\S+\s*|\s+", RegexOptions.Compiled);

        internal static StringFormat NewFormat()
        {
            var f = (StringFormat)StringFormat.GenericTypographic.Clone();
            f.FormatFlags |= StringFormatFlags.MeasureTrailingSpaces | StringFormatFlags.NoWrap | StringFormatFlags.NoClip;
            f.Trimming = StringTrimming.None;
            return f;
        }

        private static StringFormat _fmt;

        private static Graphics G
        {
            get
            {
                if (_g == null)
                {
                    var bmp = new Bitmap(16, 16);
                    _g = Graphics.FromImage(bmp);
                    _g.PageUnit = GraphicsUnit.Pixel;
                    _g.TextRenderingHint = TextRenderingHint.AntiAlias;
                    _fmt = NewFormat();
                }
                return _g;
            }
        }

        internal static string FontKey(Font f) => f.Name + "|" + f.SizeInPoints.ToString("R") + "|" + (int)f.Style;

        private static Font Scaled(Font f)
        {
            string key = FontKey(f);
            Font sf;
            if (!_fonts.TryGetValue(key, out sf))
            {
                sf = new Font(f.FontFamily, f.SizeInPoints * K, f.Style, GraphicsUnit.Pixel);
                _fonts[key] = sf;
            }
            return sf;
        }

        /// <summary>Width of <paramref name="s"/> in points, trailing spaces included.</summary>
        public static double Width(string s, Font f)
        {
            if (string.IsNullOrEmpty(s)) return 0;
            lock (_lock)
            {
                string key = FontKey(f) + "|" + s;
                double w;
                if (_widths.TryGetValue(key, out w)) return w;
                var g = G;
                SizeF sz = g.MeasureString(s, Scaled(f), PointF.Empty, _fmt);
                w = sz.Width / K;
                if (_widths.Count > 50000) _widths.Clear();
                _widths[key] = w;
                return w;
            }
        }

        public static double LineHeight(Font f)
        {
            var fam = f.FontFamily;
            double em = fam.GetEmHeight(f.Style);
            double ls = fam.GetLineSpacing(f.Style);
            if (em <= 0 || ls <= 0) return f.SizeInPoints * 1.15;
            return f.SizeInPoints * ls / em;
        }

        public static double Ascent(Font f)
        {
            var fam = f.FontFamily;
            double em = fam.GetEmHeight(f.Style);
            double a = fam.GetCellAscent(f.Style);
            if (em <= 0 || a <= 0) return f.SizeInPoints * 0.9;
            return f.SizeInPoints * a / em;
        }

        internal static bool HasPageTags(string s) =>
            s != null && s.IndexOf('[') >= 0 &&
            (s.IndexOf("[PageNo]", StringComparison.Ordinal) >= 0 || s.IndexOf("[PageCount]", StringComparison.Ordinal) >= 0 ||
             s.IndexOf("[PageX]", StringComparison.Ordinal) >= 0 || s.IndexOf("[PageY]", StringComparison.Ordinal) >= 0);

        internal static string SubstitutePageTags(string s, int pageNo, int pageCount)
        {
            if (!HasPageTags(s)) return s;
            string no = pageNo.ToString(System.Globalization.CultureInfo.InvariantCulture);
            string count = pageCount.ToString(System.Globalization.CultureInfo.InvariantCulture);
            return s.Replace("[PageNo]", no).Replace("[PageX]", no).Replace("[PageCount]", count).Replace("[PageY]", count);
        }

        /// <summary>
        /// Breaks the runs into lines no wider than <paramref name="width"/> (when
        /// <paramref name="wrap"/>), honouring explicit line breaks, and aligns each line.
        /// Empty input (no runs) gives no lines; an empty string gives one empty line.
        /// </summary>
        public static TextBlock Layout(IList<TextRun> runs, double width, bool wrap, AlignHorzEnum align)
        {
            var block = new TextBlock { LayoutWidth = width, Align = align };
            if (runs == null || runs.Count == 0) return block;

            TextLine line = new TextLine();
            double x = 0;
            Font lastFont = runs[0].Font;

            Action finish = () =>
            {
                FinishLine(line, lastFont);
                block.Lines.Add(line);
                line = new TextLine();
                x = 0;
            };

            foreach (var run in runs)
            {
                lastFont = run.Font;
                if (HasPageTags(run.Text)) block.HasPageTags = true;
                string text = run.Text.Replace("\r\n", "\n").Replace('\r', '\n');
                string[] segments = text.Split('\n');
                for (int si = 0; si < segments.Length; si++)
                {
                    if (si > 0) finish();
                    foreach (Match m in _tokens.Matches(segments[si]))
                    {
                        string tok = m.Value;
                        double trimmed = Width(tok.TrimEnd(), run.Font);
                        if (wrap && line.Pieces.Count > 0 && x + trimmed > width + 0.01 && tok.Trim().Length > 0)
                            finish();
                        var last = line.Pieces.Count > 0 ? line.Pieces[line.Pieces.Count - 1] : null;
                        if (last != null && last.Font == run.Font && last.Color == run.Color)
                            last.Text += tok;
                        else
                            line.Pieces.Add(new TextPiece { Text = tok, Font = run.Font, Color = run.Color, X = x });
                        x += Width(tok, run.Font);
                    }
                }
            }
            finish();

            double y = 0;
            foreach (var l in block.Lines)
            {
                l.Y = y;
                y += l.Height;
                block.MaxLineWidth = Math.Max(block.MaxLineWidth, l.Width);
                double shift = 0;
                if (align == AlignHorzEnum.Center) shift = (width - l.Width) / 2;
                else if (align == AlignHorzEnum.Right) shift = width - l.Width;
                foreach (var p in l.Pieces) p.X += shift;
            }
            block.Height = y;
            return block;
        }

        private static void FinishLine(TextLine line, Font fallback)
        {
            double x = 0, h = 0, a = 0;
            foreach (var p in line.Pieces)
            {
                p.X = x;
                p.Width = Width(p.Text, p.Font);
                x += p.Width;
                h = Math.Max(h, LineHeight(p.Font));
                a = Math.Max(a, Ascent(p.Font));
            }
            if (line.Pieces.Count > 0)
            {
                var last = line.Pieces[line.Pieces.Count - 1];
                string t = last.Text.TrimEnd();
                line.Width = x - last.Width + Width(t, last.Font);
            }
            if (h == 0) { h = LineHeight(fallback); a = Ascent(fallback); }
            line.Height = h;
            line.Ascent = a;
        }

        /// <summary>Width of the widest explicit line, without wrapping.</summary>
        public static double NaturalWidth(IList<TextRun> runs)
        {
            var b = Layout(runs, double.MaxValue / 4, false, AlignHorzEnum.Left);
            return b.MaxLineWidth;
        }
    }
}
