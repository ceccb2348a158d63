// Sparse storage behind a SheetView: cells in a dictionary keyed by (row, column), and
// per-row / per-column settings in dictionaries keyed by index.
using System;
using System.Collections.Generic;
using System.Drawing;
using FarPoint.Win.Spread.CellType;

namespace FarPoint.Win.Spread
{
    /// <summary>Which part of the sheet a Cell/Row/Column handle points into.</summary>
    internal enum SheetArea { Cells, ColumnHeader, RowHeader }

    /// <summary>Everything set on one cell. Unset members are null / Color.Empty.</summary>
    [Serializable]
    internal sealed class CellData
    {
        public object Value;
        public Color BackColor, ForeColor;
        public Font Font;
        public CellHorizontalAlignment? HAlign;
        public CellVerticalAlignment? VAlign;
        public ICellType CellType;
        public Border Border;
        public bool? Locked;
        public object ParseFormatInfo;
        public string ParseFormatString;
        public FarPoint.Win.VisualStyles? VisualStyles;
        public string Note;
        public object Tag;
        public string Formula;
        public bool? CanFocus;

        public CellData Clone() { return (CellData)MemberwiseClone(); }
    }

    /// <summary>Cells of one area, stored sparsely.</summary>
    [Serializable]
    internal sealed class CellStore
    {
        private Dictionary<long, CellData> map = new Dictionary<long, CellData>();

        private static long Key(int r, int c) { return ((long)r << 32) | (uint)c; }
        private static int RowOf(long k) { return (int)(k >> 32); }
        private static int ColOf(long k) { return (int)(uint)(k & 0xffffffffL); }

        public int Count { get { return map.Count; } }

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

        public void Clear() { map.Clear(); }

        public IEnumerable<KeyValuePair<Point, CellData>> All()
        {
            foreach (var kv in map) yield return new KeyValuePair<Point, CellData>(new Point(ColOf(kv.Key), RowOf(kv.Key)), kv.Value);
        }

        /// <summary>Rebuilds the map with each row (or column) index passed through move; -1 drops the cell.</summary>
        private void Remap(Func<int, int> moveRow, Func<int, int> moveCol)
        {
            var n = new Dictionary<long, CellData>(map.Count);
            foreach (var kv in map)
            {
                int r = RowOf(kv.Key), c = ColOf(kv.Key);
                if (moveRow != null) r = moveRow(r);
                if (moveCol != null) c = moveCol(c);
                if (r < 0 || c < 0) continue;
                n[Key(r, c)] = kv.Value;
            }
            map = n;
        }

        public void InsertRows(int at, int count) { Remap(r => r >= at ? r + count : r, null); }
        public void RemoveRows(int at, int count) { Remap(r => r < at ? r : (r < at + count ? -1 : r - count), null); }
        public void InsertColumns(int at, int count) { Remap(null, c => c >= at ? c + count : c); }
        public void RemoveColumns(int at, int count) { Remap(null, c => c < at ? c : (c < at + count ? -1 : c - count)); }
        public void TruncateRows(int rowCount) { if (map.Count > 0) Remap(r => r < rowCount ? r : -1, null); }
        public void TruncateColumns(int colCount) { if (map.Count > 0) Remap(null, c => c < colCount ? c : -1); }
    }

    /// <summary>Settings of one row or column (size, visibility, label, style).</summary>
    [Serializable]
    internal sealed class AxisInfo
    {
        public float? Size;
        public bool? Visible;
        public Color BackColor, ForeColor;
        public Font Font;
        public CellHorizontalAlignment? HAlign;
        public CellVerticalAlignment? VAlign;
        public ICellType CellType;
        public Border Border;
        public bool? Locked;
        public bool? Resizable;
        public bool AllowAutoSort;
        public FarPoint.Win.Spread.Model.SortIndicator SortIndicator;
        public object Tag;
        public string DataField;

        public AxisInfo Clone() { return (AxisInfo)MemberwiseClone(); }
    }

    /// <summary>Per-index AxisInfo, plus the Default entry used where an index sets nothing.</summary>
    [Serializable]
    internal sealed class AxisStore
    {
        private Dictionary<int, AxisInfo> map = new Dictionary<int, AxisInfo>();
        public AxisInfo Default = new AxisInfo();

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

        public void Clear() { map.Clear(); Default = new AxisInfo(); }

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
            var n = new Dictionary<int, AxisInfo>(map.Count);
            foreach (var kv in map) { int i = move(kv.Key); if (i >= 0) n[i] = kv.Value; }
            map = n;
        }

        public void Insert(int at, int count) { if (map.Count > 0) Remap(i => i >= at ? i + count : i); }
        public void Remove(int at, int count) { if (map.Count > 0) Remap(i => i < at ? i : (i < at + count ? -1 : i - count)); }
        public void Truncate(int count) { if (map.Count > 0) Remap(i => i < count ? i : -1); }
    }

    /// <summary>The style a cell ends up with after cell, row, column and defaults are combined.</summary>
    internal struct EffectiveStyle
    {
        public Color BackColor, ForeColor;
        public Font Font;
        public CellHorizontalAlignment HAlign;
        public CellVerticalAlignment VAlign;
        public ICellType CellType;
        public Border Border;
    }
}
