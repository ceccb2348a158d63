// Span (merged cell) model.
using System;
using System.Collections.Generic;

namespace FarPoint.Win.Spread.Model
{
    /// <summary>A block of cells: top-left Row/Column and its size.</summary>
    internal sealed class CellRange
    {
        public CellRange(int row, int column, int rowCount, int columnCount)
        {
            Row = row; Column = column; RowCount = rowCount; ColumnCount = columnCount;
        }
        public int Row { get; }
        public int Column { get; }
        public int RowCount { get; }
        public int ColumnCount { get; }

        public bool Intersects(int r, int c, int rc, int cc)
        {
            return r < Row + RowCount && Row < r + rc && c < Column + ColumnCount && Column < c + cc;
        }
    }

    /// <summary>
    /// Spans of a sheet. Adding a span takes out every span it overlaps; a 1x1 span is the
    /// same as no span.
    /// </summary>
    public class DefaultSheetSpanModel
    {
        internal readonly List<CellRange> List = new List<CellRange>();
        internal Action Changed;

        private void OnChanged() { Changed?.Invoke(); }

        internal void Add(int row, int column, int rowCount, int columnCount)
        {
            if (row < 0 || column < 0 || rowCount < 1 || columnCount < 1) return;
            List.RemoveAll(s => s.Intersects(row, column, rowCount, columnCount));
            if (rowCount > 1 || columnCount > 1) List.Add(new CellRange(row, column, rowCount, columnCount));
            OnChanged();
        }

        /// <summary>Removes every span that overlaps the block.</summary>
        public void Clear(int row, int column, int rowCount, int columnCount)
        {
            if (List.RemoveAll(s => s.Intersects(row, column, rowCount, columnCount)) > 0) OnChanged();
        }

        /// <summary>The span that covers (row, column), or null.</summary>
        internal CellRange Find(int row, int column)
        {
            foreach (var s in List) if (s.Intersects(row, column, 1, 1)) return s;
            return null;
        }

        /// <summary>Rows inserted before row at: spans below move down, spans across it grow.</summary>
        internal void InsertRows(int at, int count)
        {
            for (int i = 0; i < List.Count; i++)
            {
                var s = List[i];
                if (s.Row >= at) List[i] = new CellRange(s.Row + count, s.Column, s.RowCount, s.ColumnCount);
                else if (s.Row + s.RowCount > at) List[i] = new CellRange(s.Row, s.Column, s.RowCount + count, s.ColumnCount);
            }
            OnChanged();
        }

        /// <summary>Rows at..at+count-1 deleted: spans lose those rows; a span left 1x1 goes.</summary>
        internal void RemoveRows(int at, int count)
        {
            Rebuild(s =>
            {
                int start = s.Row < at ? s.Row : Math.Max(at, s.Row - count);
                int end = s.Row + s.RowCount <= at ? s.Row + s.RowCount : Math.Max(at, s.Row + s.RowCount - count);
                return new CellRange(start, s.Column, end - start, s.ColumnCount);
            });
        }

        /// <summary>The sheet shrank to rowCount x columnCount: spans are cut to fit.</summary>
        internal void Truncate(int rowCount, int columnCount)
        {
            Rebuild(s => s.Row >= rowCount || s.Column >= columnCount ? null
                : new CellRange(s.Row, s.Column, Math.Min(s.RowCount, rowCount - s.Row), Math.Min(s.ColumnCount, columnCount - s.Column)));
        }

        internal void Clear() { List.Clear(); OnChanged(); }

        private void Rebuild(Func<CellRange, CellRange> change)
        {
            var n = new List<CellRange>();
            foreach (var s in List)
            {
                var r = change(s);
                if (r != null && r.RowCount >= 1 && (r.RowCount > 1 || r.ColumnCount > 1)) n.Add(r);
            }
            List.Clear(); List.AddRange(n);
            OnChanged();
        }
    }

    /// <summary>The models of a sheet that the program reaches: Span.</summary>
    public class SheetViewModels
    {
        private readonly SheetView sheet;
        internal SheetViewModels(SheetView sheet) { this.sheet = sheet; }

        public DefaultSheetSpanModel Span { get { return sheet.spanModel; } }
    }
}
