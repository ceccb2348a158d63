using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;

namespace C1.C1Preview
{
    /// <summary>Units of measurement used by <see cref="Unit"/> and the document.</summary>
    public enum UnitTypeEnum
    {
        /// <summary>The document's <see cref="C1PrintDocument.DefaultUnit"/>.</summary>
        Default,
        Inch,
        Mm,
        Cm,
        /// <summary>1/72 inch.</summary>
        Point,
        /// <summary>1/6 inch.</summary>
        Pica,
        /// <summary>1/1440 inch.</summary>
        Twip,
        /// <summary>1/100 inch.</summary>
        InHs,
        /// <summary>1/75 inch.</summary>
        Display,
        /// <summary>1/300 inch.</summary>
        Document,
        /// <summary>A 96 dpi screen pixel.</summary>
        Pixel,
        /// <summary>The height of the element's font.</summary>
        Em,
        /// <summary>Half the height of the element's font (an approximation of the x-height).</summary>
        Ex,
        /// <summary>The line spacing of the element's font.</summary>
        LineSpacing,
    }

    /// <summary>
    /// A length: a number with a unit, "auto", or a percentage of the parent's size.
    /// Strings such as "0.5in", "2mm", "2pt", "auto" or "50%" and plain numbers (in the
    /// document's DefaultUnit) convert implicitly.
    /// </summary>
    [Serializable]
    public struct Unit : IEquatable<Unit>
    {
        // 0 = auto (so default(Unit) is Auto), 1 = absolute, 2 = percent.
        private readonly byte _kind;
        private readonly double _value;
        private readonly UnitTypeEnum _units;

        public static readonly Unit Auto = default(Unit);
        public static readonly Unit Empty = new Unit(0, UnitTypeEnum.Point);

        public Unit(double value) : this(value, UnitTypeEnum.Default) { }

        public Unit(double value, UnitTypeEnum units)
        {
            _kind = 1;
            _value = value;
            _units = units;
        }

        private Unit(byte kind, double value, UnitTypeEnum units)
        {
            _kind = kind;
            _value = value;
            _units = units;
        }

        public Unit(string s)
        {
            Unit u = Parse(s);
            _kind = u._kind;
            _value = u._value;
            _units = u._units;
        }

        public double Value => _value;
        public UnitTypeEnum Units => _units;
        public bool IsAuto => _kind == 0;
        public bool IsPercent => _kind == 2;
        public bool IsAbsolute => _kind == 1;

        public static Unit FromPercent(double percent) => new Unit(2, percent, UnitTypeEnum.Default);

        public static Unit Parse(string s)
        {
            if (s == null) throw new ArgumentNullException(nameof(s));
            string t = s.Trim().ToLowerInvariant();
            if (t.Length == 0 || t == "auto") return Auto;
            if (t.EndsWith("%"))
                return FromPercent(ParseNumber(t.Substring(0, t.Length - 1), s));

            // Longest suffixes first.
            string[] suffixes = { "inch", "in", "mm", "cm", "pt", "pc", "twip", "tw", "inhs", "hs", "disp", "doc", "px", "em", "ex", "ls", "\"" };
            UnitTypeEnum[] kinds = { UnitTypeEnum.Inch, UnitTypeEnum.Inch, UnitTypeEnum.Mm, UnitTypeEnum.Cm, UnitTypeEnum.Point, UnitTypeEnum.Pica, UnitTypeEnum.Twip, UnitTypeEnum.Twip, UnitTypeEnum.InHs, UnitTypeEnum.InHs, UnitTypeEnum.Display, UnitTypeEnum.Document, UnitTypeEnum.Pixel, UnitTypeEnum.Em, UnitTypeEnum.Ex, UnitTypeEnum.LineSpacing, UnitTypeEnum.Inch };
            for (int i = 0; i < suffixes.Length; i++)
            {
                if (t.EndsWith(suffixes[i], StringComparison.Ordinal))
                {
                    string num = t.Substring(0, t.Length - suffixes[i].Length);
                    return new Unit(ParseNumber(num, s), kinds[i]);
                }
            }
            return new Unit(ParseNumber(t, s), UnitTypeEnum.Default);
        }

        private static double ParseNumber(string num, string original)
        {
            double v;
            if (!double.TryParse(num.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out v))
                throw new FormatException("Not a valid unit: \"" + original + "\"");
            return v;
        }

