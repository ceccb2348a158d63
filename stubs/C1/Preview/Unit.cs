// C1.C1Preview lengths (Unit, UnitTypeEnum) and lines (LineDef).
using System;
using System.Drawing;
using System.Globalization;

namespace C1.C1Preview
{
    /// <summary>Units of a length: the document's DefaultUnit, and the units a length string may carry.</summary>
    public enum UnitTypeEnum { Inch, Mm, Point }

    /// <summary>
    /// A length. Strings such as "0.5in", "2mm", "2pt" or "auto" and plain numbers (in the
    /// document's DefaultUnit) convert implicitly.
    /// </summary>
    public struct Unit
    {
        private readonly double _value;
        private readonly UnitTypeEnum? _units; // null: a plain number, in the document's DefaultUnit
        private readonly bool _auto;

        private Unit(double value, UnitTypeEnum? units, bool auto)
        {
            _value = value;
            _units = units;
            _auto = auto;
        }

        internal bool IsAuto => _auto;

        /// <summary>The length in points (0 for auto).</summary>
        internal double ToPoints(UnitTypeEnum defaultUnit)
        {
            if (_auto) return 0;
            switch (_units ?? defaultUnit)
            {
                case UnitTypeEnum.Inch: return _value * 72;
                case UnitTypeEnum.Mm: return _value * 72 / 25.4;
                default: return _value;
            }
        }

        public static implicit operator Unit(double value) => new Unit(value, null, false);

        public static implicit operator Unit(string s)
        {
            string t = s.Trim().ToLowerInvariant();
            if (t == "auto") return new Unit(0, null, true);
            UnitTypeEnum? units = null;
            if (t.EndsWith("in")) units = UnitTypeEnum.Inch;
            else if (t.EndsWith("mm")) units = UnitTypeEnum.Mm;
            else if (t.EndsWith("pt")) units = UnitTypeEnum.Point;
            if (units != null) t = t.Substring(0, t.Length - 2);
            return new Unit(double.Parse(t, NumberStyles.Float, CultureInfo.InvariantCulture), units, false);
        }
    }

    /// <summary>A solid line of a width and color, for borders and table grid lines.</summary>
    public class LineDef
    {
        public LineDef(string width, Color color)
        {
            Width = width;
            Color = color;
        }

        /// <summary>A 1 point black line.</summary>
        public static LineDef Default => new LineDef("1pt", Color.Black);
        /// <summary>A 2 point black line.</summary>
        public static LineDef DefaultBold => new LineDef("2pt", Color.Black);

        internal Unit Width { get; }
        internal Color Color { get; }

        /// <summary>The width in points; 0 when the line does not show.</summary>
        internal double Points(UnitTypeEnum du) => Color.A == 0 ? 0 : Math.Max(0, Width.ToPoints(du));
    }
}
