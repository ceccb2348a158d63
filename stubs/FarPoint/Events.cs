// Event argument types and the sheet collection of FpSpread.
using System;
using System.Collections.Generic;

namespace FarPoint.Win.Spread
{
    public class ChangeEventArgs : EventArgs
    {
        /// <summary>
        /// Carries only the row in this stub, while FarPoint Spread's ChangeEventArgs also gives
        /// Column and View.
        /// </summary>
        internal ChangeEventArgs(int row) { Row = row; }
        public int Row { get; }
    }

    /// <summary>The sheets of an FpSpread.</summary>
    public class SheetViewCollection
    {
        private readonly FpSpread owner;
        internal readonly List<SheetView> List = new List<SheetView>();

        internal SheetViewCollection(FpSpread owner) { this.owner = owner; }

        public SheetView this[int index] { get { return List[index]; } }

        internal void Add(SheetView sheet)
        {
            if (sheet == null) throw new ArgumentNullException(nameof(sheet));
            List.Add(sheet);
            sheet.owner = owner;
            owner.RequestRepaint();
        }

        public void AddRange(SheetView[] sheets)
        {
            if (sheets == null) return;
            foreach (var s in sheets) Add(s);
        }
    }
}
