// Sparse storage behind a SheetView: cells in a dictionary keyed by (row, column), and
// per-row / per-column settings in dictionaries keyed by index.
using System;
using System.Collections.Generic;
using System.Drawing;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    /// <summary>Which part of the sheet a Cell/Row/Column handle points into.</summary>
    internal enum SheetArea { Cells, ColumnHeader, RowHeader }

    /// <summary>Everything set on one cell. Unset members are null / Color.Empty.</summary>
    internal sealed class CellData
    {
        public object Value;
        public Color BackColor, ForeColor;
        public Font Font;
        public CellHorizontalAlignment? HAlign;
        public CellVerticalAlignment? VAlign;
        public EditBaseCellType CellType;
        public LineBorder Border;
        public object ParseFormatInfo;
        public string ParseFormatString;
        public FarPoint.Win.VisualStyles? VisualStyles;
    }

    /// <summary>Cells of one area, stored sparsely.</summary>
    internal sealed class CellStore
    {
        private Dictionary<long, CellData> map = new Dictionary<long, CellData>();

        private static long Key(int r, int c) { return ((long)r << 32) | (uint)c; }
        private static int RowOf(long k) { return (int)(k >> 32); }
        private static int ColOf(long k) { return (int)(uint)(k & 0xffffffffL); }

        public CellData Get(int r, int c)
        {
            CellData d;
            return map.TryGetValue(Key(r, c), out d) ? d : null;
        }

        public CellData GetOrAdd(int r, int c)
        {
            long k = Key(r, c);
            CellData d;
            if (!map.TryGetValue(k, out d)) { d = new CellData(); map[k] = d; }
            return d;
        }

        public IEnumerable<KeyValuePair<Point, CellData>> All()
        {
            foreach (var kv in map) yield return new KeyValuePair<Point, CellData>(new Point(ColOf(kv.Key), RowOf(kv.Key)), kv.Value);
        }

        /// <summary>Rebuilds the map with each row (or column) index passed through move; -1 drops the cell.</summary>
        private void Remap(Func<int, int> moveRow, Func<int, int> moveCol)
        {
            if (map.Count == 0) return;
            var n = new Dictionary<long, CellData>(map.Count);
            foreach (var kv in map)
            {
                int r = moveRow(RowOf(kv.Key)), c = moveCol(ColOf(kv.Key));
                if (r >= 0 && c >= 0) n[Key(r, c)] = kv.Value;
            }
            map = n;
        }

        private static int Same(int i) { return i; }

        public void InsertRows(int at, int count) { Remap(r => r >= at ? r + count : r, Same); }
        public void RemoveRows(int at, int count) { Remap(r => r < at ? r : (r < at + count ? -1 : r - count), Same); }
        public void TruncateRows(int rowCount) { Remap(r => r < rowCount ? r : -1, Same); }
        public void TruncateColumns(int colCount) { Remap(Same, c => c < colCount ? c : -1); }
    }

    /// <summary>Settings of one row or column (size, visibility, style, designer settings).</summary>
    internal sealed class AxisInfo
    {
        public float? Size;
        public bool? Visible;
        public Color BackColor, ForeColor;
        public Font Font;
        public CellHorizontalAlignment? HAlign;
        public CellVerticalAlignment? VAlign;
        public EditBaseCellType CellType;
        public bool? Resizable;
        public bool AllowAutoSort;
        public SortIndicator SortIndicator;
    }

    /// <summary>Per-index AxisInfo, plus the Default entry used where an index sets nothing.</summary>
    internal sealed class AxisStore
    {
        private Dictionary<int, AxisInfo> map = new Dictionary<int, AxisInfo>();
        public readonly AxisInfo Default = new AxisInfo();

        public AxisInfo Get(int i)
        {
            if (i < 0) return Default;
            AxisInfo a;
            return map.TryGetValue(i, out a) ? a : null;
        }

        public AxisInfo GetOrAdd(int i)
        {
            if (i < 0) return Default;
            AxisInfo a;
            if (!map.TryGetValue(i, out a)) { a = new AxisInfo(); map[i] = a; }
            return a;
        }

        public IEnumerable<KeyValuePair<int, AxisInfo>> All() { return map; }

        public float SizeOf(int i, float fallback)
        {
            var a = Get(i);
            if (a != null && a.Size.HasValue) return a.Size.Value;
            return Default.Size ?? fallback;
        }

        public bool IsVisible(int i)
        {
            var a = Get(i);
            if (a != null && a.Visible.HasValue) return a.Visible.Value;
            return Default.Visible ?? true;
        }

        private void Remap(Func<int, int> move)
        {
            if (map.Count == 0) return;
            var n = new Dictionary<int, AxisInfo>(map.Count);
            foreach (var kv in map) { int i = move(kv.Key); if (i >= 0) n[i] = kv.Value; }
            map = n;
        }

        public void Insert(int at, int count) { Remap(i => i >= at ? i + count : i); }
        public void Remove(int at, int count) { Remap(i => i < at ? i : (i < at + count ? -1 : i - count)); }
        public void Truncate(int count) { Remap(i => i < count ? i : -1); }
    }

    /// <summary>The style a cell ends up with after cell, row, column and defaults are combined.</summary>
    internal struct EffectiveStyle
    {
        public Color BackColor, ForeColor;
        public Font Font;
        public CellHorizontalAlignment HAlign;
        public CellVerticalAlignment VAlign;
        public EditBaseCellType CellType;
        public LineBorder Border;
    }
}
