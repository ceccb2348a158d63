// Enumerations of the FarPoint Spread stand-in. Member names (and, where the real library
// documents them, numeric values) follow FarPoint Spread for Windows Forms.
using System;

namespace FarPoint.Excel
{
    /// <summary>What SaveExcel writes. Values as documented for FarPoint.Excel.</summary>
    [Flags]
    public enum ExcelSaveFlags
    {
        NoFlagsSet = 0,
        NoFormulas = 1,
        SaveCustomRowHeaders = 2,
        SaveCustomColumnHeaders = 4,
        SaveBothCustomRowAndColumnHeaders = 6,
        /// <summary>Rows that are hidden are left out of the file.</summary>
        SaveAsFiltered = 8,
        UseOOXMLFormat = 16,
        DataOnly = 32,
        SaveAlternatingRowStyles = 64,
        SaveAsViewed = 136,
        UseCustomPaletteForColorApproximations = 256,
        UseDefaultColorPalette = 512,
        NoNotes = 1024,
        DocumentCaching = 2048,
        AutoRowHeight = 4096,
        ComboDataOnly = 8192,
    }

    [Flags]
    public enum ExcelOpenFlags
    {
        NoFlagsSet = 0,
        TruncateEmptyRowsAndColumns = 1,
        RowHeaders = 2,
        ColumnHeaders = 4,
        DataOnly = 8,
    }
}

namespace FarPoint.Win
{
    public enum VisualStyles { Auto = 0, On = 1, Off = 2 }
}

namespace FarPoint.Win.Spread
{
    public enum CellHorizontalAlignment { General = 0, Left = 1, Center = 2, Right = 3, Distributed = 4, Justify = 5 }

    public enum CellVerticalAlignment { General = 0, Top = 1, Center = 2, Bottom = 3, Distributed = 4, Justify = 5 }

    /// <summary>How the user may act on the sheet. Only Normal and RowMode allow editing.</summary>
    public enum OperationMode { Normal = 0, ReadOnly = 1, RowMode = 2, SingleSelect = 3, MultiSelect = 4, ExtendedSelect = 5 }

    public enum ScrollBarPolicy { AsNeeded = 0, Always = 1, Never = 2 }

    public enum GridLineType { None = 0, Flat = 1, Lowered = 2, Raised = 3 }

    [Flags]
    public enum TextFileFlags
    {
        None = 0,
        /// <summary>Cells are written from their Value, not the shown text.</summary>
        Unformatted = 1,
        SaveFormulas = 2,
        IncludeFooter = 4,
        /// <summary>Hidden rows are left out.</summary>
        FilterRows = 8,
        /// <summary>Every cell is wrapped in the cell delimiter, not only cells that need it.</summary>
        ForceCellDelimiter = 16,
    }

    public enum VerticalPosition { Nearest = 0, Top = 1, Center = 2, Bottom = 3 }

    public enum HorizontalPosition { Nearest = 0, Left = 1, Center = 2, Right = 3 }
}

namespace FarPoint.Win.Spread.Model
{
    /// <summary>Which headers SaveExcel / SaveTextFile write besides the data.</summary>
    public enum IncludeHeaders { None = 0, ColumnHeadersCustomOnly = 1, RowHeadersCustomOnly = 2, BothCustomOnly = 3 }

    public enum ReferenceStyle { A1 = 0, R1C1 = 1 }

    public enum SelectionPolicy { Single = 0, Range = 1, MultiRange = 2 }

    public enum SelectionUnit { Cell = 0, Row = 1, Column = 2 }

    public enum SortIndicator { None = 0, Ascending = 1, Descending = 2 }
}
