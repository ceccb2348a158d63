// FarPoint.Win.Serializer: a sheet as XML and back (the program copies sheets this way).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Xml.Linq;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win
{
    public static class Serializer
    {
        /// <summary>XML of a SheetView wrapped in an element called name.</summary>
        public static string GetObjectXml(object obj, string name)
        {
            if (obj == null) return null;
            var sv = obj as SheetView;
            // Only a SheetView can be written here, and anything else throws
            // NotSupportedException. FarPoint Spread's own Serializer also takes other objects
            // that support its XML serialization, such as an FpSpread.
            if (sv == null) throw new NotSupportedException("Serializer: " + obj.GetType().FullName + " is not supported by the FarPoint stand-in.");
            return new XElement(XmlName(name), SheetXml.Write(sv)).ToString(SaveOptions.DisableFormatting);
        }

        /// <summary>Makes a new SheetView from XML written by GetObjectXml with the same name.</summary>
        public static object LoadObjectXml(Type type, string xml, string name)
        {
            if (type != null && !typeof(SheetView).IsAssignableFrom(type))
                throw new NotSupportedException("Serializer: " + type.FullName + " is not supported by the FarPoint stand-in.");
            if (string.IsNullOrEmpty(xml)) return null;
            var root = XElement.Parse(xml);
            var wanted = XmlName(name);
            if (root.Name.LocalName != wanted) root = root.DescendantsAndSelf(wanted).FirstOrDefault() ?? root;
            var e = root.Name == "SheetView" ? root : root.Element("SheetView");
            return e == null ? null : SheetXml.Read(e);
        }

        private static string XmlName(string name)
        {
            return System.Xml.XmlConvert.EncodeLocalName(string.IsNullOrEmpty(name) ? "Object" : name);
        }
    }
}

namespace FarPoint.Win.Spread
{
    internal static class SheetXml
    {
        private static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        public static XElement Write(SheetView s)
        {
            var e = new XElement("SheetView",
                new XAttribute("SheetName", s.SheetName ?? ""),
                new XAttribute("RowCount", s.RowCount),
                new XAttribute("ColumnCount", s.ColumnCount),
                new XAttribute("FrozenRowCount", s.FrozenRowCount),
                new XAttribute("FrozenColumnCount", s.FrozenColumnCount),
                new XAttribute("OperationMode", s.OperationMode),
                new XAttribute("ReferenceStyle", s.ReferenceStyle),
                new XAttribute("ActiveRowIndex", s.ActiveRowIndex),
                new XAttribute("ActiveColumnIndex", s.ActiveColumnIndex),
                new XAttribute("GrayAreaBackColor", ColorText(s.GrayAreaBackColor)),
                new XAttribute("ColumnHeaderVisible", s.chVisible),
                new XAttribute("RowHeaderVisible", s.rhVisible));
            var hs = s.ColumnHeaderDefaultStyle;
            var style = new XElement("ColumnHeaderDefaultStyle");
            AddStyleAttributes(style, Color.Empty, Color.Empty, hs.Font,
                hs.HorizontalAlignment == CellHorizontalAlignment.General ? (CellHorizontalAlignment?)null : hs.HorizontalAlignment,
                hs.VerticalAlignment == CellVerticalAlignment.General ? (CellVerticalAlignment?)null : hs.VerticalAlignment, null);
            e.Add(style);
            e.Add(WriteCells("Cells", s.cells), WriteCells("ColumnHeaderCells", s.chCells));
            e.Add(WriteAxis("Rows", s.rows), WriteAxis("Columns", s.cols), WriteAxis("ColumnHeaderRows", s.chRows),
                  WriteAxis("ColumnHeaderColumns", s.chCols), WriteAxis("RowHeaderColumns", s.rhCols));
            var spans = new XElement("Spans");
            foreach (var sp in s.spanModel.List)
                spans.Add(new XElement("Span", new XAttribute("r", sp.Row), new XAttribute("c", sp.Column), new XAttribute("rc", sp.RowCount), new XAttribute("cc", sp.ColumnCount)));
            e.Add(spans);
            return e;
        }

