// SheetView: the data and settings of one sheet.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    public partial class SheetView : ISupportInitialize
    {
        internal const float DefaultRowHeight = 20f;
        internal const float DefaultColumnWidth = 60f;
        internal const float DefaultRowHeaderWidth = 35f;

        /// <summary>Kept by the designer through resources; GetObject gives Nothing at run time.</summary>
        [Serializable]
        public class SaveAutoSortColumns
        {
            public SaveAutoSortColumns() { }
        }

        internal FpSpread owner;
        private int rowCount, columnCount;
        internal CellStore cells, chCells, rhCells;
        internal AxisStore rows, cols, chRows, chCols, rhRows, rhCols;
        internal int chRowCount, rhColCount;
        internal bool chVisible, rhVisible;
        internal DefaultSheetSpanModel spanModel;
        private StyleInfo defaultStyle, chDefaultStyle, rhDefaultStyle;
        private int initDepth;
        private int activeRow, activeCol;
        private int frozenRows, frozenCols;
        private OperationMode operationMode;
        private Color grayAreaBackColor;
        private GridLine hGrid, vGrid;
        private ReferenceStyle referenceStyle;
        private string sheetName;
        // View state kept with the sheet, as the real control keeps it per sheet.
        internal int topRow, leftColumn;

        private readonly Cells cellsObj;
        private readonly Columns columnsObj;
        private readonly Rows rowsObj;
        private readonly ColumnHeader columnHeader;
        private readonly RowHeader rowHeader;
        private readonly SheetViewModels models;

        public SheetView()
        {
            cellsObj = new Cells(this, SheetArea.Cells);
            columnsObj = new Columns(this, SheetArea.Cells);
            rowsObj = new Rows(this, SheetArea.Cells);
            columnHeader = new ColumnHeader(this);
            rowHeader = new RowHeader(this);
            models = new SheetViewModels(this);
            ResetCore();
        }

        public SheetView(string sheetName) : this() { SheetName = sheetName; }

        private void ResetCore()
        {
            rowCount = 500; columnCount = 26;
            cells = new CellStore(); chCells = new CellStore(); rhCells = new CellStore();
            rows = new AxisStore(); cols = new AxisStore(); chRows = new AxisStore(); chCols = new AxisStore();
            rhRows = new AxisStore(); rhCols = new AxisStore();
            chRowCount = 1; rhColCount = 1;
            chVisible = true; rhVisible = true;
            SetSpanModel(new DefaultSheetSpanModel());
            defaultStyle = NewStyle("Default"); chDefaultStyle = NewStyle("HeaderDefault"); rhDefaultStyle = NewStyle("RowHeaderDefault");
            ColumnFooterSheetCornerStyle = new StyleInfo(); FilterBarHeaderStyle = new StyleInfo();
            activeRow = 0; activeCol = 0; frozenRows = 0; frozenCols = 0; topRow = 0; leftColumn = 0;
            operationMode = OperationMode.Normal;
            grayAreaBackColor = SystemColors.ControlDark;
            hGrid = new GridLine(); vGrid = new GridLine();
            referenceStyle = ReferenceStyle.A1;
            if (sheetName == null) sheetName = "Sheet1";
            SelectionPolicy = SelectionPolicy.MultiRange;
            SelectionUnit = SelectionUnit.Cell;
        }

        private StyleInfo NewStyle(string name)
        {
            var s = new StyleInfo(name);
            s.Changed = () => OnChanged(false);
            return s;
        }

        internal void SetSpanModel(DefaultSheetSpanModel m)
        {
            if (spanModel != null) spanModel.Changed = null;
            spanModel = m;
            m.Changed = () => OnChanged(false);
            OnChanged(false);
        }

        /// <summary>Puts the sheet back to a new sheet's state (the name is kept).</summary>
        public void Reset() { ResetCore(); OnChanged(true); }

        #region change notification and ISupportInitialize

        public void BeginInit() { initDepth++; }

        public void EndInit()
        {
            if (initDepth > 0) initDepth--;
            if (initDepth == 0) OnChanged(true);
        }

        internal bool Initializing { get { return initDepth > 0; } }

        /// <summary>Tells the control showing this sheet to repaint (layout: sizes or counts changed).</summary>
        internal void OnChanged(bool layout)
        {
            if (initDepth > 0) return;
            var o = owner;
            if (o != null) o.SheetChanged(this, layout);
        }

        #endregion

        #region basic properties

        public string SheetName
        {
            get { return sheetName; }
            set { sheetName = value ?? ""; OnChanged(false); }
        }

        public int RowCount
        {
            get { return rowCount; }
            set
            {
                if (value < 0) value = 0;
                if (value == rowCount) return;
                if (value < rowCount)
                {
                    cells.TruncateRows(value); rhCells.TruncateRows(value);
                    rows.Truncate(value); rhRows.Truncate(value);
                    spanModel.Truncate(value, int.MaxValue);
                }
                rowCount = value;
                ClampView();
                OnChanged(true);
            }
        }

        public int ColumnCount
        {
            get { return columnCount; }
            set
            {
                if (value < 0) value = 0;
                if (value == columnCount) return;
                if (value < columnCount)
                {
                    cells.TruncateColumns(value); chCells.TruncateColumns(value);
                    cols.Truncate(value); chCols.Truncate(value);
                    spanModel.Truncate(int.MaxValue, value);
                }
                columnCount = value;
                ClampView();
                OnChanged(true);
            }
        }

        private void ClampView()
        {
            if (activeRow >= rowCount) activeRow = Math.Max(0, rowCount - 1);
            if (activeCol >= columnCount) activeCol = Math.Max(0, columnCount - 1);
            if (topRow >= rowCount) topRow = Math.Max(0, rowCount - 1);
            if (leftColumn >= columnCount) leftColumn = Math.Max(0, columnCount - 1);
        }

        public Cells Cells { get { return cellsObj; } }
        public Columns Columns { get { return columnsObj; } }
        public Rows Rows { get { return rowsObj; } }
        public ColumnHeader ColumnHeader { get { return columnHeader; } }
        public RowHeader RowHeader { get { return rowHeader; } }
        public SheetViewModels Models { get { return models; } }

        public StyleInfo DefaultStyle { get { return defaultStyle; } }
        public StyleInfo ColumnFooterSheetCornerStyle { get; set; }
        public StyleInfo FilterBarHeaderStyle { get; set; }

        public int FrozenRowCount
        {
            get { return frozenRows; }
            set { frozenRows = Math.Max(0, value); OnChanged(true); }
        }

        public int FrozenColumnCount
        {
            get { return frozenCols; }
            set { frozenCols = Math.Max(0, value); OnChanged(true); }
        }

        public int ActiveRowIndex
        {
            get { return activeRow; }
            set { activeRow = Math.Max(0, value); OnChanged(false); }
        }

        public int ActiveColumnIndex
        {
            get { return activeCol; }
            set { activeCol = Math.Max(0, value); OnChanged(false); }
        }

        public void SetActiveCell(int row, int column) { activeRow = Math.Max(0, row); activeCol = Math.Max(0, column); OnChanged(false); }

        public OperationMode OperationMode
        {
            get { return operationMode; }
            set { operationMode = value; if (owner != null) owner.EndEditIfReadOnly(this); OnChanged(false); }
        }

        /// <summary>True where the user may type into cells.</summary>
        internal bool AllowsEditing { get { return operationMode == OperationMode.Normal || operationMode == OperationMode.RowMode; } }

        public SelectionPolicy SelectionPolicy { get; set; }
        public SelectionUnit SelectionUnit { get; set; }

        public ReferenceStyle ReferenceStyle
        {
            get { return referenceStyle; }
            set { referenceStyle = value; OnChanged(false); }
        }

        public Color GrayAreaBackColor
        {
            get { return grayAreaBackColor; }
            set { grayAreaBackColor = value; OnChanged(false); }
        }

        public GridLine HorizontalGridLine
        {
            get { return hGrid; }
            set { hGrid = value ?? new GridLine(); OnChanged(false); }
        }

        public GridLine VerticalGridLine
        {
            get { return vGrid; }
            set { vGrid = value ?? new GridLine(); OnChanged(false); }
        }

        public SaveAutoSortColumns AutoSortColumns { get; set; }
        public bool Protect { get; set; }

        #endregion

        #region rows and columns

        /// <summary>Inserts count empty rows before row; cells, row settings and spans below move down.</summary>
        public void AddRows(int row, int count)
        {
            if (count <= 0) return;
            if (row < 0) row = 0;
            if (row > rowCount) row = rowCount;
            cells.InsertRows(row, count); rhCells.InsertRows(row, count);
            rows.Insert(row, count); rhRows.Insert(row, count);
            spanModel.InsertRows(row, count);
            rowCount += count;
            OnChanged(true);
        }

        /// <summary>Deletes count rows from row on; the rows below move up.</summary>
        public void RemoveRows(int row, int count)
        {
            if (row < 0 || count <= 0 || row >= rowCount) return;
            count = Math.Min(count, rowCount - row);
            cells.RemoveRows(row, count); rhCells.RemoveRows(row, count);
            rows.Remove(row, count); rhRows.Remove(row, count);
            spanModel.RemoveRows(row, count);
            rowCount -= count;
            ClampView();
            OnChanged(true);
        }

        public void AddColumns(int column, int count)
        {
            if (count <= 0) return;
            if (column < 0) column = 0;
            if (column > columnCount) column = columnCount;
            cells.InsertColumns(column, count); chCells.InsertColumns(column, count);
            cols.Insert(column, count); chCols.Insert(column, count);
            spanModel.InsertColumns(column, count);
            columnCount += count;
            OnChanged(true);
        }

        public void RemoveColumns(int column, int count)
        {
            if (column < 0 || count <= 0 || column >= columnCount) return;
            count = Math.Min(count, columnCount - column);
            cells.RemoveColumns(column, count); chCells.RemoveColumns(column, count);
            cols.Remove(column, count); chCols.Remove(column, count);
            spanModel.RemoveColumns(column, count);
            columnCount -= count;
            ClampView();
            OnChanged(true);
        }

        public void SetColumnVisible(int column, bool value)
        {
            if (column < 0) return;
            cols.GetOrAdd(column).Visible = value;
            OnChanged(true);
        }

        public void SetRowVisible(int row, bool value)
        {
            if (row < 0) return;
            rows.GetOrAdd(row).Visible = value;
            OnChanged(true);
        }

        #endregion

        #region spans

        public void AddSpanCell(int row, int column, int rowCount, int columnCount) { spanModel.Add(row, column, rowCount, columnCount); }

        #endregion

        #region values

        internal CellStore StoreOf(SheetArea area)
        {
            switch (area)
            {
                case SheetArea.ColumnHeader: return chCells;
                case SheetArea.RowHeader: return rhCells;
                default: return cells;
            }
        }

        /// <summary>Values go only into cells inside the sheet, as with the real data model.</summary>
        internal bool InBounds(SheetArea area, int row, int column)
        {
            if (row < 0 || column < 0) return false;
            switch (area)
            {
                case SheetArea.ColumnHeader: return column < columnCount;
                case SheetArea.RowHeader: return row < rowCount;
                default: return row < rowCount && column < columnCount;
            }
        }

        internal object GetAreaValue(SheetArea area, int row, int column)
        {
            var d = StoreOf(area).Get(row, column);
            return d == null ? null : d.Value;
        }

        internal void SetAreaValue(SheetArea area, int row, int column, object value)
        {
            if (!InBounds(area, row, column)) return;
            if (value is DBNull) value = null;
            var store = StoreOf(area);
            if (value == null)
            {
                var d = store.Get(row, column);
                if (d == null || d.Value == null) return;
                d.Value = null;
            }
            else store.GetOrAdd(row, column).Value = value;
            OnChanged(false);
        }

        internal string GetAreaText(SheetArea area, int row, int column)
        {
            var d = StoreOf(area).Get(row, column);
            if (d == null || d.Value == null) return "";
            var ct = GetStyle(area, row, column).CellType;
            return ct != null ? ct.Format(d.Value) : ValueText.General(d.Value);
        }

        /// <summary>Text goes through the cell type: "" clears the cell; in general and number cells a number becomes a Double.</summary>
        internal void SetAreaText(SheetArea area, int row, int column, string text)
        {
            if (!InBounds(area, row, column)) return;
            object v;
            if (string.IsNullOrEmpty(text)) v = null;
            else
            {
                var ct = GetStyle(area, row, column).CellType;
                v = ct != null ? ct.Parse(text) : (area == SheetArea.Cells ? ValueText.ParseGeneral(text) : text);
            }
            SetAreaValue(area, row, column, v);
        }

        /// <summary>Text shown in a header cell: a set value, else the automatic label.</summary>
        internal string GetHeaderDisplayText(SheetArea area, int row, int column)
        {
            var d = StoreOf(area).Get(row, column);
            if (d != null && d.Value != null) return GetAreaText(area, row, column);
            if (area == SheetArea.ColumnHeader)
                return row == chRowCount - 1 ? (referenceStyle == ReferenceStyle.A1 ? ColumnLetters(column) : (column + 1).ToString()) : "";
            if (area == SheetArea.RowHeader)
                return column == rhColCount - 1 ? (row + 1).ToString() : "";
            return "";
        }

        internal static string ColumnLetters(int column)
        {
            string s = "";
            int n = column + 1;
            while (n > 0) { int m = (n - 1) % 26; s = (char)('A' + m) + s; n = (n - 1) / 26; }
            return s;
        }

        #endregion

        #region styles

        internal AxisStore RowStoreOf(SheetArea area)
        {
            switch (area)
            {
                case SheetArea.ColumnHeader: return chRows;
                case SheetArea.RowHeader: return rhRows;
                default: return rows;
            }
        }

        internal AxisStore ColumnStoreOf(SheetArea area)
        {
            switch (area)
            {
                case SheetArea.ColumnHeader: return chCols;
                case SheetArea.RowHeader: return rhCols;
                default: return cols;
            }
        }

        internal StyleInfo DefaultStyleOf(SheetArea area)
        {
            switch (area)
            {
                case SheetArea.ColumnHeader: return chDefaultStyle;
                case SheetArea.RowHeader: return rhDefaultStyle;
                default: return defaultStyle;
            }
        }

        /// <summary>Cell settings win over row settings, row over column, column over the defaults.</summary>
        internal EffectiveStyle GetStyle(SheetArea area, int row, int column)
        {
            var cd = StoreOf(area).Get(row, column);
            var rs = RowStoreOf(area); var cs = ColumnStoreOf(area);
            var ra = rs.Get(row); var ca = cs.Get(column);
            var rd = rs.Default; var cdf = cs.Default;
            var ds = DefaultStyleOf(area);
            bool header = area != SheetArea.Cells;
            var e = new EffectiveStyle();

            e.BackColor = First(cd?.BackColor ?? Color.Empty, ra?.BackColor ?? Color.Empty, ca?.BackColor ?? Color.Empty, rd.BackColor, cdf.BackColor, ds.BackColor);
            if (e.BackColor.IsEmpty) e.BackColor = header ? SystemColors.Control : SystemColors.Window;
            e.ForeColor = First(cd?.ForeColor ?? Color.Empty, ra?.ForeColor ?? Color.Empty, ca?.ForeColor ?? Color.Empty, rd.ForeColor, cdf.ForeColor, ds.ForeColor);
            if (e.ForeColor.IsEmpty) e.ForeColor = header ? SystemColors.ControlText : SystemColors.WindowText;
            e.Font = cd?.Font ?? ra?.Font ?? ca?.Font ?? rd.Font ?? cdf.Font ?? ds.Font ?? (header && area == SheetArea.RowHeader ? chDefaultStyle.Font : null) ?? (owner != null ? owner.Font : Control.DefaultFont);
            e.HAlign = cd?.HAlign ?? ra?.HAlign ?? ca?.HAlign ?? rd.HAlign ?? cdf.HAlign ?? (ds.HorizontalAlignment != CellHorizontalAlignment.General ? ds.HorizontalAlignment : (header ? CellHorizontalAlignment.Center : CellHorizontalAlignment.General));
            e.VAlign = cd?.VAlign ?? ra?.VAlign ?? ca?.VAlign ?? rd.VAlign ?? cdf.VAlign ?? (ds.VerticalAlignment != CellVerticalAlignment.General ? ds.VerticalAlignment : (header ? CellVerticalAlignment.Center : CellVerticalAlignment.General));
            e.CellType = cd?.CellType ?? ra?.CellType ?? ca?.CellType ?? rd.CellType ?? cdf.CellType ?? ds.CellType;
            e.Border = cd?.Border ?? ra?.Border ?? ca?.Border ?? rd.Border ?? cdf.Border ?? ds.Border;
            return e;
        }

        private static Color First(params Color[] cs)
        {
            foreach (var c in cs) if (!c.IsEmpty) return c;
            return Color.Empty;
        }

        internal void ModifyCell(SheetArea area, int row, int column, Action<CellData> change)
        {
            if (row < 0 || column < 0) return;
            change(StoreOf(area).GetOrAdd(row, column));
            OnChanged(false);
        }

        #endregion

        public override string ToString() { return SheetName; }
    }

    /// <summary>The column header of a sheet: its own cells and rows; its columns share width, visibility and label with the sheet's.</summary>
    public class ColumnHeader
    {
        private readonly SheetView sheet;
        internal ColumnHeader(SheetView sheet) { this.sheet = sheet; }

        public Cells Cells { get { return new Cells(sheet, SheetArea.ColumnHeader); } }
        public Columns Columns { get { return new Columns(sheet, SheetArea.ColumnHeader); } }
        public Rows Rows { get { return new Rows(sheet, SheetArea.ColumnHeader); } }

        public int RowCount
        {
            get { return sheet.chRowCount; }
            set
            {
                value = Math.Max(0, value);
                if (value < sheet.chRowCount) { sheet.chCells.TruncateRows(value); sheet.chRows.Truncate(value); }
                sheet.chRowCount = value; sheet.OnChanged(true);
            }
        }

        public bool Visible { get { return sheet.chVisible; } set { sheet.chVisible = value; sheet.OnChanged(true); } }
        public StyleInfo DefaultStyle { get { return sheet.DefaultStyleOf(SheetArea.ColumnHeader); } }
    }

    /// <summary>The row header of a sheet: its own cells and columns; its rows share height and visibility with the sheet's.</summary>
    public class RowHeader
    {
        private readonly SheetView sheet;
        internal RowHeader(SheetView sheet) { this.sheet = sheet; }

        public Columns Columns { get { return new Columns(sheet, SheetArea.RowHeader); } }

        public int ColumnCount
        {
            get { return sheet.rhColCount; }
            set
            {
                value = Math.Max(0, value);
                if (value < sheet.rhColCount) { sheet.rhCells.TruncateColumns(value); sheet.rhCols.Truncate(value); }
                sheet.rhColCount = value; sheet.OnChanged(true);
            }
        }

        public bool Visible { get { return sheet.rhVisible; } set { sheet.rhVisible = value; sheet.OnChanged(true); } }
        public StyleInfo DefaultStyle { get { return sheet.DefaultStyleOf(SheetArea.RowHeader); } }
    }
}
