// SheetView: the data and settings of one sheet.
using System;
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
        public class SaveAutoSortColumns { }

        internal FpSpread owner;
        private int rowCount, columnCount;
        // Data cells and the column header's cells (one header row). The row header shows row numbers.
        internal CellStore cells, chCells;
        internal AxisStore rows, cols, chRows, chCols, rhCols;
        internal bool chVisible, rhVisible;
        internal readonly DefaultSheetSpanModel spanModel = new DefaultSheetSpanModel();
        private StyleInfo chDefaultStyle;
        private int initDepth;
        private int activeRow, activeCol;
        private int frozenRows, frozenCols;
        private OperationMode operationMode;
        private Color grayAreaBackColor;
        private GridLine hGrid, vGrid;
        private ReferenceStyle referenceStyle;
        private string sheetName = "Sheet1";
        // View state kept with the sheet, as the real control keeps it per sheet.
        internal int topRow, leftColumn;

        private readonly SheetViewModels models;

        public SheetView()
        {
            models = new SheetViewModels(this);
            spanModel.Changed = OnChanged;
            ResetCore();
        }

        private void ResetCore()
        {
            rowCount = 500; columnCount = 26;
            cells = new CellStore(); chCells = new CellStore();
            rows = new AxisStore(); cols = new AxisStore(); chRows = new AxisStore(); chCols = new AxisStore(); rhCols = new AxisStore();
            chVisible = true; rhVisible = true;
            spanModel.Clear();
            chDefaultStyle = new StyleInfo { Changed = OnChanged };
            ColumnFooterSheetCornerStyle = new StyleInfo(); FilterBarHeaderStyle = new StyleInfo();
            activeRow = 0; activeCol = 0; frozenRows = 0; frozenCols = 0; topRow = 0; leftColumn = 0;
            operationMode = OperationMode.Normal;
            grayAreaBackColor = SystemColors.ControlDark;
            hGrid = new GridLine(GridLineType.Flat, GridLine.DefaultColor); vGrid = hGrid;
            referenceStyle = ReferenceStyle.A1;
            SelectionPolicy = default(SelectionPolicy);
            SelectionUnit = default(SelectionUnit);
        }

        /// <summary>Puts the sheet back to a new sheet's state (the name is kept).</summary>
        public void Reset() { ResetCore(); OnChanged(); }

        #region change notification and ISupportInitialize

        public void BeginInit() { initDepth++; }

        public void EndInit()
        {
            if (initDepth > 0) initDepth--;
            if (initDepth == 0) OnChanged();
        }

        internal bool Initializing { get { return initDepth > 0; } }

        /// <summary>Tells the control showing this sheet to repaint.</summary>
        internal void OnChanged()
        {
            if (initDepth > 0) return;
            var o = owner;
            if (o != null) o.SheetChanged(this);
        }

        #endregion

        #region basic properties

        public string SheetName
        {
            get { return sheetName; }
            set { sheetName = value ?? ""; OnChanged(); }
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
                    cells.TruncateRows(value);
                    rows.Truncate(value);
                    spanModel.Truncate(value, int.MaxValue);
                }
                rowCount = value;
                ClampView();
                OnChanged();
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
                OnChanged();
            }
        }

        private void ClampView()
        {
            if (activeRow >= rowCount) activeRow = Math.Max(0, rowCount - 1);
            if (activeCol >= columnCount) activeCol = Math.Max(0, columnCount - 1);
            if (topRow >= rowCount) topRow = Math.Max(0, rowCount - 1);
            if (leftColumn >= columnCount) leftColumn = Math.Max(0, columnCount - 1);
        }

        public Cells Cells { get { return new Cells(this, SheetArea.Cells); } }
        public Columns Columns { get { return new Columns(this, SheetArea.Cells); } }
        public Rows Rows { get { return new Rows(this, SheetArea.Cells); } }
        public ColumnHeader ColumnHeader { get { return new ColumnHeader(this); } }
        public RowHeader RowHeader { get { return new RowHeader(this); } }
        public SheetViewModels Models { get { return models; } }

        /// <summary>Designer settings of parts the stand-in does not show.</summary>
        public StyleInfo ColumnFooterSheetCornerStyle { get; private set; }
        public StyleInfo FilterBarHeaderStyle { get; private set; }

        public int FrozenRowCount
        {
            get { return frozenRows; }
            set { frozenRows = Math.Max(0, value); OnChanged(); }
        }

        public int FrozenColumnCount
        {
            get { return frozenCols; }
            set { frozenCols = Math.Max(0, value); OnChanged(); }
        }

        public int ActiveRowIndex
        {
            get { return activeRow; }
            set { activeRow = Math.Max(0, value); OnChanged(); }
        }

        public int ActiveColumnIndex
        {
            get { return activeCol; }
            set { activeCol = Math.Max(0, value); OnChanged(); }
        }

        public OperationMode OperationMode
        {
            get { return operationMode; }
            set { operationMode = value; if (owner != null) owner.EndEditIfReadOnly(this); OnChanged(); }
        }

        /// <summary>True where the user may type into cells.</summary>
        internal bool AllowsEditing { get { return operationMode == OperationMode.Normal || operationMode == OperationMode.RowMode; } }

        public SelectionPolicy SelectionPolicy { get; set; }
        public SelectionUnit SelectionUnit { get; set; }

        public ReferenceStyle ReferenceStyle
        {
            get { return referenceStyle; }
            set { referenceStyle = value; OnChanged(); }
        }

        public Color GrayAreaBackColor
        {
            get { return grayAreaBackColor; }
            set { grayAreaBackColor = value; OnChanged(); }
        }

        public GridLine HorizontalGridLine
        {
            get { return hGrid; }
            set { hGrid = value ?? new GridLine(GridLineType.Flat, GridLine.DefaultColor); OnChanged(); }
        }

        public GridLine VerticalGridLine
        {
            get { return vGrid; }
            set { vGrid = value ?? new GridLine(GridLineType.Flat, GridLine.DefaultColor); OnChanged(); }
        }

        public SaveAutoSortColumns AutoSortColumns { get; set; }

        #endregion

        #region rows and columns

        /// <summary>Inserts count empty rows before row; cells, row settings and spans below move down.</summary>
        public void AddRows(int row, int count)
        {
            if (count <= 0) return;
            if (row < 0) row = 0;
            if (row > rowCount) row = rowCount;
            cells.InsertRows(row, count);
            rows.Insert(row, count);
            spanModel.InsertRows(row, count);
            rowCount += count;
            OnChanged();
        }

        /// <summary>Deletes count rows from row on; the rows below move up.</summary>
        public void RemoveRows(int row, int count)
        {
            if (row < 0 || count <= 0 || row >= rowCount) return;
            count = Math.Min(count, rowCount - row);
            cells.RemoveRows(row, count);
            rows.Remove(row, count);
            spanModel.RemoveRows(row, count);
            rowCount -= count;
            ClampView();
            OnChanged();
        }

        public void SetColumnVisible(int column, bool value)
        {
            if (column < 0) return;
            cols.GetOrAdd(column).Visible = value;
            OnChanged();
        }

        public void SetRowVisible(int row, bool value)
        {
            if (row < 0) return;
            rows.GetOrAdd(row).Visible = value;
            OnChanged();
        }

        public void AddSpanCell(int row, int column, int rowCount, int columnCount) { spanModel.Add(row, column, rowCount, columnCount); }

        #endregion

        #region values

        /// <summary>The cells of an area; the row header keeps none.</summary>
        internal CellStore StoreOf(SheetArea area)
        {
            switch (area)
            {
                case SheetArea.Cells: return cells;
                case SheetArea.ColumnHeader: return chCells;
                default: return null;
            }
        }

        /// <summary>Values go only into cells inside the sheet, as with the real data model.</summary>
        private bool InBounds(SheetArea area, int row, int column)
        {
            if (row < 0 || column < 0 || column >= columnCount) return false;
            return area == SheetArea.ColumnHeader || row < rowCount;
        }

        internal object GetAreaValue(SheetArea area, int row, int column)
        {
            return StoreOf(area)?.Get(row, column)?.Value;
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
            OnChanged();
        }

        internal string GetAreaText(SheetArea area, int row, int column)
        {
            var v = GetAreaValue(area, row, column);
            if (v == null) return "";
            var ct = GetStyle(area, row, column).CellType;
            return ct != null ? ct.Format(v) : ValueText.General(v);
        }

        /// <summary>Text goes through the cell type: "" clears the cell; in data cells without a type and in number cells a number becomes a Double.</summary>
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
            // This row-header label is always the 1-based row number. The real control shows text
            // set on a row header cell in place of the number, but this sheet keeps no row header
            // cells, so it has no such text to show.
            if (area == SheetArea.RowHeader) return (row + 1).ToString();
            if (GetAreaValue(area, row, column) != null) return GetAreaText(area, row, column);
            if (row != 0) return "";
            return referenceStyle == ReferenceStyle.A1 ? ColumnLetters(column) : (column + 1).ToString();
        }

        private static string ColumnLetters(int column)
        {
            string s = "";
            int n = column + 1;
            while (n > 0) { int m = (n - 1) % 26; s = (char)('A' + m) + s; n = (n - 1) / 26; }
            return s;
        }

        #endregion

        #region styles

        /// <summary>Row settings of an area; the row header has none of its own.</summary>
        private AxisStore RowStoreOf(SheetArea area)
        {
            switch (area)
            {
                case SheetArea.Cells: return rows;
                case SheetArea.ColumnHeader: return chRows;
                default: return null;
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

        internal StyleInfo ColumnHeaderDefaultStyle { get { return chDefaultStyle; } }

        /// <summary>Cell settings win over row settings, row over column, column over the defaults.</summary>
        internal EffectiveStyle GetStyle(SheetArea area, int row, int column)
        {
            var cd = StoreOf(area)?.Get(row, column);
            var rs = RowStoreOf(area); var cs = ColumnStoreOf(area);
            var ra = rs?.Get(row); var ca = cs.Get(column);
            var rd = rs?.Default; var cdf = cs.Default;
            bool header = area != SheetArea.Cells;
            var e = new EffectiveStyle();

            e.BackColor = First(cd?.BackColor, ra?.BackColor, ca?.BackColor, rd?.BackColor, cdf.BackColor);
            if (e.BackColor.IsEmpty) e.BackColor = header ? SystemColors.Control : SystemColors.Window;
            e.ForeColor = First(cd?.ForeColor, ra?.ForeColor, ca?.ForeColor, rd?.ForeColor, cdf.ForeColor);
            if (e.ForeColor.IsEmpty) e.ForeColor = header ? SystemColors.ControlText : SystemColors.WindowText;
            e.Font = cd?.Font ?? ra?.Font ?? ca?.Font ?? rd?.Font ?? cdf.Font ?? (header ? chDefaultStyle.Font : null) ?? (owner != null ? owner.Font : Control.DefaultFont);
            e.HAlign = cd?.HAlign ?? ra?.HAlign ?? ca?.HAlign ?? rd?.HAlign ?? cdf.HAlign ?? (header ? CellHorizontalAlignment.Center : CellHorizontalAlignment.General);
            e.VAlign = cd?.VAlign ?? ra?.VAlign ?? ca?.VAlign ?? rd?.VAlign ?? cdf.VAlign ?? (header ? CellVerticalAlignment.Center : CellVerticalAlignment.General);
            e.CellType = cd?.CellType ?? ra?.CellType ?? ca?.CellType ?? rd?.CellType ?? cdf.CellType;
            e.Border = cd?.Border;
            return e;
        }

        private static Color First(params Color?[] cs)
        {
            foreach (var c in cs) if (c.HasValue && !c.Value.IsEmpty) return c.Value;
            return Color.Empty;
        }

        internal void ModifyCell(SheetArea area, int row, int column, Action<CellData> change)
        {
            if (row < 0 || column < 0) return;
            change(StoreOf(area).GetOrAdd(row, column));
            OnChanged();
        }

        #endregion
    }

    /// <summary>The column header of a sheet: its own cells and row; its columns share width, visibility and label with the sheet's.</summary>
    public class ColumnHeader
    {
        private readonly SheetView sheet;
        internal ColumnHeader(SheetView sheet) { this.sheet = sheet; }

        public Cells Cells { get { return new Cells(sheet, SheetArea.ColumnHeader); } }
        public Columns Columns { get { return new Columns(sheet, SheetArea.ColumnHeader); } }
        public Rows Rows { get { return new Rows(sheet, SheetArea.ColumnHeader); } }

        public bool Visible { get { return sheet.chVisible; } set { sheet.chVisible = value; sheet.OnChanged(); } }
        public StyleInfo DefaultStyle { get { return sheet.ColumnHeaderDefaultStyle; } }
    }

    /// <summary>The row header of a sheet: one column showing the row numbers.</summary>
    public class RowHeader
    {
        private readonly SheetView sheet;
        internal RowHeader(SheetView sheet) { this.sheet = sheet; }

        public Columns Columns { get { return new Columns(sheet, SheetArea.RowHeader); } }

        public bool Visible { get { return sheet.rhVisible; } set { sheet.rhVisible = value; sheet.OnChanged(); } }
    }
}