        public static SheetView Read(XElement e)
        {
            var s = new SheetView { SheetName = (string)e.Attribute("SheetName") ?? "Sheet1" };
            s.BeginInit();
            s.RowCount = (int?)e.Attribute("RowCount") ?? 0;
            s.ColumnCount = (int?)e.Attribute("ColumnCount") ?? 0;
            s.FrozenRowCount = (int?)e.Attribute("FrozenRowCount") ?? 0;
            s.FrozenColumnCount = (int?)e.Attribute("FrozenColumnCount") ?? 0;
            s.OperationMode = ParseEnum(e, "OperationMode", OperationMode.Normal);
            s.ReferenceStyle = ParseEnum(e, "ReferenceStyle", ReferenceStyle.A1);
            s.ActiveRowIndex = (int?)e.Attribute("ActiveRowIndex") ?? 0;
            s.ActiveColumnIndex = (int?)e.Attribute("ActiveColumnIndex") ?? 0;
            var gray = (string)e.Attribute("GrayAreaBackColor");
            if (gray != null) s.GrayAreaBackColor = ParseColor(gray);
            s.chVisible = (bool?)e.Attribute("ColumnHeaderVisible") ?? true;
            s.rhVisible = (bool?)e.Attribute("RowHeaderVisible") ?? true;
            var style = e.Element("ColumnHeaderDefaultStyle");
            if (style != null)
            {
                Color b, f; Font font; CellHorizontalAlignment? h; CellVerticalAlignment? v; EditBaseCellType ct;
                ReadStyleAttributes(style, out b, out f, out font, out h, out v, out ct);
                var hs = s.ColumnHeaderDefaultStyle;
                if (font != null) hs.Font = font;
                if (h.HasValue) hs.HorizontalAlignment = h.Value;
                if (v.HasValue) hs.VerticalAlignment = v.Value;
            }
            ReadCells(e.Element("Cells"), s.cells);
            ReadCells(e.Element("ColumnHeaderCells"), s.chCells);
            ReadAxis(e.Element("Rows"), s.rows); ReadAxis(e.Element("Columns"), s.cols);
            ReadAxis(e.Element("ColumnHeaderRows"), s.chRows); ReadAxis(e.Element("ColumnHeaderColumns"), s.chCols);
            ReadAxis(e.Element("RowHeaderColumns"), s.rhCols);
            var spans = e.Element("Spans");
            if (spans != null)
                foreach (var sp in spans.Elements("Span"))
                    s.AddSpanCell((int)sp.Attribute("r"), (int)sp.Attribute("c"), (int)sp.Attribute("rc"), (int)sp.Attribute("cc"));
            s.EndInit();
            return s;
        }

        private static T ParseEnum<T>(XElement e, string name, T def) where T : struct
        {
            var a = (string)e.Attribute(name);
            T v;
            return a != null && Enum.TryParse(a, out v) ? v : def;
        }

        #region pieces

        private static XElement WriteCells(string name, CellStore store)
        {
            var x = new XElement(name);
            foreach (var kv in store.All().OrderBy(k => k.Key.Y).ThenBy(k => k.Key.X))
            {
                var d = kv.Value;
                var c = new XElement("C", new XAttribute("r", kv.Key.Y), new XAttribute("c", kv.Key.X));
                if (d.Value != null) c.Add(WriteValue(d.Value));
                // A cell's ParseFormatInfo and VisualStyles are not written, so a sheet copied
                // through this XML comes back without them.
                AddStyleAttributes(c, d.BackColor, d.ForeColor, d.Font, d.HAlign, d.VAlign, d.CellType);
                // Only the border's color is kept, and reading gives a new LineBorder of that
                // color. Any thickness or other border setting is lost in a round trip, which
                // FarPoint Spread's own XML keeps.
                if (d.Border != null) c.Add(new XAttribute("border", ColorText(d.Border.Color)));
                if (d.ParseFormatString != null) c.Add(new XAttribute("parseFormat", d.ParseFormatString));
                x.Add(c);
            }
            return x;
        }

