// SheetView.SaveTextFile: delimited text (the UTDF .csv export uses it).
using System;
using System.Diagnostics;
using System.IO;
using System.Text;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    public partial class SheetView
    {
        /// <summary>
        /// Writes the sheet's shown text: each row ends with rowDelimiter, cells are joined by
        /// columnDelimiter, and a cell is wrapped in cellDelimiter when it holds a delimiter.
        /// Headers as asked (the row header adds an empty first cell). False if the file cannot be written.
        /// </summary>
        public bool SaveTextFile(string fileName, TextFileFlags textFileFlags, IncludeHeaders includeHeaders, string rowDelimiter, string columnDelimiter, string cellDelimiter)
        {
            try
            {
                File.WriteAllText(fileName, ToText(includeHeaders, rowDelimiter ?? "", columnDelimiter ?? "", cellDelimiter ?? ""), new UTF8Encoding(false));
                return true;
            }
            catch (Exception ex) { Trace.WriteLine("SheetView.SaveTextFile: " + ex); return false; }
        }

        private string ToText(IncludeHeaders headers, string rowDelimiter, string columnDelimiter, string cellDelimiter)
        {
            bool colHeaders = headers == IncludeHeaders.BothCustomOnly;
            bool rowHeaders = headers == IncludeHeaders.RowHeadersCustomOnly || headers == IncludeHeaders.BothCustomOnly;
            var sb = new StringBuilder();

            Func<string, string> quote = t =>
            {
                if (cellDelimiter.Length == 0) return t;
                bool need = (columnDelimiter.Length > 0 && t.Contains(columnDelimiter)) || (rowDelimiter.Length > 0 && t.Contains(rowDelimiter)) || t.Contains(cellDelimiter);
                return need ? cellDelimiter + t.Replace(cellDelimiter, cellDelimiter + cellDelimiter) + cellDelimiter : t;
            };
            Action<SheetArea, int> line = (area, r) =>
            {
                if (rowHeaders) sb.Append(columnDelimiter);
                for (int c = 0; c < columnCount; c++)
                {
                    if (c > 0) sb.Append(columnDelimiter);
                    sb.Append(quote(GetAreaText(area, r, c)));
                }
                sb.Append(rowDelimiter);
            };

            if (colHeaders) line(SheetArea.ColumnHeader, 0);
            for (int r = 0; r < rowCount; r++) line(SheetArea.Cells, r);
            return sb.ToString();
        }
    }
}
