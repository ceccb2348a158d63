// Enumerations of the FarPoint Spread stand-in. Member names (and, where the real library
// documents them, numeric values) follow FarPoint Spread for Windows Forms.
using System;

namespace FarPoint.Excel
{
    /// <summary>What SaveExcel writes. Values as documented for FarPoint.Excel.</summary>
    [Flags]
    public enum ExcelSaveFlags
    {
        NoFormulas = 1,
        SaveCustomRowHeaders = 2,
        SaveCustomColumnHeaders = 4,
        /// <summary>Rows that are hidden are left out of the file.</summary>
        SaveAsFiltered = 8,
    }
}

namespace FarPoint.Win
{
    public enum VisualStyles { Auto = 0, Off = 2 }
}

namespace FarPoint.Win.Spread
{
    public enum CellHorizontalAlignment { General = 0, Left = 1, Center = 2, Right = 3, Distributed = 4, Justify = 5 }

    public enum CellVerticalAlignment { General = 0, Top = 1, Center = 2, Bottom = 3 }

    /// <summary>How the user may act on the sheet. Only Normal and RowMode allow editing.</summary>
    public enum OperationMode { Normal = 0, ReadOnly = 1, RowMode = 2 }

    public enum ScrollBarPolicy { AsNeeded = 0, Always = 1, Never = 2 }

    public enum GridLineType { None = 0, Flat = 1 }

    [Flags]
    public enum TextFileFlags
    {
        None = 0,
        /// <summary>Cells are written from their Value, not the shown text.</summary>
        Unformatted = 1,
        /// <summary>Hidden rows are left out.</summary>
        FilterRows = 8,
        /// <summary>Every cell is wrapped in the cell delimiter, not only cells that need it.</summary>
        ForceCellDelimiter = 16,
    }
}

namespace FarPoint.Win.Spread.Model
{
    /// <summary>Which headers SaveExcel / SaveTextFile write besides the data.</summary>
    public enum IncludeHeaders { None = 0, ColumnHeadersCustomOnly = 1, RowHeadersCustomOnly = 2, BothCustomOnly = 3 }

    public enum ReferenceStyle { A1 = 0, R1C1 = 1 }

    public enum SelectionPolicy { Single = 0, MultiRange = 2 }

    public enum SelectionUnit { Cell = 0, Row = 1 }

    public enum SortIndicator { None = 0, Ascending = 1 }
}
