// Span (merged cell) model.
using System;
using System.Collections;
using System.Collections.Generic;

namespace FarPoint.Win.Spread.Model
{
    /// <summary>A block of cells: top-left Row/Column and its size.</summary>
    [Serializable]
    public class CellRange
    {
        public CellRange(int row, int column, int rowCount, int columnCount)
        {
            Row = row; Column = column; RowCount = rowCount; ColumnCount = columnCount;
        }
        public int Row { get; }
        public int Column { get; }
        public int RowCount { get; }
        public int ColumnCount { get; }

        internal bool Contains(int r, int c) { return r >= Row && r < Row + RowCount && c >= Column && c < Column + ColumnCount; }

        internal bool Intersects(int r, int c, int rc, int cc)
        {
            return r < Row + RowCount && Row < r + rc && c < Column + ColumnCount && Column < c + cc;
        }

        public override string ToString() { return $"CellRange({Row},{Column},{RowCount},{ColumnCount})"; }
    }

    public interface ISheetSpanModel : IEnumerable
    {
        void Add(int row, int column, int rowCount, int columnCount);
        void Remove(int row, int column);
        void Clear();
        CellRange Find(int row, int column);
        bool IsEmpty { get; }
    }

    /// <summary>
    /// Spans of a sheet. Adding a span takes out every span it overlaps; a 1x1 span is the
    /// same as no span.
    /// </summary>
    [Serializable]
    public class DefaultSheetSpanModel : ISheetSpanModel
    {
        private readonly List<CellRange> spans = new List<CellRange>();
        [NonSerialized] private Dictionary<long, CellRange> cover;
        [NonSerialized] internal Action Changed;

        public DefaultSheetSpanModel() { }

        private static long Key(int r, int c) { return ((long)r << 32) | (uint)c; }

        private void OnChanged() { cover = null; Changed?.Invoke(); }

        public bool IsEmpty { get { return spans.Count == 0; } }
        public int Count { get { return spans.Count; } }

        public void Add(int row, int column, int rowCount, int columnCount)
        {
            if (row < 0 || column < 0 || rowCount < 1 || columnCount < 1) return;
            spans.RemoveAll(s => s.Intersects(row, column, rowCount, columnCount));
            if (rowCount > 1 || columnCount > 1) spans.Add(new CellRange(row, column, rowCount, columnCount));
            OnChanged();
        }

        /// <summary>Removes the span whose top-left cell is (row, column).</summary>
        public void Remove(int row, int column)
        {
            if (spans.RemoveAll(s => s.Row == row && s.Column == column) > 0) OnChanged();
        }

        public void Clear() { spans.Clear(); OnChanged(); }

        /// <summary>Removes every span that overlaps the block.</summary>
        public void Clear(int row, int column, int rowCount, int columnCount)
        {
            if (spans.RemoveAll(s => s.Intersects(row, column, rowCount, columnCount)) > 0) OnChanged();
        }

        /// <summary>The span that covers (row, column), or Nothing.</summary>
        public CellRange Find(int row, int column)
        {
            if (spans.Count == 0) return null;
            if (cover == null)
            {
                var d = new Dictionary<long, CellRange>();
                foreach (var s in spans)
                    for (int r = s.Row; r < s.Row + s.RowCount; r++)
                        for (int c = s.Column; c < s.Column + s.ColumnCount; c++)
                            d[Key(r, c)] = s;
                cover = d;
            }
            CellRange x;
            return cover.TryGetValue(Key(row, column), out x) ? x : null;
        }

        public IEnumerator GetEnumerator() { return spans.ToArray().GetEnumerator(); }

        internal List<CellRange> List { get { return spans; } }

        internal void InsertRows(int at, int count)
        {
            for (int i = 0; i < spans.Count; i++)
            {
                var s = spans[i];
                if (s.Row >= at) spans[i] = new CellRange(s.Row + count, s.Column, s.RowCount, s.ColumnCount);
                else if (s.Row + s.RowCount > at) spans[i] = new CellRange(s.Row, s.Column, s.RowCount + count, s.ColumnCount);
            }
            OnChanged();
        }

        internal void RemoveRows(int at, int count) { Cut(at, count, true); }
        internal void InsertColumns(int at, int count)
        {
            for (int i = 0; i < spans.Count; i++)
            {
                var s = spans[i];
                if (s.Column >= at) spans[i] = new CellRange(s.Row, s.Column + count, s.RowCount, s.ColumnCount);
                else if (s.Column + s.ColumnCount > at) spans[i] = new CellRange(s.Row, s.Column, s.RowCount, s.ColumnCount + count);
            }
            OnChanged();
        }
        internal void RemoveColumns(int at, int count) { Cut(at, count, false); }

        private void Cut(int at, int count, bool rows)
        {
            var n = new List<CellRange>();
            foreach (var s in spans)
            {
                int start = rows ? s.Row : s.Column, len = rows ? s.RowCount : s.ColumnCount;
                int end = start + len; // exclusive
                int ns, ne;
                ns = start < at ? start : Math.Max(at, start - count);
                ne = end <= at ? end : Math.Max(at, end - count);
                if (start >= at && start < at + count) ns = at;
                int nl = ne - ns;
                if (nl < 1) continue;
                var r = rows ? new CellRange(ns, s.Column, nl, s.ColumnCount) : new CellRange(s.Row, ns, s.RowCount, nl);
                if (r.RowCount > 1 || r.ColumnCount > 1) n.Add(r);
            }
            spans.Clear(); spans.AddRange(n);
            OnChanged();
        }

        internal void Truncate(int rowCount, int columnCount)
        {
            int before = spans.Count;
            var n = new List<CellRange>();
            foreach (var s in spans)
            {
                if (s.Row >= rowCount || s.Column >= columnCount) continue;
                var r = new CellRange(s.Row, s.Column, Math.Min(s.RowCount, rowCount - s.Row), Math.Min(s.ColumnCount, columnCount - s.Column));
                if (r.RowCount > 1 || r.ColumnCount > 1) n.Add(r);
            }
            spans.Clear(); spans.AddRange(n);
            OnChanged();
        }
    }

    /// <summary>The models of a sheet that the program reaches: Span.</summary>
    public class SheetViewModels
    {
        private readonly SheetView sheet;
        internal SheetViewModels(SheetView sheet) { this.sheet = sheet; }

        public ISheetSpanModel Span
        {
            get { return sheet.spanModel; }
            set { sheet.SetSpanModel(value as DefaultSheetSpanModel ?? new DefaultSheetSpanModel()); }
        }
    }
}
