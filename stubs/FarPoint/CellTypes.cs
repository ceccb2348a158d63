// Cell types: they decide how a cell's Value is shown as text and how typed text becomes a Value.
using System;
using System.Globalization;

namespace FarPoint.Win.Spread.CellType
{
    /// <summary>Base of the cell types; WordWrap (or Multiline) wraps the shown text in the cell.</summary>
    public abstract class EditBaseCellType
    {
        public bool WordWrap { get; set; }
        public bool Multiline { get; set; }

        /// <summary>The shown text of a value.</summary>
        internal virtual string Format(object value) { return ValueText.General(value); }
        /// <summary>The value that typed text stands for: text cells keep it as a string.</summary>
        internal virtual object Parse(string text) { return string.IsNullOrEmpty(text) ? null : text; }
    }

    public class TextCellType : EditBaseCellType { }

    public class RichTextCellType : EditBaseCellType { }

    /// <summary>Numbers shown with DecimalPlaces decimals (default 2).</summary>
    public class NumberCellType : EditBaseCellType
    {
        public int DecimalPlaces { get; set; } = 2;

        internal override string Format(object value)
        {
            double d;
            if (!ValueText.TryNumber(value, out d)) return ValueText.General(value);
            return d.ToString("F" + Math.Max(0, Math.Min(15, DecimalPlaces)).ToString(CultureInfo.InvariantCulture), CultureInfo.CurrentCulture);
        }

        internal override object Parse(string text)
        {
            if (string.IsNullOrEmpty(text)) return null;
            double d;
            if (double.TryParse(text, NumberStyles.Any, CultureInfo.CurrentCulture, out d)) return d;
            return text;
        }
    }

    /// <summary>Text and number conversions shared by the cell types, the files and the painter.</summary>
    internal static class ValueText
    {
        public static string General(object value)
        {
            if (value == null) return "";
            if (value is string s) return s;
            if (value is IFormattable fm) return fm.ToString(null, CultureInfo.CurrentCulture);
            return value.ToString();
        }

        public static bool IsNumber(object value)
        {
            return value is double || value is float || value is int || value is short || value is long
                || value is decimal || value is byte || value is sbyte || value is ushort || value is uint || value is ulong;
        }

        public static bool TryNumber(object value, out double d)
        {
            d = 0;
            if (IsNumber(value)) { d = Convert.ToDouble(value, CultureInfo.InvariantCulture); return true; }
            if (value is string s) return TryRoundTripNumber(s, out d) || double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, out d);
            return false;
        }

        /// <summary>
        /// True when the text is a number written the way the number itself prints ("12", "-3.5"),
        /// so that storing the number loses nothing ("007", "1.50" and "1e3" stay text).
        /// </summary>
        public static bool TryRoundTripNumber(string s, out double d)
        {
            d = 0;
            if (string.IsNullOrEmpty(s) || s.Length > 20) return false;
            if (!double.TryParse(s, NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint, CultureInfo.CurrentCulture, out d)) return false;
            return d.ToString(CultureInfo.CurrentCulture) == s;
        }

        /// <summary>Cells without a cell type: a number typed as text becomes a Double, other text stays a string.</summary>
        public static object ParseGeneral(string text)
        {
            if (string.IsNullOrEmpty(text)) return null;
            double d;
            if (TryRoundTripNumber(text, out d)) return d;
            return text;
        }
    }
}
