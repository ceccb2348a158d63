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
        /// <summary>Rows that are hidden are left out of the file.</summary>
        SaveAsFiltered = 8,
    }
}

namespace FarPoint.Win
{
    public enum VisualStyles { Off = 2 }
}

namespace FarPoint.Win.Spread
{
    public enum CellHorizontalAlignment { General = 0, Left = 1, Center = 2, Right = 3 }

    public enum CellVerticalAlignment { General = 0, Center = 2 }

    /// <summary>How the user may act on the sheet. Only Normal and RowMode allow editing.</summary>
    public enum OperationMode { Normal = 0, ReadOnly = 1, RowMode = 2 }

    public enum ScrollBarPolicy { AsNeeded = 0, Never = 2 }

    public enum GridLineType { Flat = 1 }

    public enum TextFileFlags { None = 0 }
}

namespace FarPoint.Win.Spread.Model
{
    /// <summary>Which headers SaveExcel / SaveTextFile write besides the data.</summary>
    public enum IncludeHeaders { None = 0, RowHeadersCustomOnly = 2, BothCustomOnly = 3 }

    public enum ReferenceStyle { A1 = 0, R1C1 = 1 }

    public enum SelectionPolicy { Single = 0 }

    public enum SelectionUnit { Row = 1 }

    public enum SortIndicator { Ascending = 1 }
}
