using System.Collections.Generic;
using System.Drawing;

namespace C1.C1Preview
{
    /// <summary>
    /// A style chain resolved to plain values, in points. The first style in the chain that sets
    /// a property wins; ambient properties fall back to the containing object's look.
    /// </summary>
    internal sealed class Look
    {
        public Font Font;
        public Color TextColor;
        public AlignHorzEnum AlignHorz;
        public AlignVertEnum AlignVert;
        public double TextAngle;
        public bool WordWrap;

        public Color BackColor = Color.Transparent;
        public LineDef BorderLeft, BorderTop, BorderRight, BorderBottom;
        public double SpaceLeft, SpaceTop, SpaceRight, SpaceBottom;
        public double PadLeft, PadTop, PadRight, PadBottom;
        public UnitTypeEnum DefaultUnit;

        public double BorderLeftW => BorderLeft?.Points(DefaultUnit) ?? 0;
        public double BorderTopW => BorderTop?.Points(DefaultUnit) ?? 0;
        public double BorderRightW => BorderRight?.Points(DefaultUnit) ?? 0;
        public double BorderBottomW => BorderBottom?.Points(DefaultUnit) ?? 0;

        /// <summary>Spacing + border + padding on each side.</summary>
        public double InsetLeft => SpaceLeft + BorderLeftW + PadLeft;
        public double InsetTop => SpaceTop + BorderTopW + PadTop;
        public double InsetRight => SpaceRight + BorderRightW + PadRight;
        public double InsetBottom => SpaceBottom + BorderBottomW + PadBottom;

        public bool HasDecoration =>
            BackColor.A != 0 || BorderLeftW > 0 || BorderTopW > 0 || BorderRightW > 0 || BorderBottomW > 0;

        public static Look Root(UnitTypeEnum du)
        {
            return new Look
            {
                Font = StyleDefaults.Font,
                TextColor = Color.Black,
                AlignHorz = AlignHorzEnum.Left,
                AlignVert = AlignVertEnum.Top,
                TextAngle = 0,
                WordWrap = true,
                DefaultUnit = du,
            };
        }

        /// <summary>Resolves <paramref name="chain"/> (highest priority first; null entries skipped).</summary>
        public static Look Resolve(Look ambient, IList<Style> chain)
        {
            var k = new Look { DefaultUnit = ambient.DefaultUnit };
            k.Font = First(chain, s => s.RawFont) ?? ambient.Font;
            k.TextColor = FirstV(chain, s => s.RawTextColor) ?? ambient.TextColor;
            k.AlignHorz = FirstV(chain, s => s.RawAlignHorz) ?? ambient.AlignHorz;
            k.AlignVert = FirstV(chain, s => s.RawAlignVert) ?? ambient.AlignVert;
            k.TextAngle = FirstV(chain, s => s.RawTextAngle) ?? ambient.TextAngle;
            k.WordWrap = FirstV(chain, s => s.RawWordWrap) ?? ambient.WordWrap;
            k.BackColor = FirstV(chain, s => s.RawBackColor) ?? Color.Transparent;

            double fs = k.Font.SizeInPoints;
            double ls = TextEngine.LineHeight(k.Font);
            bool bl = false, bt = false, br = false, bb = false;
            foreach (var s in chain)
            {
                var b = s?.RawBorders;
                if (b == null) continue;
                if (b._leftSet && !bl) { k.BorderLeft = b._left; bl = true; }
                if (b._topSet && !bt) { k.BorderTop = b._top; bt = true; }
                if (b._rightSet && !br) { k.BorderRight = b._right; br = true; }
                if (b._bottomSet && !bb) { k.BorderBottom = b._bottom; bb = true; }
            }
            k.SpaceLeft = Side(chain, s => s.RawSpacing?._left, k.DefaultUnit, fs, ls);
            k.SpaceTop = Side(chain, s => s.RawSpacing?._top, k.DefaultUnit, fs, ls);
            k.SpaceRight = Side(chain, s => s.RawSpacing?._right, k.DefaultUnit, fs, ls);
            k.SpaceBottom = Side(chain, s => s.RawSpacing?._bottom, k.DefaultUnit, fs, ls);
            k.PadLeft = Side(chain, s => s.RawPadding?._left, k.DefaultUnit, fs, ls);
            k.PadTop = Side(chain, s => s.RawPadding?._top, k.DefaultUnit, fs, ls);
            k.PadRight = Side(chain, s => s.RawPadding?._right, k.DefaultUnit, fs, ls);
            k.PadBottom = Side(chain, s => s.RawPadding?._bottom, k.DefaultUnit, fs, ls);
            return k;
        }

        private static T First<T>(IList<Style> chain, System.Func<Style, T> get) where T : class
        {
            foreach (var s in chain)
            {
                if (s == null) continue;
                var v = get(s);
                if (v != null) return v;
            }
            return null;
        }

        private static T? FirstV<T>(IList<Style> chain, System.Func<Style, T?> get) where T : struct
        {
            foreach (var s in chain)
            {
                if (s == null) continue;
                var v = get(s);
                if (v.HasValue) return v;
            }
            return null;
        }

        private static double Side(IList<Style> chain, System.Func<Style, Unit?> get, UnitTypeEnum du, double fs, double ls)
        {
            foreach (var s in chain)
            {
                if (s == null) continue;
                var v = get(s);
                if (v.HasValue) return v.Value.ToPoints(du, 0, 0, fs, ls);
            }
            return 0;
        }
    }
}
