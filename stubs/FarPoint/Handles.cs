// Cell, Row and Column objects are light handles onto the sheet's sparse storage: they hold
// only (sheet, area, index), so asking for one costs nothing and many may point at one cell.
using System;
using System.Drawing;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    public class Cell
    {
        private readonly SheetView sheet;
        private readonly SheetArea area;
        private readonly int row, column;

        internal Cell(SheetView sheet, SheetArea area, int row, int column)
        {
            this.sheet = sheet; this.area = area; this.row = row; this.column = column;
        }

        private CellData Data { get { return sheet.StoreOf(area).Get(row, column); } }
        private void Set(Action<CellData> change) { sheet.ModifyCell(area, row, column, change); }
        private EffectiveStyle Style { get { return sheet.GetStyle(area, row, column); } }

        /// <summary>The stored value: Nothing when empty, otherwise what was put in (Text makes numbers Doubles in cells without a type).</summary>
        public object Value
        {
            get { return sheet.GetAreaValue(area, row, column); }
            set { sheet.SetAreaValue(area, row, column, value); }
        }

        /// <summary>The shown text of Value; setting it parses the text through the cell type.</summary>
        public string Text
        {
            get { return sheet.GetAreaText(area, row, column); }
            set { sheet.SetAreaText(area, row, column, value); }
        }

        public Color BackColor { get { return Style.BackColor; } set { Set(d => d.BackColor = value); } }
        public Color ForeColor { get { return Style.ForeColor; } set { Set(d => d.ForeColor = value); } }
        public Font Font { get { return Style.Font; } set { Set(d => d.Font = value); } }
        public CellHorizontalAlignment HorizontalAlignment { get { return Style.HAlign; } set { Set(d => d.HAlign = value); } }
        public CellVerticalAlignment VerticalAlignment { get { return Style.VAlign; } set { Set(d => d.VAlign = value); } }
        public EditBaseCellType CellType { get { return Style.CellType; } set { Set(d => d.CellType = value); } }
        public LineBorder Border { get { return Style.Border; } set { Set(d => d.Border = value); } }
        public object ParseFormatInfo { get { return Data?.ParseFormatInfo; } set { Set(d => d.ParseFormatInfo = value); } }
        public string ParseFormatString { get { return Data?.ParseFormatString; } set { Set(d => d.ParseFormatString = value); } }
        public FarPoint.Win.VisualStyles VisualStyles { get { return Data?.VisualStyles ?? default(FarPoint.Win.VisualStyles); } set { Set(d => d.VisualStyles = value); } }
    }

    /// <summary>The cells of a sheet area; Cells(r, c) and Cells.Get(r, c) give a Cell.</summary>
    public class Cells
    {
        private readonly SheetView sheet;
        private readonly SheetArea area;
        internal Cells(SheetView sheet, SheetArea area) { this.sheet = sheet; this.area = area; }

        public Cell this[int row, int column] { get { return Get(row, column); } }
        public Cell Get(int row, int column) { return new Cell(sheet, area, row, column); }
    }

    public class Column
    {
        private readonly SheetView sheet;
        private readonly SheetArea area;
        private readonly int index; // -1: the Default column

        internal Column(SheetView sheet, SheetArea area, int index) { this.sheet = sheet; this.area = area; this.index = index; }

        /// <summary>Width, visibility and label belong to the sheet's column, whichever area the handle came from (row header columns have their own).</summary>
        private AxisStore SharedStore { get { return area == SheetArea.RowHeader ? sheet.rhCols : sheet.cols; } }
        private AxisStore StyleStore { get { return sheet.ColumnStoreOf(area); } }
        private AxisInfo Shared { get { return SharedStore.Get(index); } }
        private AxisInfo Own { get { return StyleStore.Get(index); } }
        private void SetShared(Action<AxisInfo> f) { if (index < -1) return; f(SharedStore.GetOrAdd(index)); sheet.OnChanged(); }
        private void SetOwn(Action<AxisInfo> f) { if (index < -1) return; f(StyleStore.GetOrAdd(index)); sheet.OnChanged(); }

        public float Width
        {
            get { return SharedStore.SizeOf(index, area == SheetArea.RowHeader ? SheetView.DefaultRowHeaderWidth : SheetView.DefaultColumnWidth); }
            set { SetShared(a => a.Size = Math.Max(0, value)); }
        }

        public bool Visible
        {
            get { return SharedStore.IsVisible(index); }
            set { SetShared(a => a.Visible = value); }
        }

        /// <summary>Header text of the column: the custom label, or "" when none was set.</summary>
        public string Label
        {
            get
            {
                if (area == SheetArea.RowHeader || index < 0) return "";
                var v = sheet.GetAreaValue(SheetArea.ColumnHeader, 0, index);
                return v == null ? "" : Convert.ToString(v);
            }
            set
            {
                if (area == SheetArea.RowHeader || index < 0) return;
                sheet.SetAreaValue(SheetArea.ColumnHeader, 0, index, value);
            }
        }

        public bool Resizable { get { return Shared?.Resizable ?? true; } set { SetShared(a => a.Resizable = value); } }
        public bool AllowAutoSort { get { return Shared?.AllowAutoSort ?? false; } set { SetShared(a => a.AllowAutoSort = value); } }
        public SortIndicator SortIndicator { get { return Shared?.SortIndicator ?? default(SortIndicator); } set { SetShared(a => a.SortIndicator = value); } }

        public Color BackColor { get { return Own?.BackColor ?? Color.Empty; } set { SetOwn(a => a.BackColor = value); } }
        public Color ForeColor { get { return Own?.ForeColor ?? Color.Empty; } set { SetOwn(a => a.ForeColor = value); } }
        public Font Font { get { return Own?.Font; } set { SetOwn(a => a.Font = value); } }
        public CellHorizontalAlignment HorizontalAlignment { get { return Own?.HAlign ?? CellHorizontalAlignment.General; } set { SetOwn(a => a.HAlign = value); } }
        public CellVerticalAlignment VerticalAlignment { get { return Own?.VAlign ?? CellVerticalAlignment.General; } set { SetOwn(a => a.VAlign = value); } }
        public EditBaseCellType CellType { get { return Own?.CellType; } set { SetOwn(a => a.CellType = value); } }
    }

    public class Columns
    {
        private readonly SheetView sheet;
        private readonly SheetArea area;
        internal Columns(SheetView sheet, SheetArea area) { this.sheet = sheet; this.area = area; }

        public Column this[int index] { get { return Get(index); } }
        public Column Get(int index) { return new Column(sheet, area, index); }
        public Column Default { get { return new Column(sheet, area, -1); } }
    }

    public class Row
    {
        private readonly SheetView sheet;
        private readonly SheetArea area;
        private readonly int index; // -1: the Default row

        internal Row(SheetView sheet, SheetArea area, int index) { this.sheet = sheet; this.area = area; this.index = index; }

        /// <summary>The sheet's rows, or the column header's own rows.</summary>
        private AxisStore Store { get { return area == SheetArea.ColumnHeader ? sheet.chRows : sheet.rows; } }
        private AxisInfo Info { get { return Store.Get(index); } }
        private void Set(Action<AxisInfo> f) { if (index < -1) return; f(Store.GetOrAdd(index)); sheet.OnChanged(); }

        public float Height
        {
            get { return Store.SizeOf(index, SheetView.DefaultRowHeight); }
            set { Set(a => a.Size = Math.Max(0, value)); }
        }

        public bool Visible
        {
            get { return Store.IsVisible(index); }
            set { Set(a => a.Visible = value); }
        }

        public Color BackColor { get { return Info?.BackColor ?? Color.Empty; } set { Set(a => a.BackColor = value); } }
        public Color ForeColor { get { return Info?.ForeColor ?? Color.Empty; } set { Set(a => a.ForeColor = value); } }
        public Font Font { get { return Info?.Font; } set { Set(a => a.Font = value); } }
        public CellHorizontalAlignment HorizontalAlignment { get { return Info?.HAlign ?? CellHorizontalAlignment.General; } set { Set(a => a.HAlign = value); } }
        public CellVerticalAlignment VerticalAlignment { get { return Info?.VAlign ?? CellVerticalAlignment.General; } set { Set(a => a.VAlign = value); } }
        public EditBaseCellType CellType { get { return Info?.CellType; } set { Set(a => a.CellType = value); } }
    }

    public class Rows
    {
        private readonly SheetView sheet;
        private readonly SheetArea area;
        internal Rows(SheetView sheet, SheetArea area) { this.sheet = sheet; this.area = area; }

        public Row this[int index] { get { return Get(index); } }
        public Row Get(int index) { return new Row(sheet, area, index); }
        public Row Default { get { return new Row(sheet, area, -1); } }
    }
}