        /// <summary>Points per one of the given units (relative units need the font size).</summary>
        internal static double PointsPer(UnitTypeEnum u, UnitTypeEnum defaultUnit, double fontSizePt, double lineSpacingPt)
        {
            switch (u)
            {
                case UnitTypeEnum.Default:
                    return defaultUnit == UnitTypeEnum.Default ? 72.0 : PointsPer(defaultUnit, UnitTypeEnum.Inch, fontSizePt, lineSpacingPt);
                case UnitTypeEnum.Inch: return 72.0;
                case UnitTypeEnum.Mm: return 72.0 / 25.4;
                case UnitTypeEnum.Cm: return 72.0 / 2.54;
                case UnitTypeEnum.Point: return 1.0;
                case UnitTypeEnum.Pica: return 12.0;
                case UnitTypeEnum.Twip: return 72.0 / 1440.0;
                case UnitTypeEnum.InHs: return 0.72;
                case UnitTypeEnum.Display: return 72.0 / 75.0;
                case UnitTypeEnum.Document: return 72.0 / 300.0;
                case UnitTypeEnum.Pixel: return 72.0 / 96.0;
                case UnitTypeEnum.Em: return fontSizePt;
                case UnitTypeEnum.Ex: return fontSizePt / 2.0;
                case UnitTypeEnum.LineSpacing: return lineSpacingPt;
                default: return 1.0;
            }
        }

        /// <summary>The length in points; auto gives <paramref name="autoValue"/>, a percentage is of <paramref name="percentBase"/>.</summary>
        internal double ToPoints(UnitTypeEnum defaultUnit, double percentBase = 0, double autoValue = 0, double fontSizePt = 10, double lineSpacingPt = 12)
        {
            if (_kind == 0) return autoValue;
            if (_kind == 2) return percentBase * _value / 100.0;
            return _value * PointsPer(_units, defaultUnit, fontSizePt, lineSpacingPt);
        }

        /// <summary>Converts to another unit type (absolute lengths only).</summary>
        public double ConvertUnit(UnitTypeEnum toUnits)
        {
            if (_kind != 1) throw new InvalidOperationException("Only absolute lengths can be converted.");
            return _value * PointsPer(_units, UnitTypeEnum.Inch, 10, 12) / PointsPer(toUnits, UnitTypeEnum.Inch, 10, 12);
        }

        public static implicit operator Unit(string s) => Parse(s);
        public static implicit operator Unit(double value) => new Unit(value, UnitTypeEnum.Default);

        public static bool operator ==(Unit a, Unit b) => a.Equals(b);
        public static bool operator !=(Unit a, Unit b) => !a.Equals(b);
        public bool Equals(Unit other) => _kind == other._kind && _value == other._value && _units == other._units;
        public override bool Equals(object obj) => obj is Unit && Equals((Unit)obj);
        public override int GetHashCode() => _kind ^ _value.GetHashCode() ^ ((int)_units << 4);

        public override string ToString()
        {
            if (_kind == 0) return "auto";
            string v = _value.ToString(CultureInfo.InvariantCulture);
            if (_kind == 2) return v + "%";
            switch (_units)
            {
                case UnitTypeEnum.Inch: return v + "in";
                case UnitTypeEnum.Mm: return v + "mm";
                case UnitTypeEnum.Cm: return v + "cm";
                case UnitTypeEnum.Point: return v + "pt";
                case UnitTypeEnum.Pica: return v + "pc";
                case UnitTypeEnum.Twip: return v + "twip";
                case UnitTypeEnum.InHs: return v + "inhs";
                case UnitTypeEnum.Display: return v + "disp";
                case UnitTypeEnum.Document: return v + "doc";
                case UnitTypeEnum.Pixel: return v + "px";
                case UnitTypeEnum.Em: return v + "em";
                case UnitTypeEnum.Ex: return v + "ex";
                case UnitTypeEnum.LineSpacing: return v + "ls";
                default: return v;
            }
        }
    }

    /// <summary>A line: width, color and dash style. Used by borders and table grid lines.</summary>
    public class LineDef
    {
        public LineDef() : this(new Unit(1, UnitTypeEnum.Point), Color.Black) { }
        public LineDef(Color color) : this(new Unit(1, UnitTypeEnum.Point), color) { }
        public LineDef(Unit width, Color color) : this(width, color, DashStyle.Solid) { }
        public LineDef(string width, Color color) : this(Unit.Parse(width), color, DashStyle.Solid) { }
        public LineDef(Unit width, Color color, DashStyle dashStyle)
        {
            Width = width;
            Color = color;
            DashStyle = dashStyle;
        }

        public Unit Width { get; }
        public Color Color { get; }
        public DashStyle DashStyle { get; }

        /// <summary>A 1 point black line.</summary>
        public static LineDef Default => new LineDef(new Unit(1, UnitTypeEnum.Point), Color.Black);
        /// <summary>A 2 point black line.</summary>
        public static LineDef DefaultBold => new LineDef(new Unit(2, UnitTypeEnum.Point), Color.Black);
        /// <summary>No line.</summary>
        public static LineDef Empty => new LineDef(new Unit(0, UnitTypeEnum.Point), Color.Transparent);

        internal bool IsVisible(UnitTypeEnum du) => Color.A != 0 && Width.ToPoints(du) > 0;
        internal double Points(UnitTypeEnum du) => IsVisible(du) ? Width.ToPoints(du) : 0;

        public override string ToString() => Width + "," + Color.Name;
    }
}
