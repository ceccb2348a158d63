// Text measuring and line breaking for the C1.C1Preview stand-in.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Text;
using System.Globalization;
using System.Text.RegularExpressions;

namespace C1.C1Preview
{
    /// <summary>Text in one font and color, broken into lines for a width.</summary>
    internal sealed class TextBlock
    {
        public Font Font;
        public Color Color;
        public AlignHorzEnum Align;
        public double LayoutWidth;
        public readonly List<string> Lines = new List<string>();

        public double LineHeight => TextEngine.LineHeight(Font);
        public double Height => Lines.Count * LineHeight;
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
        private static StringFormat _fmt;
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

        internal static string FontKey(Font f) => f.Name + "|" + f.SizeInPoints.ToString("R") + "|" + (int)f.Style;

        /// <summary>Width of <paramref name="s"/> in points, trailing spaces included.</summary>
        public static double Width(string s, Font f)
        {
            if (string.IsNullOrEmpty(s)) return 0;
            lock (_lock)
            {
                string key = FontKey(f) + "|" + s;
                double w;
                if (_widths.TryGetValue(key, out w)) return w;
                if (_g == null)
                {
                    _g = Graphics.FromImage(new Bitmap(16, 16));
                    _g.PageUnit = GraphicsUnit.Pixel;
                    _g.TextRenderingHint = TextRenderingHint.AntiAlias;
                    _fmt = NewFormat();
                }
                Font sf;
                if (!_fonts.TryGetValue(FontKey(f), out sf))
                    _fonts[FontKey(f)] = sf = new Font(f.FontFamily, f.SizeInPoints * K, f.Style, GraphicsUnit.Pixel);
                w = _g.MeasureString(s, sf, PointF.Empty, _fmt).Width / K;
                if (_widths.Count > 50000) _widths.Clear();
                _widths[key] = w;
                return w;
            }
        }

        public static double LineHeight(Font f)
        {
            double em = f.FontFamily.GetEmHeight(f.Style);
            double ls = f.FontFamily.GetLineSpacing(f.Style);
            return em <= 0 || ls <= 0 ? f.SizeInPoints * 1.15 : f.SizeInPoints * ls / em;
        }

        /// <summary>[PageNo] and [PageCount] filled in.</summary>
        internal static string SubstitutePageTags(string s, int pageNo, int pageCount) =>
            s.IndexOf('[') < 0 ? s : s.Replace("[PageNo]", pageNo.ToString(CultureInfo.InvariantCulture))
                                      .Replace("[PageCount]", pageCount.ToString(CultureInfo.InvariantCulture));

        /// <summary>
        /// Breaks the text into lines no wider than <paramref name="width"/> (when
        /// <paramref name="wrap"/>), honouring explicit line breaks. An empty string gives one
        /// empty line.
        /// </summary>
        public static TextBlock Layout(string text, Font font, Color color, double width, bool wrap, AlignHorzEnum align)
        {
            var block = new TextBlock { Font = font, Color = color, Align = align, LayoutWidth = width };
            foreach (string segment in (text ?? "").Replace("\r\n", "\n").Replace('\r', '\n').Split('\n'))
            {
                string line = "";
                double x = 0;
                foreach (Match m in _tokens.Matches(segment))
                {
                    string tok = m.Value;
                    if (wrap && line.Length > 0 && tok.Trim().Length > 0 && x + Width(tok.TrimEnd(), font) > width + 0.01)
                    {
                        block.Lines.Add(line);
                        line = "";
                        x = 0;
                    }
                    line += tok;
                    x += Width(tok, font);
                }
                block.Lines.Add(line);
            }
            return block;
        }

        /// <summary>Width of the widest line, without trailing spaces.</summary>
        public static double MaxLineWidth(TextBlock b)
        {
            double w = 0;
            foreach (var l in b.Lines) w = Math.Max(w, Width(l.TrimEnd(), b.Font));
            return w;
        }
    }
}
