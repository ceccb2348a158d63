// SheetView.SaveTextFile: delimited text (the UTDF .csv export uses it).
using System;
using System.Diagnostics;
using System.IO;
using System.Text;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    public partial class SheetView
    {
        /// <summary>
        /// Writes the sheet as text: each row ends with rowDelimiter, cells are joined by
        /// columnDelimiter, and a cell is wrapped in cellDelimiter when it holds a delimiter (or
        /// always with ForceCellDelimiter). False if the file cannot be written.
        /// </summary>
        public bool SaveTextFile(string fileName, TextFileFlags textFileFlags, IncludeHeaders includeHeaders, string rowDelimiter, string columnDelimiter, string cellDelimiter)
        {
            try
            {
                using (var fs = new FileStream(fileName, FileMode.Create, FileAccess.Write))
                    return SaveTextFile(fs, textFileFlags, includeHeaders, rowDelimiter, columnDelimiter, cellDelimiter);
            }
            catch (Exception ex) { Trace.WriteLine("SheetView.SaveTextFile: " + ex); return false; }
        }

        public bool SaveTextFile(Stream stream, TextFileFlags textFileFlags, IncludeHeaders includeHeaders, string rowDelimiter, string columnDelimiter, string cellDelimiter)
        {
            try
            {
                var w = new StreamWriter(stream, new UTF8Encoding(false));
                w.Write(ToText(textFileFlags, includeHeaders, rowDelimiter, columnDelimiter, cellDelimiter));
                w.Flush();
                return true;
            }
            catch (Exception ex) { Trace.WriteLine("SheetView.SaveTextFile: " + ex); return false; }
        }

        /// <summary>Tab-separated cells, one line per row.</summary>
        public bool SaveTextFile(string fileName)
        {
            return SaveTextFile(fileName, TextFileFlags.None, IncludeHeaders.None, Environment.NewLine, "\t", "");
        }

        internal string ToText(TextFileFlags flags, IncludeHeaders headers, string rowDelimiter, string columnDelimiter, string cellDelimiter)
        {
            rowDelimiter = rowDelimiter ?? ""; columnDelimiter = columnDelimiter ?? ""; cellDelimiter = cellDelimiter ?? "";
            bool colHeaders = ((int)headers & (int)IncludeHeaders.ColumnHeadersCustomOnly) != 0;
            bool rowHeaders = ((int)headers & (int)IncludeHeaders.RowHeadersCustomOnly) != 0;
            bool unformatted = (flags & TextFileFlags.Unformatted) != 0;
            bool force = (flags & TextFileFlags.ForceCellDelimiter) != 0;
            bool filter = (flags & TextFileFlags.FilterRows) != 0;
            var sb = new StringBuilder();

            Func<string, string> quote = t =>
            {
                if (cellDelimiter.Length == 0) return t;
                bool need = force || (columnDelimiter.Length > 0 && t.Contains(columnDelimiter)) || (rowDelimiter.Length > 0 && t.Contains(rowDelimiter)) || t.Contains(cellDelimiter);
                return need ? cellDelimiter + t.Replace(cellDelimiter, cellDelimiter + cellDelimiter) + cellDelimiter : t;
            };
            Func<SheetArea, int, int, string> text = (area, r, c) =>
            {
                if (unformatted) { var v = GetAreaValue(area, r, c); return v == null ? "" : ValueText.General(v); }
                return GetAreaText(area, r, c);
            };

            if (colHeaders)
            {
                for (int hr = 0; hr < chRowCount; hr++)
                {
                    for (int c = 0; c < rhColCount && rowHeaders; c++) sb.Append(columnDelimiter);
                    for (int c = 0; c < columnCount; c++)
                    {
                        if (c > 0) sb.Append(columnDelimiter);
                        sb.Append(quote(text(SheetArea.ColumnHeader, hr, c)));
                    }
                    sb.Append(rowDelimiter);
                }
            }
            for (int r = 0; r < rowCount; r++)
            {
                if (filter && !rows.IsVisible(r)) continue;
                if (rowHeaders)
                    for (int c = 0; c < rhColCount; c++) { sb.Append(quote(text(SheetArea.RowHeader, r, c))); sb.Append(columnDelimiter); }
                for (int c = 0; c < columnCount; c++)
                {
                    if (c > 0) sb.Append(columnDelimiter);
                    sb.Append(quote(text(SheetArea.Cells, r, c)));
                }
                sb.Append(rowDelimiter);
            }
            return sb.ToString();
        }
    }
}
