Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType


Partial Public Class frmReportOptions
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim bankVaRichTextCellType As RichTextCellType = New RichTextCellType
        Dim bankVaRichTextCellType1 As RichTextCellType = New RichTextCellType
        Dim bankVaRichTextCellType2 As RichTextCellType = New RichTextCellType
        Dim bankVaRichTextCellType3 As RichTextCellType = New RichTextCellType
        Dim bankVaRichTextCellType4 As RichTextCellType = New RichTextCellType

        Dim bankVaTextCellType As TextCellType = New TextCellType
        Dim bankVaTextCellType1 As TextCellType = New TextCellType
        Dim bankVaTextCellType2 As TextCellType = New TextCellType
        Dim bankVaTextCellType3 As TextCellType = New TextCellType
        Dim bankVaTextCellType4 As TextCellType = New TextCellType
        Dim bankVaTextCellType5 As TextCellType = New TextCellType
        Dim bankVaTextCellType6 As TextCellType = New TextCellType
        Dim bankVaTextCellType7 As TextCellType = New TextCellType
        Dim bankVaTextCellType8 As TextCellType = New TextCellType
        Dim bankVaTextCellType9 As TextCellType = New TextCellType
        Dim bankVaTextCellType10 As TextCellType = New TextCellType
        Dim bankVaTextCellType11 As TextCellType = New TextCellType
        Dim bankVaTextCellType12 As TextCellType = New TextCellType
        Dim bankVaTextCellType13 As TextCellType = New TextCellType
        Dim bankVaTextCellType14 As TextCellType = New TextCellType
        Dim bankVaTextCellType15 As TextCellType = New TextCellType
        Dim bankVaTextCellType16 As TextCellType = New TextCellType
        Dim bankVaTextCellType17 As TextCellType = New TextCellType
        Dim bankVaTextCellType18 As TextCellType = New TextCellType
        Dim bankVaTextCellType19 As TextCellType = New TextCellType
        Dim bankVaTextCellType20 As TextCellType = New TextCellType
        Dim bankVaTextCellType21 As TextCellType = New TextCellType
        Dim bankVaTextCellType22 As TextCellType = New TextCellType
        Dim bankVaTextCellType23 As TextCellType = New TextCellType
        Dim bankVaTextCellType24 As TextCellType = New TextCellType
        Dim bankVaTextCellType25 As TextCellType = New TextCellType

        Dim allVaTextCellType As TextCellType = New TextCellType
        Dim allVaTextCellType1 As TextCellType = New TextCellType
        Dim allVaTextCellType2 As TextCellType = New TextCellType
        Dim allVaTextCellType3 As TextCellType = New TextCellType
        Dim allVaTextCellType4 As TextCellType = New TextCellType
        Dim allVaTextCellType5 As TextCellType = New TextCellType
        Dim allVaTextCellType6 As TextCellType = New TextCellType
        Dim allVaTextCellType7 As TextCellType = New TextCellType
        Dim allVaTextCellType8 As TextCellType = New TextCellType
        Dim allVaTextCellType9 As TextCellType = New TextCellType
        Dim allVaTextCellType10 As TextCellType = New TextCellType
        Dim allVaTextCellType11 As TextCellType = New TextCellType
        Dim allVaTextCellType12 As TextCellType = New TextCellType
        Dim allVaTextCellType13 As TextCellType = New TextCellType
        Dim allVaTextCellType14 As TextCellType = New TextCellType
        Dim allVaTextCellType15 As TextCellType = New TextCellType
        Dim allVaTextCellType16 As TextCellType = New TextCellType
        Dim allVaTextCellType17 As TextCellType = New TextCellType
        Dim allVaTextCellType18 As TextCellType = New TextCellType
        Dim allVaTextCellType19 As TextCellType = New TextCellType
        Dim allVaTextCellType20 As TextCellType = New TextCellType
        Dim allVaTextCellType21 As TextCellType = New TextCellType
        Dim allVaTextCellType22 As TextCellType = New TextCellType
        Dim allVaTextCellType23 As TextCellType = New TextCellType
        Dim allVaTextCellType24 As TextCellType = New TextCellType
        Dim allVaTextCellType25 As TextCellType = New TextCellType
        Dim allVaTextCellType26 As TextCellType = New TextCellType
        Dim allVaTextCellType27 As TextCellType = New TextCellType
        Dim allVaTextCellType28 As TextCellType = New TextCellType
        Dim allVaTextCellType29 As TextCellType = New TextCellType
        Dim allVaTextCellType30 As TextCellType = New TextCellType
        Dim allVaTextCellType31 As TextCellType = New TextCellType
        Dim allVaTextCellType32 As TextCellType = New TextCellType
        Dim allVaTextCellType33 As TextCellType = New TextCellType
        Dim allVaTextCellType34 As TextCellType = New TextCellType
        Dim allVaTextCellType35 As TextCellType = New TextCellType
        Dim allVaTextCellType36 As TextCellType = New TextCellType
        Dim allVaTextCellType37 As TextCellType = New TextCellType
        Dim allVaTextCellType38 As TextCellType = New TextCellType
        Dim allVaTextCellType39 As TextCellType = New TextCellType
        Dim allVaTextCellType40 As TextCellType = New TextCellType
        Dim allVaTextCellType41 As TextCellType = New TextCellType
        Dim allVaTextCellType42 As TextCellType = New TextCellType
        Dim allVaTextCellType43 As TextCellType = New TextCellType
        Dim allVaTextCellType44 As TextCellType = New TextCellType
        Dim allVaTextCellType45 As TextCellType = New TextCellType
        Dim allVaTextCellType46 As TextCellType = New TextCellType
        Dim allVaTextCellType47 As TextCellType = New TextCellType

        With Me.vaTurnReportData_Bank4
            .Cells.Get(0, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            .Cells.Get(0, 20).Value = "EB Right"
            bankVaRichTextCellType.WordWrap = True
            .Cells.Get(0, 21).CellType = bankVaRichTextCellType
            .Cells.Get(0, 21).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            .Cells.Get(0, 21).Value = "EB Thru"
            bankVaRichTextCellType1.WordWrap = True
            .Cells.Get(0, 22).CellType = bankVaRichTextCellType1
            .Cells.Get(0, 22).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            .Cells.Get(0, 22).Value = "EB Left"
            bankVaRichTextCellType2.WordWrap = True
            .Cells.Get(0, 23).CellType = bankVaRichTextCellType2
            .Cells.Get(0, 23).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            .Cells.Get(0, 23).Value = "EB UTrn"
            bankVaRichTextCellType3.WordWrap = True
            .Cells.Get(0, 24).CellType = bankVaRichTextCellType3
            .Cells.Get(0, 24).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            .Cells.Get(0, 24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Cells.Get(0, 24).Value = "Appr Totals"
            .Cells.Get(0, 24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            bankVaRichTextCellType4.WordWrap = True
            .Cells.Get(0, 25).CellType = bankVaRichTextCellType4
            .Cells.Get(0, 25).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
            .Cells.Get(0, 25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Cells.Get(0, 25).Value = "Int Totals"
            .Cells.Get(0, 25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            .Cells.Get(8, 9).Value = " "
            .Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            .Columns.Get(0).CellType = bankVaTextCellType
            .Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            .Columns.Get(1).CellType = bankVaTextCellType1
            .Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(1).Width = 40.0!
            .Columns.Get(2).CellType = bankVaTextCellType2
            .Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(2).Width = 40.0!
            .Columns.Get(3).CellType = bankVaTextCellType3
            .Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(3).Width = 40.0!
            .Columns.Get(4).CellType = bankVaTextCellType4
            .Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(4).Width = 40.0!
            .Columns.Get(5).CellType = bankVaTextCellType5
            .Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(5).Width = 40.0!
            .Columns.Get(6).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            .Columns.Get(6).CellType = bankVaTextCellType6
            .Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(7).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            .Columns.Get(7).CellType = bankVaTextCellType7
            .Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(7).Width = 40.0!
            .Columns.Get(8).CellType = bankVaTextCellType8
            .Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(8).Width = 40.0!
            .Columns.Get(9).CellType = bankVaTextCellType9
            .Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(9).Width = 40.0!
            .Columns.Get(10).CellType = bankVaTextCellType10
            .Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(10).Width = 40.0!
            .Columns.Get(11).CellType = bankVaTextCellType11
            .Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(11).Width = 40.0!
            .Columns.Get(12).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            .Columns.Get(12).CellType = bankVaTextCellType12
            .Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(13).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            .Columns.Get(13).CellType = bankVaTextCellType13
            .Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(13).Width = 40.0!
            .Columns.Get(14).CellType = bankVaTextCellType14
            .Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(14).Width = 40.0!
            .Columns.Get(15).CellType = bankVaTextCellType15
            .Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(15).Width = 40.0!
            .Columns.Get(16).CellType = bankVaTextCellType16
            .Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(16).Width = 40.0!
            .Columns.Get(17).CellType = bankVaTextCellType17
            .Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(17).Width = 40.0!
            .Columns.Get(18).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            .Columns.Get(18).CellType = bankVaTextCellType18
            .Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(19).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            .Columns.Get(19).CellType = bankVaTextCellType19
            .Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(19).Width = 40.0!
            .Columns.Get(20).CellType = bankVaTextCellType20
            .Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(20).Width = 40.0!
            .Columns.Get(21).CellType = bankVaTextCellType21
            .Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(21).Width = 40.0!
            .Columns.Get(22).CellType = bankVaTextCellType22
            .Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(22).Width = 40.0!
            .Columns.Get(23).CellType = bankVaTextCellType23
            .Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(23).Width = 40.0!
            .Columns.Get(24).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            .Columns.Get(24).CellType = bankVaTextCellType24
            .Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(25).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            .Columns.Get(25).CellType = bankVaTextCellType25
            .Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(25).Width = 49.0!
            .RowHeader.Columns.Default.Resizable = False
            .Rows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            .Rows.Get(0).Height = 40.0!
            .ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        End With

        'SpreadSheet
        With Me.vaTurnReportData_All
            .Reset()

            ' Name of Spreadsheet visiable on tab.
            .SheetName = "All"

            ' Set R 1 C 1 Reference Style
            .ReferenceStyle = Model.ReferenceStyle.R1C1
            .ColumnCount = 26
            .Cells.Get(0, 0).Value = "Time"
            DirectCast(allVaTextCellType, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 2).CellType = allVaTextCellType
            .Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Cells.Get(0, 2).Value = "SB  Right"
            .Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            DirectCast(allVaTextCellType1, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 3).CellType = allVaTextCellType1
            .Cells.Get(0, 3).Value = "SB Thru"
            .Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            DirectCast(allVaTextCellType2, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 4).CellType = allVaTextCellType2
            .Cells.Get(0, 4).Value = "SB Left"
            DirectCast(allVaTextCellType3, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 5).CellType = allVaTextCellType3
            .Cells.Get(0, 5).Value = "SB UTrn"
            .Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            DirectCast(allVaTextCellType4, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 6).CellType = allVaTextCellType4
            .Cells.Get(0, 6).Value = "Appr Totals"
            DirectCast(allVaTextCellType5, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 8).CellType = allVaTextCellType5
            .Cells.Get(0, 8).Value = "WB Right"
            DirectCast(allVaTextCellType6, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 9).CellType = allVaTextCellType6
            .Cells.Get(0, 9).Value = "WB Thru"
            DirectCast(allVaTextCellType7, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 10).CellType = allVaTextCellType7
            .Cells.Get(0, 10).Value = "WB Left"
            DirectCast(allVaTextCellType8, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 11).CellType = allVaTextCellType8
            .Cells.Get(0, 11).Value = "WB Utrn"
            DirectCast(allVaTextCellType9, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 12).CellType = allVaTextCellType9
            .Cells.Get(0, 12).Value = "Appr Totals"
            DirectCast(allVaTextCellType10, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 14).CellType = allVaTextCellType10
            .Cells.Get(0, 14).Value = "NB Right"
            DirectCast(allVaTextCellType11, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 15).CellType = allVaTextCellType11
            .Cells.Get(0, 15).Value = "NB Thru"
            DirectCast(allVaTextCellType12, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 16).CellType = allVaTextCellType12
            .Cells.Get(0, 16).Value = "NB Left"
            DirectCast(allVaTextCellType13, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 17).CellType = allVaTextCellType13
            .Cells.Get(0, 17).Value = "NB UTrn"
            DirectCast(allVaTextCellType14, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 18).CellType = allVaTextCellType14
            .Cells.Get(0, 18).Value = "Appr Totals"

            DirectCast(allVaTextCellType15, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 20).CellType = allVaTextCellType15
            .Cells.Get(0, 20).Value = "EB Right"
            DirectCast(allVaTextCellType16, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 21).CellType = allVaTextCellType16
            .Cells.Get(0, 21).Value = "EB Thru"
            DirectCast(allVaTextCellType17, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 22).CellType = allVaTextCellType17
            .Cells.Get(0, 22).Value = "EB Left"
            DirectCast(allVaTextCellType18, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 23).CellType = allVaTextCellType18
            .Cells.Get(0, 23).Value = "EB UTrn"
            DirectCast(allVaTextCellType19, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 24).CellType = allVaTextCellType19
            .Cells.Get(0, 24).Value = "Appr Totals"

            DirectCast(allVaTextCellType20, EditBaseCellType).WordWrap = True
            .Cells.Get(0, 25).CellType = allVaTextCellType20
            .Cells.Get(0, 25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Cells.Get(0, 25).Value = "Int Totals"
            .Cells.Get(0, 25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            .Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            .Columns.Get(0).CellType = allVaTextCellType21
            .Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            .Columns.Get(1).CellType = allVaTextCellType22
            .Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(1).Width = 30.0!
            .Columns.Get(2).CellType = allVaTextCellType23
            .Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(2).Width = 40.0!
            .Columns.Get(3).CellType = allVaTextCellType24
            .Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(3).Width = 40.0!
            .Columns.Get(4).CellType = allVaTextCellType25
            .Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(4).Width = 40.0!
            .Columns.Get(5).CellType = allVaTextCellType26
            .Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(5).Width = 40.0!
            .Columns.Get(6).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            .Columns.Get(6).CellType = allVaTextCellType27
            .Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(6).Width = 50.0!
            .Columns.Get(7).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            .Columns.Get(7).CellType = allVaTextCellType28
            .Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(7).Width = 30.0!

            .Columns.Get(8).CellType = allVaTextCellType29
            .Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(8).Width = 40.0!
            .Columns.Get(9).CellType = allVaTextCellType30
            .Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(9).Width = 40.0!
            .Columns.Get(10).CellType = allVaTextCellType31
            .Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(10).Width = 40.0!
            .Columns.Get(11).CellType = allVaTextCellType32
            .Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(11).Width = 40.0!
            .Columns.Get(12).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            .Columns.Get(12).CellType = allVaTextCellType33
            .Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(12).Width = 50.0!
            .Columns.Get(13).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            .Columns.Get(13).CellType = allVaTextCellType34
            .Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(13).Width = 30.0!
            .Columns.Get(14).CellType = allVaTextCellType35
            .Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(14).Width = 40.0!
            .Columns.Get(15).CellType = allVaTextCellType36
            .Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(15).Width = 40.0!
            .Columns.Get(16).CellType = allVaTextCellType37
            .Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(16).Width = 40.0!
            .Columns.Get(17).CellType = allVaTextCellType38
            .Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(17).Width = 40.0!
            .Columns.Get(18).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            .Columns.Get(18).CellType = allVaTextCellType39
            .Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(18).Width = 50.0!
            .Columns.Get(19).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            .Columns.Get(19).CellType = allVaTextCellType40
            .Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(19).Width = 30.0!
            .Columns.Get(20).CellType = allVaTextCellType41
            .Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(20).Width = 40.0!
            .Columns.Get(21).CellType = allVaTextCellType42
            .Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(21).Width = 40.0!
            .Columns.Get(22).CellType = allVaTextCellType43
            .Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(22).Width = 40.0!
            .Columns.Get(23).CellType = allVaTextCellType44
            .Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(23).Width = 40.0!
            .Columns.Get(24).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            .Columns.Get(24).CellType = allVaTextCellType45
            .Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(24).Width = 50.0!

            .Columns.Get(25).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            .Columns.Get(25).CellType = allVaTextCellType46
            .Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Columns.Get(25).Width = 50.0!
            .RowHeader.Columns.Default.Resizable = False
            .Rows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            .Rows.Get(0).CellType = allVaTextCellType47
            .Rows.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Rows.Get(0).Height = 40.0!
            .Rows.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            ' Set Reference Style Back To Default
            .ReferenceStyle = Model.ReferenceStyle.A1
        End With
        Me.frExportParms.BackColor = System.Drawing.Color.Gainsboro
        Me.frExportParms.Controls.Add(Me.frGapReportOptions)
        Me.frExportParms.Controls.Add(Me.frTurnCountReportOptions)
        Me.frExportParms.Controls.Add(Me.chkSkipEmptyIntervals)
        Me.frExportParms.Controls.Add(Me.frCurrentRepTitles)
        Me.frExportParms.Controls.Add(Me.txtReportEndTime)
        Me.frExportParms.Controls.Add(Me.txtReportStartTime)
        Me.frExportParms.Controls.Add(Me.lblReportEndTime)
        Me.frExportParms.Controls.Add(Me.lblReportStartTime)
        Me.frExportParms.Controls.Add(Me.txtStudyEndTime)
        Me.frExportParms.Controls.Add(Me.lblStudyEndTimeT)
        Me.frExportParms.Controls.Add(Me.txtStreetNameNB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameNB)
        Me.frExportParms.Controls.Add(Me.txtStreetNameSB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameSB)
        Me.frExportParms.Controls.Add(Me.txtStudyName)
        Me.frExportParms.Controls.Add(Me.lblStudyName)
        Me.frExportParms.Controls.Add(Me.txtStreetNameWB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameWB)
        Me.frExportParms.Controls.Add(Me.txtStreetNameEB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameEB)
        Me.frExportParms.Controls.Add(Me.txtSiteCode)
        Me.frExportParms.Controls.Add(Me.lblSiteCode)
        Me.frExportParms.Controls.Add(Me.txtInterval)
        Me.frExportParms.Controls.Add(Me.lblInterval)
        Me.frExportParms.Controls.Add(Me.txtStudyStartTime)
        Me.frExportParms.Controls.Add(Me.lblStartTime)
        Me.frExportParms.Controls.Add(Me.txtStudyDate)
        Me.frExportParms.Controls.Add(Me.lblStudyDate)
        Me.frExportParms.Controls.Add(Me.txtLocation2)
        Me.frExportParms.Controls.Add(Me.lblLocation2)
        Me.frExportParms.Controls.Add(Me.txtLocation1)
        Me.frExportParms.Controls.Add(Me.lblLocation1)
        Me.frExportParms.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frExportParms.ForeColor = System.Drawing.Color.Black
        Me.frExportParms.Location = New System.Drawing.Point(1, 3)
        Me.frExportParms.Name = "frExportParms"
        Me.frExportParms.Size = New System.Drawing.Size(991, 554)
        Me.frExportParms.TabIndex = 120
        Me.frExportParms.TabStop = False
        Me.frExportParms.Text = "Report Parameters"
        Me.frGapReportOptions.BackColor = System.Drawing.Color.Gainsboro
        Me.frGapReportOptions.Controls.Add(Me.frApprToPrint)
        Me.frGapReportOptions.Controls.Add(Me.frGapReportsToPrint)
        Me.frGapReportOptions.Location = New System.Drawing.Point(760, 308)
        Me.frGapReportOptions.Name = "frGapReportOptions"
        Me.frGapReportOptions.Size = New System.Drawing.Size(225, 240)
        Me.frGapReportOptions.TabIndex = 109
        Me.frGapReportOptions.TabStop = False
        Me.frGapReportOptions.Text = "Gap Study Report Options"
        Me.frGapReportOptions.Visible = False
        Me.frApprToPrint.Controls.Add(Me.chkWBPrint)
        Me.frApprToPrint.Controls.Add(Me.chkSBPrint)
        Me.frApprToPrint.Controls.Add(Me.chkEBPrint)
        Me.frApprToPrint.Controls.Add(Me.chkNBPrint)
        Me.frApprToPrint.Location = New System.Drawing.Point(6, 20)
        Me.frApprToPrint.Name = "frApprToPrint"
        Me.frApprToPrint.Size = New System.Drawing.Size(210, 147)
        Me.frApprToPrint.TabIndex = 103
        Me.frApprToPrint.TabStop = False
        Me.frApprToPrint.Text = "Approaches To Print"
        Me.chkWBPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkWBPrint.Checked = True
        Me.chkWBPrint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWBPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWBPrint.ForeColor = System.Drawing.Color.Black
        Me.chkWBPrint.Location = New System.Drawing.Point(10, 111)
        Me.chkWBPrint.Name = "chkWBPrint"
        Me.chkWBPrint.Size = New System.Drawing.Size(190, 25)
        Me.chkWBPrint.TabIndex = 23
        Me.chkWBPrint.Text = "WB"
        Me.chkWBPrint.UseVisualStyleBackColor = False
        Me.chkSBPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkSBPrint.Checked = True
        Me.chkSBPrint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSBPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSBPrint.ForeColor = System.Drawing.Color.Black
        Me.chkSBPrint.Location = New System.Drawing.Point(10, 80)
        Me.chkSBPrint.Name = "chkSBPrint"
        Me.chkSBPrint.Size = New System.Drawing.Size(190, 25)
        Me.chkSBPrint.TabIndex = 22
        Me.chkSBPrint.Text = "SB"
        Me.chkSBPrint.UseVisualStyleBackColor = False
        Me.chkEBPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkEBPrint.Checked = True
        Me.chkEBPrint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEBPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEBPrint.ForeColor = System.Drawing.Color.Black
        Me.chkEBPrint.Location = New System.Drawing.Point(10, 49)
        Me.chkEBPrint.Name = "chkEBPrint"
        Me.chkEBPrint.Size = New System.Drawing.Size(190, 25)
        Me.chkEBPrint.TabIndex = 21
        Me.chkEBPrint.Text = "EB"
        Me.chkEBPrint.UseVisualStyleBackColor = False
        Me.chkNBPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkNBPrint.Checked = True
        Me.chkNBPrint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNBPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNBPrint.ForeColor = System.Drawing.Color.Black
        Me.chkNBPrint.Location = New System.Drawing.Point(10, 18)
        Me.chkNBPrint.Name = "chkNBPrint"
        Me.chkNBPrint.Size = New System.Drawing.Size(190, 25)
        Me.chkNBPrint.TabIndex = 20
        Me.chkNBPrint.Text = "NB"
        Me.chkNBPrint.UseVisualStyleBackColor = False
        Me.frGapReportsToPrint.Controls.Add(Me.chkGapSummayReport)
        Me.frGapReportsToPrint.Location = New System.Drawing.Point(6, 173)
        Me.frGapReportsToPrint.Name = "frGapReportsToPrint"
        Me.frGapReportsToPrint.Size = New System.Drawing.Size(210, 57)
        Me.frGapReportsToPrint.TabIndex = 105
        Me.frGapReportsToPrint.TabStop = False
        Me.frGapReportsToPrint.Text = "Reports To Print"
        Me.chkGapSummayReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkGapSummayReport.Checked = True
        Me.chkGapSummayReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGapSummayReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGapSummayReport.ForeColor = System.Drawing.Color.Black
        Me.chkGapSummayReport.Location = New System.Drawing.Point(10, 18)
        Me.chkGapSummayReport.Name = "chkGapSummayReport"
        Me.chkGapSummayReport.Size = New System.Drawing.Size(190, 25)
        Me.chkGapSummayReport.TabIndex = 30
        Me.chkGapSummayReport.Text = "Summary"
        Me.chkGapSummayReport.UseVisualStyleBackColor = False
        Me.frTurnCountReportOptions.BackColor = System.Drawing.Color.Gainsboro
        Me.frTurnCountReportOptions.Controls.Add(Me.frBanksToPrint)
        Me.frTurnCountReportOptions.Controls.Add(Me.frReportsToPrint)
        Me.frTurnCountReportOptions.Location = New System.Drawing.Point(760, 20)
        Me.frTurnCountReportOptions.Name = "frTurnCountReportOptions"
        Me.frTurnCountReportOptions.Size = New System.Drawing.Size(225, 294)
        Me.frTurnCountReportOptions.TabIndex = 108
        Me.frTurnCountReportOptions.TabStop = False
        Me.frTurnCountReportOptions.Text = "Turn Count Report Options"
        Me.frTurnCountReportOptions.Visible = False
        Me.frBanksToPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.frBanksToPrint.Controls.Add(Me.txtBank4Name)
        Me.frBanksToPrint.Controls.Add(Me.txtBank3Name)
        Me.frBanksToPrint.Controls.Add(Me.chkGroup4)
        Me.frBanksToPrint.Controls.Add(Me.chkGroup3)
        Me.frBanksToPrint.Controls.Add(Me.chkGroup2)
        Me.frBanksToPrint.Controls.Add(Me.chkGroup1)
        Me.frBanksToPrint.Location = New System.Drawing.Point(6, 20)
        Me.frBanksToPrint.Name = "frBanksToPrint"
        Me.frBanksToPrint.Size = New System.Drawing.Size(210, 147)
        Me.frBanksToPrint.TabIndex = 103
        Me.frBanksToPrint.TabStop = False
        Me.frBanksToPrint.Text = "Banks To Print"
        Me.txtBank4Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBank4Name.Location = New System.Drawing.Point(48, 114)
        Me.txtBank4Name.Name = "txtBank4Name"
        Me.txtBank4Name.Size = New System.Drawing.Size(152, 22)
        Me.txtBank4Name.TabIndex = 25
        Me.txtBank4Name.Text = "Bank 4"
        Me.txtBank3Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBank3Name.Location = New System.Drawing.Point(48, 80)
        Me.txtBank3Name.Name = "txtBank3Name"
        Me.txtBank3Name.Size = New System.Drawing.Size(152, 22)
        Me.txtBank3Name.TabIndex = 24
        Me.txtBank3Name.Text = "Bank 3"
        Me.chkGroup4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkGroup4.Checked = True
        Me.chkGroup4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGroup4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGroup4.ForeColor = System.Drawing.Color.Black
        Me.chkGroup4.Location = New System.Drawing.Point(10, 111)
        Me.chkGroup4.Name = "chkGroup4"
        Me.chkGroup4.Size = New System.Drawing.Size(32, 25)
        Me.chkGroup4.TabIndex = 23
        Me.chkGroup4.UseVisualStyleBackColor = False
        Me.chkGroup3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkGroup3.Checked = True
        Me.chkGroup3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGroup3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGroup3.ForeColor = System.Drawing.Color.Black
        Me.chkGroup3.Location = New System.Drawing.Point(10, 80)
        Me.chkGroup3.Name = "chkGroup3"
        Me.chkGroup3.Size = New System.Drawing.Size(32, 25)
        Me.chkGroup3.TabIndex = 22
        Me.chkGroup3.UseVisualStyleBackColor = False
        Me.chkGroup2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkGroup2.Checked = True
    End Sub
#End Region
End Class
