// Cell types: they decide how a cell's Value is shown as text and how typed text becomes a Value.
using System;
using System.Globalization;

namespace FarPoint.Win.Spread.CellType
{
    public interface ICellType
    {
        /// <summary>The shown text of a value.</summary>
        string Format(object value);
        /// <summary>The value that typed text stands for.</summary>
        object Parse(string text);
    }

    [Serializable]
    public abstract class BaseCellType : ICellType, ICloneable
    {
        public virtual string Format(object value) { return ValueText.General(value); }
        public virtual object Parse(string text) { return ValueText.ParseGeneral(text); }
        public virtual object Clone() { return MemberwiseClone(); }
        public object Tag { get; set; }
    }

    /// <summary>Base of the editable cell types; WordWrap wraps the shown text in the cell.</summary>
    [Serializable]
    public abstract class EditBaseCellType : BaseCellType
    {
        public bool WordWrap { get; set; }
        public bool Multiline { get; set; }
        public int MaxLength { get; set; } = 255;
        public bool ReadOnly { get; set; }
        public string NullDisplay { get; set; }
    }

    /// <summary>No fixed type: numbers typed as text become numbers.</summary>
    [Serializable]
    public class GeneralCellType : EditBaseCellType { }

    /// <summary>Text cells keep what is typed as a string.</summary>
    [Serializable]
    public class TextCellType : EditBaseCellType
    {
        public char PasswordChar { get; set; }
        public override object Parse(string text) { return string.IsNullOrEmpty(text) ? null : text; }
    }

    [Serializable]
    public class RichTextCellType : EditBaseCellType
    {
        public override object Parse(string text) { return string.IsNullOrEmpty(text) ? null : text; }
    }

    /// <summary>Numbers shown with DecimalPlaces decimals (default 2).</summary>
    [Serializable]
    public class NumberCellType : EditBaseCellType
    {
        public int DecimalPlaces { get; set; } = 2;
        public bool ShowSeparator { get; set; }
        public double MinimumValue { get; set; } = -99999999999999.0;
        public double MaximumValue { get; set; } = 99999999999999.0;
        public bool FixedPoint { get; set; } = true;

        public override string Format(object value)
        {
            if (value == null || value is DBNull) return "";
            double d;
            if (!ValueText.TryNumber(value, out d)) return ValueText.General(value);
            string fmt = (ShowSeparator ? "N" : "F") + Math.Max(0, Math.Min(15, DecimalPlaces)).ToString(CultureInfo.InvariantCulture);
            return d.ToString(fmt, CultureInfo.CurrentCulture);
        }

        public override object Parse(string text)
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
            if (value == null || value is DBNull) return "";
            if (value is string s) return s;
            if (value is double d) return d.ToString(CultureInfo.CurrentCulture);
            if (value is float f) return f.ToString(CultureInfo.CurrentCulture);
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
            if (value == null) return false;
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

        /// <summary>General cells: a number typed as text becomes a Double, other text stays a string.</summary>
        public static object ParseGeneral(string text)
        {
            if (string.IsNullOrEmpty(text)) return null;
            double d;
            if (TryRoundTripNumber(text, out d)) return d;
            return text;
        }
    }
}
