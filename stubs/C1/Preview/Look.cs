// A chain of C1.C1Preview styles resolved to plain values, in points.
using System.Drawing;
using System.Linq;

namespace C1.C1Preview
{
    /// <summary>
    /// The first style in the chain that sets a property wins. Font, text color, alignments and
    /// angle fall back to the containing object's look; background, borders and spacing do not.
    /// </summary>
    internal sealed class Look
    {
        private static Font _defaultFont;
        internal static Font DefaultFont => _defaultFont ?? (_defaultFont = new Font("Arial", 10f));

        public Font Font;
        public Color TextColor;
        public AlignHorzEnum AlignHorz;
        public AlignVertEnum AlignVert;
        public double TextAngle;
        public Color BackColor;
        public LineDef BorderTop, BorderBottom;
        public double SpaceTop;
        public UnitTypeEnum DU;

        public double BorderTopW => BorderTop?.Points(DU) ?? 0;
        public double BorderBottomW => BorderBottom?.Points(DU) ?? 0;
        /// <summary>Spacing and border above the content, and border below it.</summary>
        public double InsetTop => SpaceTop + BorderTopW;
        public double InsetBottom => BorderBottomW;

        public static Look Root(UnitTypeEnum du) =>
            new Look { Font = DefaultFont, TextColor = Color.Black, BackColor = Color.Transparent, DU = du };

        /// <summary>Resolves <paramref name="chain"/> (highest priority first; null entries skipped).</summary>
        public static Look Resolve(Look ambient, params Style[] chain)
        {
            var s = chain.Where(x => x != null).ToList();
            var du = ambient.DU;
            var spacing = s.Select(x => x.spacing).FirstOrDefault(x => x != null);
            return new Look
            {
                DU = du,
                Font = s.Select(x => x.font).FirstOrDefault(x => x != null) ?? ambient.Font,
                TextColor = s.Select(x => x.textColor).FirstOrDefault(x => x.HasValue) ?? ambient.TextColor,
                AlignHorz = s.Select(x => x.alignHorz).FirstOrDefault(x => x.HasValue) ?? ambient.AlignHorz,
                AlignVert = s.Select(x => x.alignVert).FirstOrDefault(x => x.HasValue) ?? ambient.AlignVert,
                TextAngle = s.Select(x => x.textAngle).FirstOrDefault(x => x.HasValue) ?? ambient.TextAngle,
                BackColor = s.Select(x => x.backColor).FirstOrDefault(x => x.HasValue) ?? Color.Transparent,
                BorderTop = s.Select(x => x.borders?.Top).FirstOrDefault(x => x != null),
                BorderBottom = s.Select(x => x.borders?.Bottom).FirstOrDefault(x => x != null),
                SpaceTop = spacing?.Top.ToPoints(du) ?? 0,
            };
        }
    }
}
