// Event argument types and the sheet collection of FpSpread.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;

namespace FarPoint.Win.Spread
{
    /// <summary>The view (control plus sheet) an event happened in.</summary>
    public class SpreadView
    {
        internal SpreadView(FpSpread owner, SheetView sheet) { Owner = owner; Sheet = sheet; }
        public FpSpread Owner { get; }
        public SheetView Sheet { get; }
        public SheetView GetSheetView() { return Sheet; }
    }

    public class CellClickEventArgs : EventArgs
    {
        public CellClickEventArgs(SpreadView view, int row, int column, int x, int y, MouseButtons button, bool columnHeader, bool rowHeader)
        {
            View = view; Row = row; Column = column; X = x; Y = y; Button = button; ColumnHeader = columnHeader; RowHeader = rowHeader;
        }
        public SpreadView View { get; }
        public int Row { get; }
        public int Column { get; }
        public int X { get; }
        public int Y { get; }
        public MouseButtons Button { get; }
        public bool ColumnHeader { get; }
        public bool RowHeader { get; }
        public bool Cancel { get; set; }
    }

    public delegate void CellClickEventHandler(object sender, CellClickEventArgs e);

    public class EditorNotifyEventArgs : EventArgs
    {
        public EditorNotifyEventArgs(SpreadView view, Control editingControl, int row, int column)
        {
            View = view; EditingControl = editingControl; Row = row; Column = column;
        }
        public SpreadView View { get; }
        public Control EditingControl { get; }
        public int Row { get; }
        public int Column { get; }
    }

    public delegate void EditorNotifyEventHandler(object sender, EditorNotifyEventArgs e);

    public class ChangeEventArgs : EventArgs
    {
        public ChangeEventArgs(SpreadView view, int row, int column) { View = view; Row = row; Column = column; }
        public SpreadView View { get; }
        public int Row { get; }
        public int Column { get; }
    }

    public delegate void ChangeEventHandler(object sender, ChangeEventArgs e);

    public class LeaveCellEventArgs : EventArgs
    {
        public LeaveCellEventArgs(SpreadView view, int row, int column, int newRow, int newColumn)
        {
            View = view; Row = row; Column = column; NewRow = newRow; NewColumn = newColumn;
        }
        public SpreadView View { get; }
        public int Row { get; }
        public int Column { get; }
        public int NewRow { get; }
        public int NewColumn { get; }
        public bool Cancel { get; set; }
    }

    public delegate void LeaveCellEventHandler(object sender, LeaveCellEventArgs e);

    public class TopChangeEventArgs : EventArgs
    {
        public TopChangeEventArgs(int rowViewportIndex, int oldTop, int newTop) { RowViewportIndex = rowViewportIndex; OldTop = oldTop; NewTop = newTop; }
        public int RowViewportIndex { get; }
        public int OldTop { get; }
        public int NewTop { get; }
    }

    public delegate void TopChangeEventHandler(object sender, TopChangeEventArgs e);

    /// <summary>The sheets of an FpSpread.</summary>
    public class SheetViewCollection : IList<SheetView>, IList
    {
        private readonly FpSpread owner;
        private readonly List<SheetView> list = new List<SheetView>();

        internal SheetViewCollection(FpSpread owner) { this.owner = owner; }

        public int Count { get { return list.Count; } set { while (list.Count > value) RemoveAt(list.Count - 1); while (list.Count < value) Add(new SheetView("Sheet" + (list.Count + 1))); } }

        public SheetView this[int index]
        {
            get { return list[index]; }
            set { Detach(list[index]); list[index] = value; Attach(value); }
        }

        /// <summary>The sheet with that SheetName, or Nothing.</summary>
        public SheetView this[string name]
        {
            get { return list.Find(s => string.Equals(s.SheetName, name, StringComparison.OrdinalIgnoreCase)); }
        }

        private void Attach(SheetView s)
        {
            if (s == null) throw new ArgumentNullException(nameof(s));
            s.owner = owner;
            owner.SheetsChanged();
        }

        private void Detach(SheetView s)
        {
            if (s != null && s.owner == owner) s.owner = null;
            owner.SheetsChanged();
        }

        public void Add(SheetView sheet) { list.Add(sheet); Attach(sheet); }

        public void AddRange(SheetView[] sheets)
        {
            if (sheets == null) return;
            foreach (var s in sheets) Add(s);
        }

        public void Insert(int index, SheetView sheet) { list.Insert(index, sheet); Attach(sheet); }
        public bool Remove(SheetView sheet) { bool r = list.Remove(sheet); if (r) Detach(sheet); return r; }
        public void RemoveAt(int index) { var s = list[index]; list.RemoveAt(index); Detach(s); }
        public void Clear() { var old = list.ToArray(); list.Clear(); foreach (var s in old) Detach(s); }
        public int IndexOf(SheetView sheet) { return list.IndexOf(sheet); }
        public bool Contains(SheetView sheet) { return list.Contains(sheet); }
        public void CopyTo(SheetView[] array, int arrayIndex) { list.CopyTo(array, arrayIndex); }
        public bool IsReadOnly { get { return false; } }
        public IEnumerator<SheetView> GetEnumerator() { return list.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return list.GetEnumerator(); }

        object IList.this[int index] { get { return list[index]; } set { this[index] = (SheetView)value; } }
        int IList.Add(object value) { Add((SheetView)value); return list.Count - 1; }
        bool IList.Contains(object value) { return list.Contains(value as SheetView); }
        int IList.IndexOf(object value) { return list.IndexOf(value as SheetView); }
        void IList.Insert(int index, object value) { Insert(index, (SheetView)value); }
        void IList.Remove(object value) { Remove(value as SheetView); }
        bool IList.IsFixedSize { get { return false; } }
        bool ICollection.IsSynchronized { get { return false; } }
        object ICollection.SyncRoot { get { return this; } }
        void ICollection.CopyTo(Array array, int index) { ((ICollection)list).CopyTo(array, index); }
    }
}