        private static void ReadCells(XElement x, CellStore store)
        {
            if (x == null) return;
            foreach (var c in x.Elements("C"))
            {
                var d = store.GetOrAdd((int)c.Attribute("r"), (int)c.Attribute("c"));
                var v = c.Element("V");
                if (v != null) d.Value = ReadValue(v);
                ReadStyleAttributes(c, out d.BackColor, out d.ForeColor, out d.Font, out d.HAlign, out d.VAlign, out d.CellType);
                var border = (string)c.Attribute("border");
                d.Border = border == null ? null : new LineBorder(ParseColor(border));
                d.ParseFormatString = (string)c.Attribute("parseFormat");
            }
        }

        private static XElement WriteAxis(string name, AxisStore store)
        {
            var x = new XElement(name);
            var items = new List<KeyValuePair<int, AxisInfo>> { new KeyValuePair<int, AxisInfo>(-1, store.Default) };
            items.AddRange(store.All().OrderBy(k => k.Key));
            foreach (var kv in items)
            {
                var a = kv.Value;
                var e = new XElement("A", new XAttribute("i", kv.Key));
                if (a.Size.HasValue) e.Add(new XAttribute("size", a.Size.Value.ToString("R", Inv)));
                if (a.Visible.HasValue) e.Add(new XAttribute("visible", a.Visible.Value));
                if (a.Resizable.HasValue) e.Add(new XAttribute("resizable", a.Resizable.Value));
                if (a.AllowAutoSort) e.Add(new XAttribute("autoSort", true));
                if (a.SortIndicator != default(SortIndicator)) e.Add(new XAttribute("sortIndicator", a.SortIndicator));
                AddStyleAttributes(e, a.BackColor, a.ForeColor, a.Font, a.HAlign, a.VAlign, a.CellType);
                x.Add(e);
            }
            return x;
        }

        private static void ReadAxis(XElement x, AxisStore store)
        {
            if (x == null) return;
            foreach (var e in x.Elements("A"))
            {
                var a = store.GetOrAdd((int)e.Attribute("i"));
                var size = (string)e.Attribute("size");
                if (size != null) a.Size = float.Parse(size, Inv);
                a.Visible = (bool?)e.Attribute("visible");
                a.Resizable = (bool?)e.Attribute("resizable");
                a.AllowAutoSort = (bool?)e.Attribute("autoSort") ?? false;
                a.SortIndicator = ParseEnum(e, "sortIndicator", default(SortIndicator));
                ReadStyleAttributes(e, out a.BackColor, out a.ForeColor, out a.Font, out a.HAlign, out a.VAlign, out a.CellType);
            }
        }

        private static void AddStyleAttributes(XElement e, Color back, Color fore, Font font, CellHorizontalAlignment? h, CellVerticalAlignment? v, EditBaseCellType ct)
        {
            if (!back.IsEmpty) e.Add(new XAttribute("back", ColorText(back)));
            if (!fore.IsEmpty) e.Add(new XAttribute("fore", ColorText(fore)));
            if (font != null) e.Add(new XAttribute("font", FontText(font)));
            if (h.HasValue) e.Add(new XAttribute("halign", h.Value));
            if (v.HasValue) e.Add(new XAttribute("valign", v.Value));
            if (ct != null) e.Add(CellTypeXml(ct));
        }

        private static void ReadStyleAttributes(XElement e, out Color back, out Color fore, out Font font, out CellHorizontalAlignment? h, out CellVerticalAlignment? v, out EditBaseCellType ct)
        {
            var a = (string)e.Attribute("back"); back = a == null ? Color.Empty : ParseColor(a);
            a = (string)e.Attribute("fore"); fore = a == null ? Color.Empty : ParseColor(a);
            a = (string)e.Attribute("font"); font = a == null ? null : ParseFont(a);
            a = (string)e.Attribute("halign"); h = a == null ? (CellHorizontalAlignment?)null : (CellHorizontalAlignment)Enum.Parse(typeof(CellHorizontalAlignment), a);
            a = (string)e.Attribute("valign"); v = a == null ? (CellVerticalAlignment?)null : (CellVerticalAlignment)Enum.Parse(typeof(CellVerticalAlignment), a);
            var cte = e.Element("CellType"); ct = cte == null ? null : ReadCellType(cte);
        }

