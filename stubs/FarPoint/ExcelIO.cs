// Excel files (BIFF8 .xls) through NPOI: SaveExcel writes every sheet, OpenExcel reads a workbook.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.IO;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;
using NPOI.HSSF.UserModel;
using NPOI.HSSF.Util;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace FarPoint.Win.Spread
{
    public partial class FpSpread
    {
        /// <summary>Writes every sheet to an .xls file; headers only as asked (None: data only). False if it fails.</summary>
        public bool SaveExcel(string fileName, IncludeHeaders includeHeaders)
        {
            return SaveExcelFile(fileName, includeHeaders == IncludeHeaders.BothCustomOnly,
                includeHeaders == IncludeHeaders.RowHeadersCustomOnly || includeHeaders == IncludeHeaders.BothCustomOnly, false);
        }

        /// <summary>Writes every sheet to an .xls file without headers; SaveAsFiltered leaves hidden rows out.</summary>
        public bool SaveExcel(string fileName, FarPoint.Excel.ExcelSaveFlags saveFlags)
        {
            // Only SaveAsFiltered is read from the flags. Cells are written as values and never as
            // formulas, so NoFormulas changes nothing here. FarPoint Spread writes formulas unless
            // NoFormulas is set.
            return SaveExcelFile(fileName, false, false, (saveFlags & FarPoint.Excel.ExcelSaveFlags.SaveAsFiltered) != 0);
        }

        private bool SaveExcelFile(string fileName, bool colHeaders, bool rowHeaders, bool filtered)
        {
            EndEdit(true);
            try
            {
                using (var fs = new FileStream(fileName, FileMode.Create, FileAccess.Write))
                    ExcelFile.Write(sheets.List, fs, colHeaders, rowHeaders, filtered, Font);
                return true;
            }
            catch (Exception ex) { Trace.WriteLine("FpSpread.SaveExcel: " + ex); return false; }
        }

        /// <summary>Replaces the sheets with those of an .xls/.xlsx file. False if it cannot be read.</summary>
        public bool OpenExcel(string fileName)
        {
            EndEdit(false);
            try
            {
                int active;
                List<SheetView> loaded;
                using (var fs = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                    loaded = ExcelFile.Read(fs, out active);
                sheets.List.Clear();
                foreach (var s in loaded) sheets.Add(s);
                activeSheetIndex = Math.Max(0, Math.Min(active, sheets.List.Count - 1));
                RequestRepaint();
                return true;
            }
            catch (Exception ex) { Trace.WriteLine("FpSpread.OpenExcel: " + ex); return false; }
        }
    }

    internal static class ExcelFile
    {
        private const int MaxRows = 65536, MaxCols = 256;

        public static void Write(IEnumerable<SheetView> sheetViews, Stream stream, bool colHeaders, bool rowHeaders, bool filtered, Font controlFont)
        {
            var wb = new HSSFWorkbook();
            var styles = new StyleCache(wb, controlFont);
            var used = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            int n = 0;
            foreach (var sv in sheetViews)
            {
                n++;
                var sh = wb.CreateSheet(SheetName(sv.SheetName, n, used));
                WriteSheet(sv, sh, styles, colHeaders, rowHeaders, filtered);
            }
            if (n == 0) wb.CreateSheet("Sheet1");
            wb.Write(stream, true);
        }

        private static string SheetName(string name, int n, HashSet<string> used)
        {
            if (string.IsNullOrWhiteSpace(name)) name = "Sheet" + n;
            foreach (char ch in new[] { '[', ']', ':', '*', '?', '/', '\\' }) name = name.Replace(ch, '_');
            name = name.Trim('\'');
            if (name.Length == 0) name = "Sheet" + n;
            if (name.Length > 31) name = name.Substring(0, 31);
            string b = name; int k = 2;
            while (used.Contains(name)) { string suffix = "(" + k++ + ")"; name = (b.Length + suffix.Length > 31 ? b.Substring(0, 31 - suffix.Length) : b) + suffix; }
            used.Add(name);
            return name;
        }

        private static void WriteSheet(SheetView sv, ISheet sh, StyleCache styles, bool colHeaders, bool rowHeaders, bool filtered)
        {
            // The column header is one row; the row header is one column, with no values of its own.
            int rowOff = colHeaders ? 1 : 0;
            int colOff = rowHeaders ? 1 : 0;
            int rows = sv.RowCount, cols = Math.Min(sv.ColumnCount, MaxCols - colOff);

            // Sheet row -> Excel row (-1: left out).
            var map = new int[rows];
            int next = rowOff;
            for (int r = 0; r < rows; r++)
            {
                if ((filtered && !sv.rows.IsVisible(r)) || next >= MaxRows) { map[r] = -1; continue; }
                map[r] = next++;
            }

            for (int c = 0; c < cols; c++)
            {
                int px = (int)Math.Round(sv.cols.SizeOf(c, SheetView.DefaultColumnWidth));
                sh.SetColumnWidth(c + colOff, Math.Min(255 * 256, Math.Max(0, px * 256 / 7)));
                if (!sv.cols.IsVisible(c)) sh.SetColumnHidden(c + colOff, true);
            }
            if (rowHeaders)
                sh.SetColumnWidth(0, Math.Min(255 * 256, (int)Math.Round(sv.rhCols.SizeOf(0, SheetView.DefaultRowHeaderWidth)) * 256 / 7));

            if (colHeaders)
            {
                var xr = sh.CreateRow(0);
                for (int c = 0; c < cols; c++)
                {
                    var v = sv.GetAreaValue(SheetArea.ColumnHeader, 0, c);
                    if (v != null) SetValue(xr.CreateCell(c + colOff), v, null, styles, default(EffectiveStyle), false);
                }
            }

            for (int r = 0; r < rows; r++)
            {
                int xrIndex = map[r];
                if (xrIndex < 0) continue;
                IRow xr = null;
                float h = sv.rows.SizeOf(r, SheetView.DefaultRowHeight);
                if (Math.Abs(h - SheetView.DefaultRowHeight) > 0.5f) { xr = sh.CreateRow(xrIndex); xr.HeightInPoints = Math.Max(0f, h * 0.75f); }
                if (!sv.rows.IsVisible(r)) { xr = xr ?? sh.CreateRow(xrIndex); xr.ZeroHeight = true; }

                for (int c = 0; c < cols; c++)
                {
                    var v = sv.GetAreaValue(SheetArea.Cells, r, c);
                    var st = sv.GetStyle(SheetArea.Cells, r, c);
                    bool styled = styles.IsStyled(st);
                    if (v == null && !styled) continue;
                    xr = xr ?? sh.CreateRow(xrIndex);
                    var xc = xr.CreateCell(c + colOff);
                    SetValue(xc, v, st.CellType, styles, st, styled);
                }
            }

            foreach (var span in sv.spanModel.List)
            {
                int first = -1, last = -1;
                for (int r = span.Row; r < span.Row + span.RowCount && r < rows; r++)
                    if (map[r] >= 0) { if (first < 0) first = map[r]; last = map[r]; }
                int c0 = span.Column + colOff, c1 = Math.Min(span.Column + span.ColumnCount - 1, cols - 1) + colOff;
                if (first < 0 || span.Column >= cols || (first == last && c0 == c1)) continue;
                sh.AddMergedRegion(new CellRangeAddress(first, last, c0, c1));
            }

            if (sv.FrozenRowCount > 0 || sv.FrozenColumnCount > 0)
                sh.CreateFreezePane(Math.Min(sv.FrozenColumnCount, cols) + colOff, Math.Min(sv.FrozenRowCount, rows) + rowOff);
        }

        /// <summary>Numbers (and text that is exactly a number) go in as numbers, other text as text.</summary>
        private static void SetValue(ICell xc, object v, EditBaseCellType ct, StyleCache styles, EffectiveStyle st, bool styled)
        {
            string numFormat = null;
            double d = 0;
            if (v == null) { }
            else if (v is bool b) xc.SetCellValue(b);
            else if (v is DateTime dt) { xc.SetCellValue(dt); numFormat = dt.TimeOfDay == TimeSpan.Zero ? "m/d/yyyy" : "m/d/yyyy h:mm"; }
            else if (ValueText.IsNumber(v) || (v is string s && ValueText.TryRoundTripNumber(s, out d)))
            {
                xc.SetCellValue(v is string ? d : Convert.ToDouble(v, CultureInfo.InvariantCulture));
                if (ct is NumberCellType nct) numFormat = nct.DecimalPlaces > 0 ? "0." + new string('0', Math.Min(15, nct.DecimalPlaces)) : "0";
            }
            else
            {
                string text = (ct != null ? ct.Format(v) : ValueText.General(v)).Replace("\r\n", "\n");
                if (text.Length > 32767) text = text.Substring(0, 32767);
                xc.SetCellValue(text);
            }
            if (styled || numFormat != null) xc.CellStyle = styles.Get(st, styled, numFormat);
        }

        /// <summary>Excel cell styles made once per distinct look (a workbook holds at most about 4000).</summary>
        private sealed class StyleCache
        {
            private readonly HSSFWorkbook wb;
            private readonly Font defaultFont;
            private readonly Dictionary<string, ICellStyle> styles = new Dictionary<string, ICellStyle>();
            private readonly Dictionary<string, IFont> fonts = new Dictionary<string, IFont>();
            private readonly HSSFPalette palette;

            public StyleCache(HSSFWorkbook wb, Font controlFont)
            {
                this.wb = wb;
                defaultFont = controlFont ?? System.Windows.Forms.Control.DefaultFont;
                palette = wb.GetCustomPalette();
            }

            private static bool IsWhite(Color c) { return c.IsEmpty || c.ToArgb() == Color.White.ToArgb() || c == SystemColors.Window; }
            private static bool IsBlack(Color c) { return c.IsEmpty || c.ToArgb() == Color.Black.ToArgb() || c == SystemColors.WindowText; }

            private bool IsDefaultFont(Font f)
            {
                return f == null || (f.Name == defaultFont.Name && Math.Abs(f.SizeInPoints - defaultFont.SizeInPoints) < 0.1f && f.Style == defaultFont.Style);
            }

            public bool IsStyled(EffectiveStyle st)
            {
                return !IsWhite(st.BackColor) || !IsBlack(st.ForeColor) || !IsDefaultFont(st.Font)
                    || st.HAlign != CellHorizontalAlignment.General || st.VAlign != CellVerticalAlignment.General
                    || (st.CellType != null && st.CellType.WordWrap);
            }

            private short ColorIndex(Color c)
            {
                var hc = palette.FindSimilarColor(c.R, c.G, c.B);
                return hc != null ? hc.Indexed : HSSFColor.Automatic.Index;
            }

            public ICellStyle Get(EffectiveStyle st, bool styled, string numFormat)
            {
                string key = numFormat + "|" + (styled ? string.Join("|", st.BackColor.ToArgb(), st.ForeColor.ToArgb(), st.Font?.Name, st.Font?.SizeInPoints, st.Font?.Style, st.HAlign, st.VAlign, st.CellType?.WordWrap) : "");
                ICellStyle cs;
                if (styles.TryGetValue(key, out cs)) return cs;
                if (styles.Count >= 3900) return wb.GetCellStyleAt(0);
                cs = wb.CreateCellStyle();
                if (numFormat != null) cs.DataFormat = wb.CreateDataFormat().GetFormat(numFormat);
                if (styled)
                {
                    if (!IsWhite(st.BackColor))
                    {
                        cs.FillForegroundColor = ColorIndex(st.BackColor);
                        cs.FillPattern = FillPattern.SolidForeground;
                    }
                    if (!IsDefaultFont(st.Font) || !IsBlack(st.ForeColor)) cs.SetFont(GetFont(st.Font ?? defaultFont, st.ForeColor));
                    switch (st.HAlign)
                    {
                        case CellHorizontalAlignment.Left: cs.Alignment = HorizontalAlignment.Left; break;
                        case CellHorizontalAlignment.Center: cs.Alignment = HorizontalAlignment.Center; break;
                        case CellHorizontalAlignment.Right: cs.Alignment = HorizontalAlignment.Right; break;
                    }
                    if (st.VAlign == CellVerticalAlignment.Center) cs.VerticalAlignment = VerticalAlignment.Center;
                    if (st.CellType != null && st.CellType.WordWrap) cs.WrapText = true;
                }
                styles[key] = cs;
                return cs;
            }

            private IFont GetFont(Font f, Color fore)
            {
                string key = string.Join("|", f.Name, f.SizeInPoints, f.Style, fore.ToArgb());
                IFont xf;
                if (fonts.TryGetValue(key, out xf)) return xf;
                xf = wb.CreateFont();
                xf.FontName = f.Name;
                xf.FontHeightInPoints = Math.Max(1, f.SizeInPoints);
                xf.IsBold = f.Bold;
                xf.IsItalic = f.Italic;
                xf.Underline = f.Underline ? FontUnderlineType.Single : FontUnderlineType.None;
                xf.IsStrikeout = f.Strikeout;
                if (!fore.IsEmpty) xf.Color = ColorIndex(fore);
                fonts[key] = xf;
                return xf;
            }
        }

        public static List<SheetView> Read(Stream stream, out int activeSheet)
        {
            IWorkbook wb = WorkbookFactory.Create(stream);
            var result = new List<SheetView>();
            activeSheet = wb.ActiveSheetIndex;
            for (int i = 0; i < wb.NumberOfSheets; i++)
            {
                var sh = wb.GetSheetAt(i);
                var sv = new SheetView { SheetName = wb.GetSheetName(i) };
                sv.BeginInit();
                int rows = sh.PhysicalNumberOfRows == 0 ? 0 : sh.LastRowNum + 1, cols = 0;
                for (int r = 0; r < rows; r++) { var xr = sh.GetRow(r); if (xr != null) cols = Math.Max(cols, (int)xr.LastCellNum); }
                sv.RowCount = rows;
                sv.ColumnCount = cols;
                for (int c = 0; c < cols; c++)
                {
                    sv.cols.GetOrAdd(c).Size = (float)Math.Round(sh.GetColumnWidth(c) * 7.0 / 256.0);
                    if (sh.IsColumnHidden(c)) sv.cols.GetOrAdd(c).Visible = false;
                }
                for (int r = 0; r < rows; r++)
                {
                    var xr = sh.GetRow(r);
                    if (xr == null) continue;
                    if (xr.ZeroHeight) sv.rows.GetOrAdd(r).Visible = false;
                    foreach (var xc in xr.Cells)
                    {
                        // A formula cell gives only its cached result, so formulas are lost on
                        // reading, unlike FarPoint Spread's OpenExcel, which imports the formulas
                        // themselves.
                        object v = CellValue(xc, xc.CellType);
                        if (v != null) sv.SetAreaValue(SheetArea.Cells, r, xc.ColumnIndex, v);
                    }
                }
                for (int m = 0; m < sh.NumMergedRegions; m++)
                {
                    var reg = sh.GetMergedRegion(m);
                    sv.AddSpanCell(reg.FirstRow, reg.FirstColumn, reg.LastRow - reg.FirstRow + 1, reg.LastColumn - reg.FirstColumn + 1);
                }
                // Only values, column widths, hidden rows and columns, and merges are read. Cell
                // formatting and row heights are not read, whereas FarPoint Spread's OpenExcel
                // also imports formatting.
                sv.EndInit();
                result.Add(sv);
            }
            return result;
        }

        private static object CellValue(ICell xc, NPOI.SS.UserModel.CellType type)
        {
            switch (type)
            {
                case NPOI.SS.UserModel.CellType.Numeric:
                    if (DateUtil.IsCellDateFormatted(xc)) return xc.DateCellValue;
                    return xc.NumericCellValue;
                case NPOI.SS.UserModel.CellType.String:
                    var s = xc.StringCellValue;
                    return string.IsNullOrEmpty(s) ? null : s;
                case NPOI.SS.UserModel.CellType.Boolean: return xc.BooleanCellValue;
                case NPOI.SS.UserModel.CellType.Formula: return CellValue(xc, xc.CachedFormulaResultType);
                default: return null;
            }
        }
    }
}
