''' <summary>
''' Builds an export preview of a turning-movement count and writes it out either as an .xls
''' workbook or as a .ppd movement text file. On load, Init fills the text boxes from the study
''' settings and writes template-specific layout values into SP, and a one-shot timer then runs
''' LoadDataGrid. LoadDataGrid fills sheet 0 with the study details and rebuilds sheet 1 from the
''' count sheet held in vaX, picking a loader by SP.CurrentTemplate. The .xls export first re-syncs
''' sheet 0 from the text boxes. The .ppd export reads sheet 1 back into the shared gTMData array
''' and then writes one line per interval, bank and movement. Both exports stop early when
''' gProgramRunMode is 1 or 2.
''' </summary>
Public Class frmExportTurnDX1Template

    ''' <summary>
    ''' Bold 9-point font applied to every header, bank, time and data cell that LoadDataGrid
    ''' styles.
    ''' </summary>
    Public gFontNormal As Font = New Font("Arial", 9, FontStyle.Bold)
    ''' <summary>
    ''' Source count sheet that the header labels, bank labels, time cells and data loaders all read
    ''' from. It is reassigned in LoadDataGrid only when dual-monitor mode is off; otherwise it
    ''' keeps the sheet it already holds.
    ''' </summary>
    Public vaX As New FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Counts indexed as (interval, bank, leg in, leg out). The export loops use index 1 upward, so
    ''' index 0 of each dimension is never written to the file. It is Shared, so every instance of
    ''' the form uses the same array, and each .ppd export ReDims it to the current grid size.
    ''' </summary>
    Private Shared gTMData(200, 1, 8, 8) As Short

    ''' <summary>
    ''' Init must run before LoadDataGrid, because it sets the SP layout values (banks, grid
    ''' columns, columns per approach) that the grid builder depends on.
    ''' </summary>
    Private Sub frmExportTurnDX1Template_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call Init()
        ' The timer fires once, one second after load. Its tick handler disables it before loading
        ' the grid, so the grid is built only once per form load.
        Timer1.Interval = 1000
        Timer1.Enabled = True

    End Sub
    ''' <summary>
    ''' Sizes the form, copies the stored paths and study details into the text boxes, and then
    ''' writes template-specific settings back into SP. Those settings stay changed after the form
    ''' closes.
    ''' </summary>
    Private Sub Init()
        ' NOTE: If program running in Debug mode make full screen so formatting is clearer.

        If System.Diagnostics.Debugger.IsAttached = True Then
            ' With a debugger attached, the preview grid is shown at full size. Otherwise it is
            ' shrunk and hidden, so only the text boxes and buttons are visible.
            vaExpDX1Template.Visible = True
            Me.Height = 900
            Me.Width = 1000
            vaExpDX1Template.Height = 355
            vaExpDX1Template.Width = 980
            vaExpDX1Template.Visible = True
        Else
            Me.Height = 600
            Me.Width = 700
            vaExpDX1Template.Height = 75
            vaExpDX1Template.Visible = False
        End If

        txtXLSFilePath.Text = SYS.StudyFilePath
        txtPetraProFilePath.Text = SYS.PetraProFilePath
        txtFileName.Text = SP.VideoFileName
        txtStudyDate.Text = Format(SP.StartDate, "MM/dd/yyyy")
        ' gdIntStartTime is shown as a 24-hour hour:minute string, and that same text is later
        ' written as the second header line of the .ppd file.
        txtStartTime.Text = Format(gdIntStartTime, "HH:mm")
        txtInterval.Text = CStr(SP.Interval)

        Dim IsExportable As Boolean

        ' A template not listed here leaves IsExportable at its default of False and leaves the SP
        ' layout values as they were.
        Select Case SP.CurrentTemplate
            Case "Turn Count CPLite"
                SP.UTurnSelected = True
                SP.OtherTitle = "Peds"
                SP.NumBanks = 1
                SP.NumColsInGrid = 21
                SP.NumColsPerAppr = 5
                IsExportable = True
            Case "Turn Count CPQuattro"
                SP.UTurnSelected = True
                SP.OtherTitle = "Peds"
                SP.NumBanks = 4
                SP.NumColsInGrid = 21
                SP.NumColsPerAppr = 5
                IsExportable = True
            Case "Turn Count CPFlex"
                SP.UTurnSelected = True
                SP.OtherTitle = "Peds"
                SP.NumBanks = 3
                SP.NumColsInGrid = 19
                SP.NumColsPerAppr = 6
                IsExportable = True
            ' The Ergo templates do not set NumBanks, so the previous value is kept. Their grid
            ' width works out to 5 * 4 + 1 = 21: four approach blocks of five columns plus the
            ' time column.
            Case "Turn Count CPErgo", "Turn Count KBErgo"
                SP.NumColsPerAppr = 5
                If SP.PedsSelected Then SP.OtherTitle = "Peds"
                SP.NumColsInGrid = SP.NumColsPerAppr * 4 + 1
                IsExportable = True
            Case "Turn Count KBBasic1"
                SP.UTurnSelected = False
                SP.OtherTitle = "Peds"
                SP.ApprOpt1Selected = True
                SP.NumBanks = 1
                SP.NumColsInGrid = 21
                SP.NumColsPerAppr = 5
                IsExportable = False
        End Select

        ' The .ppd export button is only ever enabled here, never disabled, so its designer state
        ' applies to templates that are not exportable.
        If IsExportable Then
            btnExport2PetraPro.Enabled = True
            btnExport2PetraPro.BackColor = Color.Teal
        End If

        ' The CPFlex template has three approaches, so the fourth street name and both copy
        ' buttons are hidden.
        If SP.CurrentTemplate = "Turn Count CPFlex" Then
            lblStreetName1.Text = "NEB Street"
            lblStreetName2.Text = "NB Street"
            lblStreetName3.Text = "NWB Street"
            lblStreetName4.Visible = False
            txtStreetName4.Visible = False
            btnCopyNB.Visible = False
            btnCopyEB.Visible = False
        Else
            lblStreetName1.Text = "NB Street"
            lblStreetName2.Text = "SB Street"
            lblStreetName3.Text = "EB Street"
            lblStreetName4.Text = "WB Street"
            btnCopyNB.Visible = True
            btnCopyEB.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Disables the timer first so that LoadDataGrid runs only once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Call LoadDataGrid()
    End Sub
    ''' <summary>
    ''' Rewrites the value column (column 1, rows 0 to 9) of sheet 0 from the text boxes, so that
    ''' edits made after the grid was built reach the .xls export. Column 0 labels are left
    ''' untouched.
    ''' </summary>
    Private Sub UpdateDataGrid()

        Dim vaSheet As FarPoint.Win.Spread.SheetView
        Dim Row, Col As Short
        Dim Cell As FarPoint.Win.Spread.Cell

        vaSheet = vaExpDX1Template.Sheets(0)
        
        Col = 1
        Row = 0
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtXLSFilePath.Text

        Row = 1
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtFileName.Text

        Row = 2
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtStudyDate.Text

        Row = 3
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtStartTime.Text

        Row = 4
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtInterval.Text

        Row = 5
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtSiteCode.Text

        Row = 6
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtStreetName1.Text

        Row = 7
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtStreetName2.Text

        Row = 8
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtStreetName3.Text

        Row = 9
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtStreetName4.Text

        ' The CPFlex template has no fourth street, so row 9 is blanked even if the hidden text
        ' box still holds text.
        If SP.CurrentTemplate = "Turn Count CPFlex" Then ' Hardcode EB street name to blank
            Row = 9
            Cell = vaSheet.Cells.Item(Row, Col)
            Cell.Text = ""
        End If

        vaSheet = Nothing
    End Sub
    ''' <summary>
    ''' Sheet 0 becomes a 10-row by 2-column sheet of study details: labels in column 0, values in
    ''' column 1. Sheet 1 is then rebuilt as a copy of vaX with one extra top row for approach and
    ''' movement headers, so sheet row r always reads source row r - 1. After styling and clearing,
    ''' the template-specific loader fills in the counts.
    ''' </summary>
    Private Sub LoadDataGrid()

        Dim vaSheet As FarPoint.Win.Spread.SheetView
        Dim Row, Col As Short
        Dim Cell, SourceCell As FarPoint.Win.Spread.Cell
        Dim iRedBorder As New FarPoint.Win.LineBorder(Color.DarkGray)

        Dim Appr, ColLeg, LastRow, NumCols As Short

        Dim TextCellType3 As New FarPoint.Win.Spread.CellType.TextCellType()

        TextCellType3.WordWrap = True

        vaSheet = vaExpDX1Template.Sheets(0)

        vaSheet.RowCount = 10
        vaSheet.ColumnCount = 2

        Col = 0
        Row = 6
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = lblStreetName1.Text

        Row = 7
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = lblStreetName2.Text

        Row = 8
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = lblStreetName3.Text

        Row = 9
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = lblStreetName4.Text

        Col = 1
        Row = 0
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtXLSFilePath.Text

        Row = 1
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtFileName.Text

        Row = 2
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtStudyDate.Text

        Row = 3
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtStartTime.Text

        Row = 4
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtInterval.Text

        Row = 5
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtSiteCode.Text

        Row = 6
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtStreetName1.Text

        Row = 7
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtStreetName2.Text

        Row = 8
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtStreetName3.Text

        Row = 9
        Cell = vaSheet.Cells.Item(Row, Col)
        Cell.Text = txtStreetName4.Text

        ' For CPFlex, both the label and the value of the fourth street row are blanked.
        If SP.CurrentTemplate = "Turn Count CPFlex" Then ' Hardcode EB street name to blank
            Col = 0
            Row = 9
            Cell = vaSheet.Cells.Item(Row, Col)
            Cell.Text = ""

            Col = 1
            Row = 9
            Cell = vaSheet.Cells.Item(Row, Col)
            Cell.Text = ""
        End If

        vaSheet = vaExpDX1Template.Sheets(1)

        ' SP.NumColsInGrid was set in Init: 21 for the standard and Ergo templates (time column
        ' plus four 5-column blocks) and 19 for CPFlex (time column plus three 6-column blocks).
        vaSheet.ColumnCount = SP.NumColsInGrid


        If SP.CurrentTemplate = "Turn Count CPFlex" Then
            If SYS.DualMonitorModeEnabled Then
            Else
                vaX = frmTurnDX1Template.vaTurn2Data_Sheet1
            End If
            ' The extra row holds the column labels. LastRow is the number of approach blocks that
            ' the header loop labels: 3 for CPFlex and 4 otherwise.
            vaSheet.RowCount = vaX.RowCount + 1
            LastRow = 3 'Row of last clock
        ElseIf SP.CurrentTemplate = "Turn Count CPErgo" Then
            If SYS.DualMonitorModeEnabled Then
            Else
                vaX = frmTurnCPErgo.vaTurnData_Sheet1
            End If
            ' NumCols actually holds a row count here: the source row count plus the header row.
            NumCols = vaX.RowCount + 1
            vaSheet.RowCount = NumCols
            LastRow = 4
        ElseIf SP.CurrentTemplate = "Turn Count KBErgo" Then
            If SYS.DualMonitorModeEnabled Then
            Else
                vaX = frmTurnCPErgo.vaTurnData_Sheet1
            End If
            NumCols = vaX.RowCount + 1
            vaSheet.RowCount = NumCols
            LastRow = 4
        Else
            If SYS.DualMonitorModeEnabled Then
            Else
            vaX = frmTurnDX1Template.vaTurn2Data_Sheet1
            End If

            vaSheet.RowCount = vaX.RowCount + 1

            NumCols = vaX.RowCount + 1
            vaSheet.RowCount = NumCols
            LastRow = 4 'Row of last clock
        End If


        ' Freezes the label row 0 together with the NumBanks bank-label rows below it, so they
        ' stay visible while the data scrolls.
        vaSheet.FrozenRowCount = SP.NumBanks + 1

        Dim SheetSpan As New FarPoint.Win.Spread.Model.DefaultSheetSpanModel
        SheetSpan = vaSheet.Models.Span
        ' Existing spans are cleared first, so that rebuilding the grid does not stack new spans
        ' on top of old ones.
        SheetSpan.Clear(0, 0, vaSheet.RowCount, vaSheet.ColumnCount)

        Col = 0
        ' Each interval's time cell in column 0 is merged down over its NumBanks rows. For
        ' example, with NumBanks 4 and RowCount 97, spans start at rows 5, 9, …, 93, and each
        ' covers 4 rows.
        If SP.NumBanks > 1 Then         'Note this creates group headers on excel sheet
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - SP.NumBanks Step SP.NumBanks
                vaSheet.AddSpanCell(Row, Col, SP.NumBanks, 1)
            Next
        End If

        'Set column labels for each bank and approach
        Row = 0
        ' Maps each export column to its source column, where source blocks start 10 columns
        ' apart. In the standard case, ColLeg 6 gives Appr 1 and Col 1*5 + 6 = 11, and ColLeg 16
        ' gives Appr 3 and Col 31. For CPFlex, ColLeg 7 gives Appr 1 and Col 1*4 + 7 = 11, and
        ' ColLeg 13 gives Col 21. These match the source offsets 1, 11, 21 and 31 that the loaders
        ' read.
        For ColLeg = 1 To SP.NumColsPerAppr * LastRow
            If SP.CurrentTemplate = "Turn Count CPFlex" Then
                Appr = Fix((ColLeg - 1) / 6)
                Col = Appr * 4 + ColLeg
            Else
                Appr = Fix((ColLeg - 1) / 5)
                Col = Appr * 5 + ColLeg
            End If
            Cell = vaSheet.Cells.Item(Row, ColLeg)
            Cell.Text = vaX.ColumnHeader.Columns.Item(Col).Label
            Cell.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            Cell.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            Cell.BackColor = Color.LightCyan
            Cell.Font = gFontNormal

        Next

        Col = 0
        ' Rows 1 to NumBanks take their bank labels from source rows 0 to NumBanks - 1 in column
        ' 0.
        For Row = 1 To SP.NumBanks
            Cell = vaSheet.Cells.Item(Row, Col)
            SourceCell = vaX.Cells.Item(Row - 1, Col)
            Cell.Text = SourceCell.Text
            Cell.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            Cell.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            Cell.BackColor = Color.Blue
            Cell.ForeColor = Color.White
            Cell.Font = gFontNormal
        Next

        'populate cells with times
        Col = 0
        ' Uses the same start and step as the span loop, so each time label lands in the top cell
        ' of its merged block.
        For Row = SP.NumBanks + 1 To vaSheet.RowCount - SP.NumBanks Step SP.NumBanks
            Cell = vaSheet.Cells.Item(Row, Col)
            SourceCell = vaX.Cells.Item(Row - 1, Col)
            Cell.Text = SourceCell.Text
            Cell.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            Cell.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            Cell.BackColor = Color.LightYellow
            Cell.Font = gFontNormal
            Cell.Border = iRedBorder
        Next

        'Set column widths and clear data cells
        For Col = 1 To vaSheet.ColumnCount - 1
            vaSheet.Columns.Item(Col).Width = 60
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - 1
                vaSheet.Rows.Item(Row).Height = 25
                Cell = vaSheet.Cells(Row, Col)
                Cell.BackColor = Color.White
                Cell.ForeColor = Color.Black
                Cell.Font = gFontNormal
                Cell.Text = ""
                Cell.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                Cell.Border = iRedBorder
            Next
        Next

        ' The KBErgo template shares the CPErgo loader and source sheet.
        If SP.CurrentTemplate = "Turn Count CPFlex" Then
            Call LoadCPFlexData()
        ElseIf SP.CurrentTemplate = "Turn Count CPErgo" Then
            Call LoadCPErgoData()
        ElseIf SP.CurrentTemplate = "Turn Count KBErgo" Then
            Call LoadCPErgoData()
        Else
            Call LoadStandardTMData()
        End If

        vaSheet = Nothing

    End Sub
    ''' <summary>
    ''' Copies the first NumColsPerAppr columns of each selected approach from vaX into its 5-column
    ''' block on sheet 1. Source blocks start at columns 1, 11, 21 and 31, and land at columns 1, 6,
    ''' 11 and 16 in that flag order. Source row r - 1 goes to export row r, starting below the
    ''' bank-label rows.
    ''' </summary>
    Private Sub LoadStandardTMData()
        Dim vaSheet As FarPoint.Win.Spread.SheetView
        Dim ColA, ColB, Row, Appr As Short
        Dim Cell, SourceCell As FarPoint.Win.Spread.Cell

        vaSheet = vaExpDX1Template_Sheet1   'Sheet being loaded

        If SP.SBSelected Then
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - 1
                For Appr = 0 To SP.NumColsPerAppr - 1
                    ColA = Appr + 1     'vaSheet column to load
                    Cell = vaSheet.Cells.Item(Row, ColA)
                    ColB = 1 + Appr     'vaSource column to get data from
                    SourceCell = vaX.Cells.Item(Row - 1, ColB)
                    Cell.Text = SourceCell.Text
                Next
            Next
        End If
        If SP.WBSelected Then
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - 1
                For Appr = 0 To SP.NumColsPerAppr - 1
                    ColA = Appr + 6     'vaSheet column to load
                    Cell = vaSheet.Cells.Item(Row, ColA)
                    ColB = 11 + Appr     'vaSource column to get data from
                    SourceCell = vaX.Cells.Item(Row - 1, ColB)
                    Cell.Text = SourceCell.Text
                Next
            Next
        End If
        If SP.NBSelected Then
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - 1
                For Appr = 0 To SP.NumColsPerAppr - 1
                    ColA = Appr + 11     'vaSheet column to load
                    Cell = vaSheet.Cells.Item(Row, ColA)
                    ColB = 21 + Appr     'vaSource column to get data from
                    SourceCell = vaX.Cells.Item(Row - 1, ColB)
                    Cell.Text = SourceCell.Text
                Next
            Next
        End If
        If SP.EBSelected Then
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - 1
                For Appr = 0 To SP.NumColsPerAppr - 1
                    ColA = Appr + 16     'vaSheet column to load
                    Cell = vaSheet.Cells.Item(Row, ColA)
                    ColB = 31 + Appr     'vaSource column to get data from
                    SourceCell = vaX.Cells.Item(Row - 1, ColB)
                    Cell.Text = SourceCell.Text
                Next
            Next
        End If
        ' Columns 5, 10, 15 and 20 are the last column of each 5-column block.
        If SP.ApprOpt1Selected = False Then  'If DX1Template, hide U-turns
            vaSheet.SetColumnVisible(5, False)
            vaSheet.SetColumnVisible(10, False)
            vaSheet.SetColumnVisible(15, False)
            vaSheet.SetColumnVisible(20, False)
        End If
        vaSheet = Nothing
    End Sub
    ''' <summary>
    ''' Uses the same block mapping as LoadStandardTMData. Only the column-hiding rules differ: they
    ''' depend on SP.UTurnSelected and SP.PedsSelected.
    ''' </summary>
    Private Sub LoadCPErgoData()
        Dim vaSheet As FarPoint.Win.Spread.SheetView
        Dim ColA, ColB, Appr, Row As Short
        Dim Cell, SourceCell As FarPoint.Win.Spread.Cell

        vaSheet = vaExpDX1Template_Sheet1   'Sheet being loaded

        If SP.SBSelected Then
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - 1
                For Appr = 0 To SP.NumColsPerAppr - 1
                    ColA = Appr + 1     'vaSheet column to load
                    Cell = vaSheet.Cells.Item(Row, ColA)
                    ColB = 1 + Appr     'CPX column to get data from
                    SourceCell = vaX.Cells.Item(Row - 1, ColB)
                    Cell.Text = SourceCell.Text
                Next
            Next
        End If
        If SP.WBSelected Then
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - 1
                For Appr = 0 To SP.NumColsPerAppr - 1
                    ColA = Appr + 6     'vaSheet column to load
                    Cell = vaSheet.Cells.Item(Row, ColA)
                    ColB = 11 + Appr     'CPX column to get data from
                    SourceCell = vaX.Cells.Item(Row - 1, ColB)
                    Cell.Text = SourceCell.Text
                Next
            Next
        End If
        If SP.NBSelected Then
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - 1
                For Appr = 0 To SP.NumColsPerAppr - 1
                    ColA = Appr + 11     'vaSheet column to load
                    Cell = vaSheet.Cells.Item(Row, ColA)
                    ColB = 21 + Appr     'CPX column to get data from
                    SourceCell = vaX.Cells.Item(Row - 1, ColB)
                    Cell.Text = SourceCell.Text
                Next
            Next
        End If
        If SP.EBSelected Then
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - 1
                For Appr = 0 To SP.NumColsPerAppr - 1
                    ColA = Appr + 16     'vaSheet column to load
                    Cell = vaSheet.Cells.Item(Row, ColA)
                    ColB = 31 + Appr     'CPX column to get data from
                    SourceCell = vaX.Cells.Item(Row - 1, ColB)
                    Cell.Text = SourceCell.Text
                Next
            Next
        End If
        ' Hides the fourth column of each block (4, 9, 14, 19).
        If Not SP.UTurnSelected Then  'Hide U-turns
            vaSheet.SetColumnVisible(4, False)
            vaSheet.SetColumnVisible(9, False)
            vaSheet.SetColumnVisible(14, False)
            vaSheet.SetColumnVisible(19, False)
        End If
        If Not SP.PedsSelected Then  'Hide Peds
            ' NOTE: For Ergo, Peds field is used as "Stopped"
            vaSheet.SetColumnVisible(5, False)
            ' Hides the fifth column of each block when Peds is not selected.
            vaSheet.SetColumnVisible(10, False)
            vaSheet.SetColumnVisible(15, False)
            vaSheet.SetColumnVisible(20, False)
        End If
        vaSheet = Nothing
    End Sub
    ''' <summary>
    ''' CPFlex uses three 6-column blocks at export columns 1, 7 and 13, filled from source columns
    ''' 1, 11 and 21 when the NEB, NB and NWB flags are set.
    ''' </summary>
    Private Sub LoadCPFlexData()
        Dim vaSheet As FarPoint.Win.Spread.SheetView
        Dim ColA, ColB, Bank, Row, ColOffset As Short
        Dim Cell, SourceCell As FarPoint.Win.Spread.Cell

        vaSheet = vaExpDX1Template_Sheet1   'Sheet being loaded

        If SP.NEBSelected Then
            ColOffset = 1
            ' Rows run to RowCount - 1, as in the other loaders. With
            ' NumBanks 3 and RowCount 31, rows 4 to 30 are filled.
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - 1
                For Bank = 0 To SP.NumColsPerAppr - 1
                    ColA = Bank + ColOffset     'vaSheet column to load
                    Cell = vaSheet.Cells.Item(Row, ColA)
                    ColB = 1 + Bank     'vaSource column to get data from
                    SourceCell = vaX.Cells.Item(Row - 1, ColB)
                    Cell.Text = SourceCell.Text
                Next
            Next
        End If
        If SP.NBSelected Then
            ColOffset = 7
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - 1
                For Bank = 0 To SP.NumColsPerAppr - 1
                    ColA = Bank + ColOffset     'vaSheet column to load
                    Cell = vaSheet.Cells.Item(Row, ColA)
                    ColB = 11 + Bank     'vaSource column to get data from
                    SourceCell = vaX.Cells.Item(Row - 1, ColB)
                    Cell.Text = SourceCell.Text
                Next
            Next
        End If
        If SP.NWBSelected Then
            ColOffset = 13
            For Row = SP.NumBanks + 1 To vaSheet.RowCount - 1
                For Bank = 0 To SP.NumColsPerAppr - 1
                    ColA = Bank + ColOffset     'vaSheet column to load
                    Cell = vaSheet.Cells.Item(Row, ColA)
                    ColB = 21 + Bank     'vaSource column to get data from
                    SourceCell = vaX.Cells.Item(Row - 1, ColB)
                    Cell.Text = SourceCell.Text
                Next
            Next
        End If
        vaSheet = Nothing
    End Sub

    ''' <summary>
    ''' Returns True only when row 5 of column Col on the count form's sheet has non-empty text.
    ''' </summary>
    Private Function fnOk2Copy(ByVal Col As Short) As Boolean
        ' Check for blank street name and return false if true
        Dim vaSheet As FarPoint.Win.Spread.SheetView
        Dim Row As Short
        Dim Cell As FarPoint.Win.Spread.Cell

        vaSheet = frmTurnDX1Template.vaTurn2Data_Sheet1
        Row = 5 ' Street Name
        Cell = vaSheet.Cells.Item(Row, Col)

        If Not Cell.Text = "" Then
            fnOk2Copy = True
        Else
            fnOk2Copy = False
        End If

        vaSheet = Nothing

    End Function
    ''' <summary>
    ''' Makes an independent copy of a sheet by serializing it to XML and loading a new SheetView
    ''' from that XML. A Nothing input returns Nothing.
    ''' </summary>
    Function CopySheet(ByVal sheet As FarPoint.Win.Spread.SheetView) As FarPoint.Win.Spread.SheetView
        Dim newSheet As FarPoint.Win.Spread.SheetView = Nothing
        If Not IsNothing(sheet) Then
            newSheet = FarPoint.Win.Serializer.LoadObjectXml(GetType(FarPoint.Win.Spread.SheetView), FarPoint.Win.Serializer.GetObjectXml(sheet, "CopySheet"), "CopySheet")
        End If
        Return newSheet
    End Function

#Region "Export Handlers"

    ''' <summary>
    ''' Run modes 1 and 2 both stop here with a message before any data is read or any file is
    ''' written.
    ''' </summary>
    Private Sub Export2PetraPro()
        If gProgramRunMode = 1 Then
            MsgBox("Exporting is disabled in Demo Mode.")
            Exit Sub
        ElseIf gProgramRunMode = 2 Then
            MsgBox("Exporting is disabled in Evaluation Mode.")
            Exit Sub
        End If
        Select Case SP.CurrentTemplate
            Case "Turn Count CPFlex"
                Call Export2PetraProCPFlex()
            Case Else
                Call Export2PetraProStandardTM()
        End Select
    End Sub

    ''' <summary>
    ''' The grid must be loaded into gTMData before the file is written, because the writer reads
    ''' only from the array.
    ''' </summary>
    Private Sub Export2PetraProCPFlex()
        Call LoadGridToArrayTMCPFlex()
        Call WritePetraProFile(True)
    End Sub

    Private Sub Export2PetraProStandardTM()
        Call LoadGridToArrayTMStandard()
        Call WritePetraProFile(False)
    End Sub

    ''' <summary>
    ''' Writes eight header lines, where the fourth street line is empty for CPFlex. It then writes
    ''' one line per interval, bank and movement in the form "interval,bank,leg in,leg out,volume",
    ''' for example "3,2,1,5,17". Any exception is reported with a beep and a message, and nothing
    ''' is rethrown.
    ''' </summary>
    Private Sub WritePetraProFile(ByVal bCPFlex As Boolean)
        ' Header lines in Study Info order, then one line per movement: interval,bank,leg in,leg out,volume
        Dim sFile As String
        Dim iRow, iBank, iCol, LegIn, LegOut As Short

        SP.VideoFileName = Trim(txtFileName.Text)
        SYS.PetraProFilePath = Trim(txtPetraProFilePath.Text)
        ' The folder and file name are joined directly, so SYS.PetraProFilePath must end with a
        ' separator. EditPetraProExportPath appends "\" for this reason.
        sFile = SYS.PetraProFilePath & SP.VideoFileName & ".ppd"

        Try
            Using sw As New System.IO.StreamWriter(sFile)
                sw.Write(txtStudyDate.Text & vbCrLf)
                sw.Write(txtStartTime.Text & vbCrLf)
                sw.Write(txtInterval.Text & vbCrLf)
                sw.Write(txtSiteCode.Text & vbCrLf)
                sw.Write(txtStreetName1.Text & vbCrLf)
                sw.Write(txtStreetName2.Text & vbCrLf)
                sw.Write(txtStreetName3.Text & vbCrLf)
                If bCPFlex Then sw.Write(vbCrLf) Else sw.Write(txtStreetName4.Text & vbCrLf)
                For iRow = 1 To UBound(gTMData, 1)
                    For iBank = 1 To UBound(gTMData, 2)
                        If bCPFlex Then
                            ' CPFlex writes all 18 mapped movements for every interval and bank,
                            ' with no filter.
                            For iCol = 1 To 18
                                Call LegNumbersTMCPFlex(iCol, LegIn, LegOut)
                                sw.Write(iRow & "," & iBank & "," & LegIn & "," & LegOut & "," & gTMData(iRow, iBank, LegIn, LegOut) & vbCrLf)
                            Next
                        Else
                            ' The filter drops the U-turn movement of each approach when U-turns
                            ' are off. This gives 16 lines per interval and bank, or 20 lines when
                            ' U-turns are on.
                            For iCol = 1 To 20
                                Call LegNumbersTMStandard(iCol, LegIn, LegOut)
                                If fnUseThisMovement(LegIn, LegOut) Then sw.Write(iRow & "," & iBank & "," & LegIn & "," & LegOut & "," & gTMData(iRow, iBank, LegIn, LegOut) & vbCrLf)
                            Next
                        End If
                    Next
                Next
            End Using
            MsgBox("PetraPro file exported successfully.")
        Catch
            Beep()
            MsgBox("Problem exporting PetraPro file. Contact Tech Support.")
        End Try
    End Sub

    ''' <summary>
    ''' Resizes gTMData and reads sheet 1 back into it. In this method, Appr runs over banks (the
    ''' second array index) and Bank runs over intervals (the first array index).
    ''' </summary>
    Private Sub LoadGridToArrayTMCPFlex()
        Dim LegIn, LegOut As Short
        Dim Row, Col, Appr, Bank, ColA, ColB As Short
        Dim DataInt As Short
        Dim MaxRows As Short
        Dim vaSheet As FarPoint.Win.Spread.SheetView
        Dim Cell As FarPoint.Win.Spread.Cell
        ' The division gives a Double, which is rounded to Short on assignment. For example,
        ' RowCount 31 with NumBanks 3 gives 10.33 - 1 = 9.33, which becomes 9 intervals.
        MaxRows = vaExpDX1Template.Sheets.Item(1).RowCount / SP.NumBanks - 1
        ReDim gTMData(MaxRows, SP.NumBanks, 8, 8)
        vaSheet = vaExpDX1Template.Sheets.Item(1)     'Sheet being loaded
        For Appr = 1 To SP.NumBanks
            For Bank = 1 To MaxRows
                ' Skips the header and bank-label rows. For example, with NumBanks 3, interval 2
                ' and bank 1, the row is 1*3 + 1 + 3 = 7.
                Row = (Bank - 1) * SP.NumBanks + Appr + SP.NumBanks
                For ColA = 0 To 2
                    For ColB = 1 To SP.NumColsPerAppr
                        ' Produces columns 1 to 18, which cover the three 6-column CPFlex blocks.
                        Col = ColA * SP.NumColsPerAppr + ColB
                        Call LegNumbersTMCPFlex(Col, LegIn, LegOut)
                        Cell = vaSheet.Cells.Item(Row, Col)
                        If Cell.Text = "" Then
                            DataInt = 0
                        Else
                            ' Any non-empty cell is converted to Short. Empty cells count as zero.
                            DataInt = Cell.Value
                        End If
                        gTMData(Bank, Appr, LegIn, LegOut) = DataInt
                    Next
                Next

            Next
        Next
        vaSheet = Nothing
    End Sub

    ''' <summary>
    ''' Converts a 1-based grid column into a leg-in/leg-out pair. Columns 1 to 18 map to 18
    ''' distinct pairs. A column outside that range leaves LegIn and LegOut unchanged.
    ''' </summary>
    Private Sub LegNumbersTMCPFlex(ByRef Col As Short, ByRef LegIn As Short, ByRef LegOut As Short)

        'This routine assigns LegIn & LegOut based on col number
        'Note: Col numbers not consecutive after movementCode=8 or CPFlex puts arrows in wrong order

        Select Case Col - 1

            Case 0 : LegIn = 6 : LegOut = 8 'SBL  U-Turn
            Case 1 : LegIn = 6 : LegOut = 1 'SBL
            Case 2 : LegIn = 6 : LegOut = 2 'SBT
            Case 3 : LegIn = 6 : LegOut = 4 'SBR

            Case 4 : LegIn = 6 : LegOut = 5 ' NBT
            Case 5 : LegIn = 6 : LegOut = 6 ' NBU

            Case 6 : LegIn = 5 : LegOut = 6 'WBT
            Case 7 : LegIn = 5 : LegOut = 8 'WBL U-Turn
            Case 8 : LegIn = 5 : LegOut = 1 'WBL
            Case 9 : LegIn = 5 : LegOut = 2 'WBT
            Case 10 : LegIn = 5 : LegOut = 4 'WBR

            Case 11 : LegIn = 5 : LegOut = 5 ' EBT
            Case 12 : LegIn = 4 : LegOut = 5 ' EBT
            Case 13 : LegIn = 4 : LegOut = 6 ' EBU

            Case 14 : LegIn = 4 : LegOut = 8 'NBL U-Turn
            Case 15 : LegIn = 4 : LegOut = 1 'NBL
            Case 16 : LegIn = 4 : LegOut = 2 'NBT
            Case 17 : LegIn = 4 : LegOut = 4 'NBR

        End Select

    End Sub

    ''' <summary>
    ''' Keeps all movements from legs 1, 3, 5 and 7 to odd legs. It drops movements to other even
    ''' legs, and keeps each approach's single even-leg U-turn only when U-turns are selected. Any
    ''' other leg in is rejected.
    ''' </summary>
    Private Function fnUseThisMovement(ByVal LegIn As Short, ByVal LegOut As Short) As Boolean

        ' Note this method only valid for standard TMs

        fnUseThisMovement = True 'Init

        Select Case LegIn

            Case 1
                Select Case LegOut
                    Case 2 ' U-Turn
                        If Not SP.UTurnSelected Then fnUseThisMovement = False
                    Case 4, 6, 8
                        fnUseThisMovement = False
                End Select
            Case 3
                Select Case LegOut
                    Case 4 ' U-Turn
                        If Not SP.UTurnSelected Then fnUseThisMovement = False
                    Case 2, 6, 8
                        fnUseThisMovement = False
                End Select
            Case 5
                Select Case LegOut
                    Case 6 ' U-Turn
                        If Not SP.UTurnSelected Then fnUseThisMovement = False
                    Case 2, 4, 8
                        fnUseThisMovement = False
                End Select
            Case 7
                Select Case LegOut
                    Case 8 ' U-Turn
                        If Not SP.UTurnSelected Then fnUseThisMovement = False
                    Case 2, 4, 6
                        fnUseThisMovement = False
                End Select
            Case Else   'Other movements are never allowed
                fnUseThisMovement = False
        End Select

    End Function


    ''' <summary>
    ''' Same layout as the CPFlex reader, but over four 5-column blocks (columns 1 to 20). Here Bank
    ''' is the second array index and Row is the interval.
    ''' </summary>
    Private Sub LoadGridToArrayTMStandard()
        Dim LegIn, LegOut As Short
        Dim Row, Col, Appr, Bank, Leg, ColNum As Short
        Dim DataInt As Short
        Dim MaxRows As Short
        Dim vaSheet As FarPoint.Win.Spread.SheetView
        Dim Cell As FarPoint.Win.Spread.Cell
        MaxRows = vaExpDX1Template.Sheets.Item(1).RowCount / SP.NumBanks - 1
        ReDim gTMData(MaxRows, SP.NumBanks, 8, 8)
        vaSheet = vaExpDX1Template.Sheets.Item(1)     'Sheet being loaded
        For Bank = 1 To SP.NumBanks
            For Row = 1 To MaxRows
                ' Appr is the sheet row: (interval - 1) * NumBanks + bank + NumBanks. For example,
                ' with NumBanks 4, interval 2 and bank 3, it is 4 + 3 + 4 = 11.
                Appr = (Row - 1) * SP.NumBanks + Bank + SP.NumBanks
                ' Stops reading the current bank when rounding in MaxRows would point past the
                ' last sheet row.
                If Appr >= vaSheet.RowCount Then Exit For
                For Col = 0 To 3
                    For Leg = 1 To 5
                        ColNum = Col * 5 + Leg
                        Call LegNumbersTMStandard(ColNum, LegIn, LegOut)
                        Cell = vaSheet.Cells.Item(Appr, ColNum)
                        ' Empty cells and single-space cells both count as zero. Anything else is
                        ' converted to Short.
                        If Cell.Text = "" Or Cell.Text = " " Then
                            DataInt = 0
                        Else
                            DataInt = Cell.Value
                        End If
                        gTMData(Row, Bank, LegIn, LegOut) = DataInt
                    Next
                Next

            Next
        Next
        vaSheet = Nothing
    End Sub
    ''' <summary>
    ''' Maps grid columns 1 to 20 to 20 distinct leg pairs, five per leg in (1, 3, 5, 7).
    ''' fnUseThisMovement then keeps or drops each pair.
    ''' </summary>
    Private Sub LegNumbersTMStandard(ByRef Col As Short, ByRef LegIn As Short, ByRef LegOut As Short)

        'This routine assigns LegIn & LegOut based on col number
        'Note: Col numbers not consecutive 

        Select Case Col - 1
            Case 0 : LegIn = 1 : LegOut = 7 'NBL
            Case 1 : LegIn = 1 : LegOut = 5 'NBT
            Case 2 : LegIn = 1 : LegOut = 3 'NBR
            Case 3 : LegIn = 1 : LegOut = 2 'U-Turn
            Case 4 : LegIn = 1 : LegOut = 1
            Case 5 : LegIn = 3 : LegOut = 1
            Case 6 : LegIn = 3 : LegOut = 7 'EBL
            Case 7 : LegIn = 3 : LegOut = 5 'EBT
            Case 8 : LegIn = 3 : LegOut = 4 'U-Turn
            Case 9 : LegIn = 3 : LegOut = 3 'EBR
            Case 10 : LegIn = 5 : LegOut = 3
            Case 11 : LegIn = 5 : LegOut = 1 'SBL
            Case 12 : LegIn = 5 : LegOut = 7 'SBT
            Case 13 : LegIn = 5 : LegOut = 6 'U-Turn
            Case 14 : LegIn = 5 : LegOut = 5 'SBR
            Case 15 : LegIn = 7 : LegOut = 5
            Case 16 : LegIn = 7 : LegOut = 3
            Case 17 : LegIn = 7 : LegOut = 1 'WBT
            Case 18 : LegIn = 7 : LegOut = 8 'U-Turn
            Case 19 : LegIn = 7 : LegOut = 7
        End Select

    End Sub
    Private Sub Export2Excel()
        Dim Success As Boolean
        Dim FileName As String
        If gProgramRunMode = 1 Then
            MsgBox("Exporting is disabled in Demo Mode.")
            Exit Sub
        ElseIf gProgramRunMode = 2 Then
            MsgBox("Exporting is disabled in Evaluation Mode.")
            Exit Sub
        End If
        ' Sheet 0 is refreshed first, so text-box edits made after load appear in the saved file.
        Call UpdateDataGrid()
        SP.VideoFileName = Trim(txtFileName.Text)
        SYS.StudyFilePath = Trim(txtXLSFilePath.Text)
        FileName = SYS.StudyFilePath & SP.VideoFileName & ".xls"

        ' SaveExcel reports success as a Boolean instead of raising an exception, and that result
        ' chooses the message.
        Success = vaExpDX1Template.SaveExcel(FileName, FarPoint.Win.Spread.Model.IncludeHeaders.None)

        If Success Then
            MsgBox("Excel file exported successfully.")
        Else
            Beep()
            MsgBox("Problem exporting Excel file. Contact Tech Support.")
        End If

    End Sub

    ''' <summary>
    ''' Opens the folder dialog at the current path. On OK, it stores the chosen folder with a
    ''' trailing "\" so that the export code can append the file name directly.
    ''' </summary>
    Private Sub EditXLSExportPath()
        diaExportPath.SelectedPath = SYS.StudyFilePath
        If diaExportPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            SYS.StudyFilePath = diaExportPath.SelectedPath & "\"
            txtXLSFilePath.Text = SYS.StudyFilePath
        End If
    End Sub
    ''' <summary>
    ''' Same as EditXLSExportPath, but for the .ppd folder.
    ''' </summary>
    Private Sub EditPetraProExportPath()
        diaExportPath.SelectedPath = SYS.PetraProFilePath
        If diaExportPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            SYS.PetraProFilePath = diaExportPath.SelectedPath & "\"
            txtPetraProFilePath.Text = SYS.PetraProFilePath
        End If
    End Sub

#End Region

#Region "Button Handlers"

    Private Sub btnPetraProPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPetraProPath.Click
        Call EditPetraProExportPath()
    End Sub
    Private Sub btnXLSPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXLSPath.Click
        Call EditXLSExportPath()
    End Sub
    Private Sub btnExport2PetraPro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport2PetraPro.Click
        Call Export2PetraPro()
    End Sub
    Private Sub btnExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToExcel.Click
        Call Export2Excel()
    End Sub

    ''' <summary>
    ''' Copies the first street name into the second.
    ''' </summary>
    Private Sub btnCopyNB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyNB.Click
        txtStreetName2.Text = txtStreetName1.Text
    End Sub
    ''' <summary>
    ''' Copies the third street name into the fourth. The button is hidden for CPFlex, where the
    ''' fourth street is not used.
    ''' </summary>
    Private Sub btmCopyEB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyEB.Click
        txtStreetName4.Text = txtStreetName3.Text
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Close is followed by an explicit Dispose of the form.
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

    Private Sub frmExportTurnDX1Template_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyCode As Short
        If KeyCode = 70 Or KeyCode = 102 Then
            txtSiteCode.Text = "12345678"
            txtStreetName1.Text = "Street 1"
            txtStreetName2.Text = "Street 2"
            txtStreetName3.Text = "Street 3"
            txtStreetName4.Text = "Street 4"
        End If
    End Sub
End Class