        private static XElement CellTypeXml(EditBaseCellType ct)
        {
            // Any cell type other than NumberCellType or RichTextCellType is written as "Text".
            // Only word wrap, multiline and decimal places survive, so other cell type classes and
            // their settings come back as a plain TextCellType.
            string kind = ct is NumberCellType ? "Number" : ct is RichTextCellType ? "RichText" : "Text";
            var x = new XElement("CellType", new XAttribute("kind", kind));
            if (ct.WordWrap) x.Add(new XAttribute("wordWrap", true));
            if (ct.Multiline) x.Add(new XAttribute("multiline", true));
            if (ct is NumberCellType n) x.Add(new XAttribute("decimalPlaces", n.DecimalPlaces));
            return x;
        }

        private static EditBaseCellType ReadCellType(XElement x)
        {
            EditBaseCellType ct;
            switch ((string)x.Attribute("kind"))
            {
                case "Number": ct = new NumberCellType { DecimalPlaces = (int?)x.Attribute("decimalPlaces") ?? 2 }; break;
                case "RichText": ct = new RichTextCellType(); break;
                default: ct = new TextCellType(); break;
            }
            ct.WordWrap = (bool?)x.Attribute("wordWrap") ?? false;
            ct.Multiline = (bool?)x.Attribute("multiline") ?? false;
            return ct;
        }

        private static XElement WriteValue(object v)
        {
            string t, s;
            switch (v)
            {
                case string x: t = "s"; s = x; break;
                case double x: t = "d"; s = x.ToString("R", Inv); break;
                case float x: t = "f"; s = x.ToString("R", Inv); break;
                case int x: t = "i"; s = x.ToString(Inv); break;
                case short x: t = "h"; s = x.ToString(Inv); break;
                case long x: t = "l"; s = x.ToString(Inv); break;
                case byte x: t = "y"; s = x.ToString(Inv); break;
                case decimal x: t = "m"; s = x.ToString(Inv); break;
                case bool x: t = "b"; s = x ? "true" : "false"; break;
                case DateTime x: t = "dt"; s = x.ToString("o", Inv); break;
                default: t = "s"; s = Convert.ToString(v, Inv); break;
            }
            return new XElement("V", new XAttribute("t", t), s);
        }

        private static object ReadValue(XElement v)
        {
            string s = v.Value;
            switch ((string)v.Attribute("t"))
            {
                case "d": return double.Parse(s, Inv);
                case "f": return float.Parse(s, Inv);
                case "i": return int.Parse(s, Inv);
                case "h": return short.Parse(s, Inv);
                case "l": return long.Parse(s, Inv);
                case "y": return byte.Parse(s, Inv);
                case "m": return decimal.Parse(s, Inv);
                case "b": return s == "true";
                case "dt": return DateTime.Parse(s, Inv, DateTimeStyles.RoundtripKind);
                default: return s;
            }
        }

        private static string ColorText(Color c)
        {
            if (c.IsEmpty) return "";
            if (c.IsKnownColor) return c.Name;
            return "#" + c.ToArgb().ToString("X8", Inv);
        }

        private static Color ParseColor(string s)
        {
            if (string.IsNullOrEmpty(s)) return Color.Empty;
            if (s[0] == '#') return Color.FromArgb(int.Parse(s.Substring(1), NumberStyles.HexNumber, Inv));
            return Color.FromName(s);
        }

        private static string FontText(Font f)
        {
            return string.Join(";", f.Name, f.Size.ToString("R", Inv), (int)f.Style, (int)f.Unit, f.GdiCharSet);
        }

        private static Font ParseFont(string s)
        {
            var p = s.Split(';');
            try { return new Font(p[0], float.Parse(p[1], Inv), (FontStyle)int.Parse(p[2], Inv), (GraphicsUnit)int.Parse(p[3], Inv), byte.Parse(p[4], Inv)); }
            catch (ArgumentException) { return null; }
        }

        #endregion
    }
}
