// Event argument types and the sheet collection of FpSpread.
using System;
using System.Collections;
using System.Collections.Generic;

namespace FarPoint.Win.Spread
{
    public class ChangeEventArgs : EventArgs
    {
        public ChangeEventArgs(int row) { Row = row; }
        public int Row { get; }
    }

    public delegate void ChangeEventHandler(object sender, ChangeEventArgs e);

    /// <summary>The sheets of an FpSpread.</summary>
    public class SheetViewCollection : IEnumerable<SheetView>
    {
        private readonly FpSpread owner;
        private readonly List<SheetView> list = new List<SheetView>();

        internal SheetViewCollection(FpSpread owner) { this.owner = owner; }

        public int Count { get { return list.Count; } }

        public SheetView this[int index]
        {
            get { return list[index]; }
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

        public void Clear() { var old = list.ToArray(); list.Clear(); foreach (var s in old) Detach(s); }
        public IEnumerator<SheetView> GetEnumerator() { return list.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return list.GetEnumerator(); }
    }
}
