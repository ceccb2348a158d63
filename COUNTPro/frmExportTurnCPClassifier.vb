''' <summary>
''' Exports classified turn-movement counts to an Excel workbook or to a comma-separated PetraPro
''' .ppd text file. On load the form fills its text boxes from the SYS and SP settings, and a
''' one-shot timer then calls InitDataGrid. InitDataGrid copies the source sheet vaX into the local
''' Data sheet, packs its columns into four approach blocks of five movements, and hides the blocks
''' and movement columns the study does not use. The PetraPro export reads Data back through
''' LoadGridToArray into the shared gTMData array, using LegNumbers to turn each grid column into an
''' in/out leg pair, and writes only the pairs that fnUseThisMovement accepts. Both exports are
''' refused in demo and evaluation modes, and each builds its file name by appending the video file
''' name directly to a folder path.
''' </summary>
Public Class frmExportTurnCPClassifier
    ''' <summary>
    ''' Shared by every instance of the form and indexed as (count period, class bank, leg in, leg
    ''' out). LoadGridToArray reallocates it with ReDim before each PetraPro export, which discards
    ''' the initial 200-period allocation and any earlier values.
    ''' </summary>
    Private Shared gTMData(,,,) As Short = New Short(200, 1, 8, 8) {}
    ''' <summary>
    ''' Source sheet for InitDataGrid and FindNumActiveRows. It starts as an empty sheet and is
    ''' pointed at the turn-count form's class data sheet only when dual-monitor mode is off.
    ''' </summary>
    Public vaX As FarPoint.Win.Spread.SheetView = New FarPoint.Win.Spread.SheetView

    Private Sub frmExportTurnCPClassifier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Init()

        ' One-second one-shot delay, so the grid copy in InitDataGrid runs after the form has
        ' finished loading rather than inside the Load handler.
        Timer1.Interval = 1000
        Timer1.Enabled = True

    End Sub
    Private Sub Init()

        ' With a debugger attached the export spread is enlarged and shown for inspection.
        ' Otherwise it stays hidden but is still the sheet that Export2Excel saves.
        If System.Diagnostics.Debugger.IsAttached Then
            vaExpClassifier.Visible = True
            Me.Height = 900
            vaExpClassifier.Height = 300
            vaExpClassifier.Visible = True
        Else
            Me.Height = 600
            Me.Width = 700
            vaExpClassifier.Height = 75
            vaExpClassifier.Visible = False
        End If

        ' Text boxes are seeded from the shared settings, and the exports later write the edited
        ' path and file name back into SYS and SP.
        txtXLSFilePath.Text = SYS.StudyFilePath
        txtPetraProFilePath.Text = SYS.PetraProFilePath
        txtFileName.Text = SP.VideoFileName
        txtStudyDate.Text = Format(SP.StartDate, "MM/dd/yyyy")
        ' "HH:mm" formats the start time as 24-hour, for example 14:05 rather than 2:05 PM.
        txtStartTime.Text = Format(gdIntStartTime, "HH:mm")
        txtInterval.Text = SP.Interval

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Disabling the timer before doing the work makes the tick fire only once.
        Timer1.Enabled = False
        InitDataGrid()
    End Sub
    ''' <summary>
    ''' Rewrites column 1 of StudyInfo rows 0 to 9 from the current text boxes, so the Excel export
    ''' picks up edits made after the grid was first filled in InitDataGrid.
    ''' </summary>
    Private Sub UpdateStudyParmGrid()

        Dim row, column As Short
        Dim cel As FarPoint.Win.Spread.Cell

        With StudyInfo
            .RowCount = 10
            column = 1

            row = 0
            cel = .Cells(row, column)
            cel.Text = txtXLSFilePath.Text

            row = 1
            cel = .Cells(row, column)
            cel.Text = txtFileName.Text

            row = 2
            cel = .Cells(row, column)
            cel.Text = txtStudyDate.Text

            row = 3
            cel = .Cells(row, column)
            cel.Text = txtStartTime.Text

            row = 4
            cel = .Cells(row, column)
            cel.Text = txtInterval.Text

            row = 5
            cel = .Cells(row, column)
            cel.Text = txtSiteCode.Text

            row = 6
            cel = .Cells(row, column)
            cel.Text = txtStreetNameNB.Text

            row = 7
            cel = .Cells(row, column)
            cel.Text = txtStreetNameSB.Text

            row = 8
            cel = .Cells(row, column)
            cel.Text = txtStreetNameEB.Text

            row = 9
            cel = .Cells(row, column)
            cel.Text = txtStreetNameWB.Text

        End With


    End Sub
    ''' <summary>
    ''' Fills StudyInfo, then builds Data. Row 0 of Data holds movement labels, column 0 holds the
    ''' row labels copied from vaX, and columns 1 to 20 hold counts packed from vaX's sparse column
    ''' layout.
    ''' </summary>
    Private Sub InitDataGrid()

        Dim row, col, Leg1, Leg2, val As Short
        Dim valstr As String
        Dim txt As New FarPoint.Win.Spread.CellType.TextCellType
        txt.WordWrap = True

        Dim cell, cel As FarPoint.Win.Spread.Cell

        With StudyInfo
            .RowCount = 10
            col = 1

            row = 0
            cel = .Cells(row, col)
            cel.Text = txtXLSFilePath.Text

            row = 1
            cel = .Cells(row, col)
            cel.Text = txtFileName.Text

            row = 2
            cel = .Cells(row, col)
            cel.Text = txtStudyDate.Text

            row = 3
            cel = .Cells(row, col)
            cel.Text = txtStartTime.Text

            row = 4
            cel = .Cells(row, col)
            cel.Text = txtInterval.Text

            row = 5
            cel = .Cells(row, col)
            cel.Text = txtSiteCode.Text

            row = 6
            cel = .Cells(row, col)
            cel.Text = txtStreetNameNB.Text

            row = 7
            cel = .Cells(row, col)
            cel.Text = txtStreetNameSB.Text

            row = 8
            cel = .Cells(row, col)
            cel.Text = txtStreetNameEB.Text

            row = 9
            cel = .Cells(row, col)
            cel.Text = txtStreetNameWB.Text

        End With

        ' In dual-monitor mode vaX keeps the sheet it already holds, so the copy below reads from
        ' that sheet.
        If SYS.DualMonitorModeEnabled Then
        Else
            vaX = frmTurnCountCPClassifier.vaTurnClassData_Sheet1
        End If


        With Data

            ' Freezing row 0 keeps the movement labels visible while the count rows scroll.
            .FrozenRowCount = 1

            row = 0
            ' Column 0 plus four approach blocks of five movement columns gives 21 columns. Only
            ' the header cells of columns 1 to 20 get the word-wrapping text type.
            .ColumnCount = 21
            For col = 1 To (.ColumnCount - 1)
                cell = .Cells(row, col)
                cell.CellType = txt
            Next col

            row = 0
            For Leg1 = 0 To 3
                For Leg2 = 1 To 5
                    ' Packs each approach into five adjacent Data columns. For Leg1 = 2 and Leg2 =
                    ' 3, the Data column is 13.
                    col = (Leg1 * 5) + Leg2
                    cell = .Cells(row, col)
                    cell.BackColor = Color.LightYellow
                    cell.ForeColor = Color.Black

                    ' vaX spaces its approaches ten columns apart, so the same movement is read
                    ' from column 23. Together the loops read vaX columns 1-5, 11-15, 21-25 and
                    ' 31-35.
                    val = (Leg1 * 10) + Leg2
                    valstr = vaX.ColumnHeader.Columns(val).Label
                    cell.Text = valstr

                Next Leg2
            Next Leg1

            ' One extra row because Data uses row 0 for headers. vaX row r therefore lands in Data
            ' row r + 1.
            .RowCount = vaX.RowCount + 1
            col = 0
            For row = 0 To .RowCount - 2
                cell = .Cells(row + 1, col)
                cel = vaX.Cells(row, col)
                cell.Text = cel.Text
            Next row

            ' Data rows start at 1 here, so the matching vaX row is row - 1, and the column
            ' mapping is the same as for the header labels above.
            For row = 1 To .RowCount - 1
                For Leg1 = 0 To 3
                    For Leg2 = 1 To 5
                        col = (Leg1 * 5) + Leg2
                        cell = .Cells(row, col)
                        val = (Leg1 * 10) + Leg2
                        cel = vaX.Cells(row - 1, val)
                        cell.Text = cel.Text
                    Next Leg2
                Next Leg1
            Next row
        End With

        ' Movement slot 4 of each block (columns 4, 9, 14, 19) is hidden without U-turns, and slot
        ' 5 (columns 5, 10, 15, 20) is hidden without pedestrians.
        If SP.UTurnSelected = False Then
            Data.SetColumnVisible(4, False)
            Data.SetColumnVisible(9, False)
            Data.SetColumnVisible(14, False)
            Data.SetColumnVisible(19, False)
        End If

        If SP.PedsSelected = False Then
            Data.SetColumnVisible(5, False)
            Data.SetColumnVisible(10, False)
            Data.SetColumnVisible(15, False)
            Data.SetColumnVisible(20, False)
        End If

        ' Whole blocks are hidden in the order SB (1-5), WB (6-10), NB (11-15), EB (16-20). This
        ' fixes which approach each block of Data represents.
        If SP.SBSelected = False Then
            For columnx As Short = 1 To 5
                Data.SetColumnVisible(columnx, False)
            Next columnx
        End If
        If SP.WBSelected = False Then
            For columnx As Short = 6 To 10
                Data.SetColumnVisible(columnx, False)
            Next columnx
        End If
        If SP.NBSelected = False Then
            For columnx As Short = 11 To 15
                Data.SetColumnVisible(columnx, False)
            Next columnx
        End If
        If SP.EBSelected = False Then
            For columnx As Short = 16 To 20
                Data.SetColumnVisible(columnx, False)
            Next columnx
        End If
    End Sub
    ''' <summary>
    ''' Checks the first row of each 15-row block of vaX (rows 1, 16, 31, ...) in the first column
    ''' of each selected approach. It reports the first row found blank and returns immediately. If
    ''' no probed cell is blank, NumRows keeps the value the caller passed in.
    ''' </summary>
    Private Sub FindNumActiveRows(ByRef NumRows As Short)

        Dim col As Short
        Dim r As Short

        Dim cell As FarPoint.Win.Spread.Cell
        With Data

            If SP.SBSelected Then
                col = 1
                ' The loop bound comes from Data.RowCount, which is vaX.RowCount + 1 after
                ' InitDataGrid, while the cells are read from vaX.
                For r = 1 To (.RowCount - 2) Step 15

                    cell = vaX.Cells(r, col)
                    If cell.Text = "" Then
                        NumRows = r
                        Return
                    End If
                Next r
            End If


            If SP.WBSelected Then
                col = 11
                For r = 1 To (.RowCount - 2) Step 15

                    cell = vaX.Cells(r, col)
                    If cell.Text = "" Then
                        NumRows = r
                        Return
                    End If
                Next r
            End If

            If SP.NBSelected Then
                col = 21
                For r = 1 To (.RowCount - 2) Step 15

                    cell = vaX.Cells(r, col)
                    If cell.Text = "" Then
                        NumRows = r
                        Return
                    End If
                Next r
            End If

            If SP.EBSelected Then
                col = 31
                For r = 1 To (.RowCount - 2) Step 15

                    cell = vaX.Cells(r, col)
                    If cell.Text = "" Then
                        NumRows = r
                        Return
                    End If
                Next r
            End If

        End With


    End Sub
    ''' <summary>
    ''' Accepts a leg pair unless the leg-out number is even. The one exception is the even leg
    ''' right after the leg in, which is accepted only when U-turns are selected. Worked cases: (3,
    ''' 1) is kept, (3, 8) is dropped, and (3, 4) is kept only with U-turns. Any leg in other than
    ''' 1, 3, 5 or 7 is rejected.
    ''' </summary>
    Private Function fnUseThisMovement(ByVal LegIn As Short, ByVal LegOut As Short) As Boolean
        fnUseThisMovement = True
        Select Case LegIn
            Case 1
                Select Case LegOut
                    Case 2
                        If SP.UTurnSelected = False Then
                            fnUseThisMovement = False
                        End If
                    Case 4, 6, 8
                        fnUseThisMovement = False
                End Select
            Case 3
                Select Case LegOut
                    Case 4
                        If SP.UTurnSelected = False Then
                            fnUseThisMovement = False
                        End If
                    Case 2, 6, 8
                        fnUseThisMovement = False
                End Select
            Case 5
                Select Case LegOut
                    Case 6
                        If SP.UTurnSelected = False Then
                            fnUseThisMovement = False
                        End If
                    Case 2, 4, 8
                        fnUseThisMovement = False
                End Select
            Case 7
                Select Case LegOut
                    Case 8
                        If SP.UTurnSelected = False Then
                            fnUseThisMovement = False
                        End If
                    Case 2, 4, 6
                        fnUseThisMovement = False
                End Select

            Case Else
                fnUseThisMovement = False
        End Select
    End Function
    ''' <summary>
    ''' Rebuilds gTMData from Data, treating each count period as a 15-row block. Within a period,
    ''' class bank Ped is read from row (CPNum - 1) * 15 + Ped + 1. For example, period 2, bank 1
    ''' reads row 17.
    ''' </summary>
    Private Sub LoadGridToArray()

        Dim CPNum, Leg, LegOut As Short
        Dim col, Ped, U As Short
        ' Assumes the rows after the header come in whole 15-row blocks. For example, 31 rows
        ' gives (31 - 1) / 15 = 2 periods. CShort rounds any fractional result.
        Dim NumCPs As Short = CShort((Data.RowCount - 1) / 15)
        ' ReDim without Preserve allocates a new zero-filled array, so pairs that no column maps
        ' to read back as 0 during the export.
        ReDim gTMData(NumCPs, 14, 8, 8)
        Dim cell As FarPoint.Win.Spread.Cell
        Dim movoutval As Short
        Dim movinval As Short

        Dim row2 As Short
        With Data

            For Ped = 1 To 14
                For CPNum = 1 To NumCPs
                    row2 = (CPNum - 1) * 15 + Ped + 1

                    For col = 0 To 3
                        For U = 1 To 5
                            LegOut = (col * 5) + U
                            ' Converts the packed Data column into the leg pair used as the
                            ' array's last two indices. Column 13, for example, maps to leg in 5
                            ' and leg out 7.
                            LegNumbers(LegOut, movinval, movoutval)
                            cell = .Cells(row2, LegOut)
                            ' Blank cells count as 0. Any other cell value is converted to Short
                            ' on assignment.
                            If cell.Text = "" Then
                                Leg = 0
                            Else
                                Leg = cell.Value
                            End If
                            gTMData(CPNum, Ped, movinval, movoutval) = Leg
                        Next U
                    Next col

                Next CPNum
            Next Ped

            ' Second pass over the first row of each block, (CPNum - 1) * 15 + 1. For the slot-5
            ' column of each approach (5, 10, 15, 20), it overwrites the bank-2 value read in the
            ' first pass with that row's value.
            Ped = 2
            For CPNum = 1 To NumCPs
                row2 = (CPNum - 1) * 15 + 1
                For col = 0 To 3
                    LegOut = (col * 5) + 5
                    LegNumbers(LegOut, movinval, movoutval)
                    cell = .Cells(row2, LegOut)

                    If cell.Text = "" Then
                        Leg = 0
                    Else
                        Leg = cell.Value
                    End If
                    gTMData(CPNum, Ped, movinval, movoutval) = Leg
                Next col
            Next CPNum

        End With

    End Sub
    ''' <summary>
    ''' Fixed mapping from a packed column (1-20) to a leg-in/leg-out pair. Columns 1-5 use leg in
    ''' 1, 6-10 use 3, 11-15 use 5 and 16-20 use 7. Each block's fourth column pairs the leg with
    ''' the next even leg, and its fifth column pairs the leg with itself. Any other column leaves
    ''' LegIn and LegOut unchanged.
    ''' </summary>
    Private Sub LegNumbers(ByRef Col As Short, ByRef LegIn As Short, ByRef LegOut As Short)
        Select Case Col
            Case 1
                LegIn = 1
                LegOut = 7
            Case 2
                LegIn = 1
                LegOut = 5
            Case 3
                LegIn = 1
                LegOut = 3
            Case 4
                LegIn = 1
                LegOut = 2
            Case 5
                LegIn = 1
                LegOut = 1
            Case 6
                LegIn = 3
                LegOut = 1
            Case 7
                LegIn = 3
                LegOut = 7
            Case 8
                LegIn = 3
                LegOut = 5
            Case 9
                LegIn = 3
                LegOut = 4
            Case 10
                LegIn = 3
                LegOut = 3
            Case 11
                LegIn = 5
                LegOut = 3
            Case 12
                LegIn = 5
                LegOut = 1
            Case 13
                LegIn = 5
                LegOut = 7
            Case 14
                LegIn = 5
                LegOut = 6
            Case 15
                LegIn = 5
                LegOut = 5
            Case 16
                LegIn = 7
                LegOut = 5
            Case 17
                LegIn = 7
                LegOut = 3
            Case 18
                LegIn = 7
                LegOut = 1
            Case 19
                LegIn = 7
                LegOut = 8
            Case 20
                LegIn = 7
                LegOut = 7
        End Select
    End Sub
    Private Sub Export2Excel()

        Dim tst As Boolean
        Dim filepath As String


        ' Demo and evaluation modes return before any settings are changed or any file is written.
        If gProgramRunMode = eProgramRunMode.DemoMode Then
            MsgBox("Exporting is disabled in Demo Mode.")
            Return
        ElseIf gProgramRunMode = eProgramRunMode.Evaluation Then
            MsgBox("Exporting is disabled in Evaluation Mode.")
            Return
        End If

        ' StudyInfo is refreshed first so that the saved workbook reflects the current text boxes.
        UpdateStudyParmGrid()

        SP.VideoFileName = Trim(txtFileName.Text)
        SYS.StudyFilePath = Trim(txtXLSFilePath.Text)
        ' The folder path is concatenated without a separator, so it must already end in a
        ' backslash. The path dialogs below add one.
        filepath = SYS.StudyFilePath & SP.VideoFileName & ".xls"

        ' SaveExcel returns a Boolean rather than throwing here, and that result selects the
        ' message shown.
        tst = vaExpClassifier.SaveExcel(filepath, FarPoint.Win.Spread.Model.IncludeHeaders.None)

        If tst Then
            MsgBox("Excel file exported successfully.")
        Else
            Beep()
            MsgBox("Problem exporting Excel file. Contact Tech Support.")
        End If

    End Sub
    ''' <summary>
    ''' Maps SP.OtherTitle to 4, 5, 6 or 7 for Peds, Trucks, Bikes and U-Turns. Any other title
    ''' gives 0.
    ''' </summary>
    Private Function fnOtherColOffset() As Short
        fnOtherColOffset = 0
        Select Case SP.OtherTitle
            Case "Peds"
                fnOtherColOffset = 4
            Case "Trucks"
                fnOtherColOffset = 5
            Case "Bikes"
                fnOtherColOffset = 6
            Case "U-Turns"
                fnOtherColOffset = 7
        End Select

    End Function
    Private Sub EditXLSExportPath()

        diaExportPath.SelectedPath = SYS.StudyFilePath
        If diaExportPath.ShowDialog() = DialogResult.OK Then
            ' A trailing backslash is appended because both exports append the file name directly
            ' to this path.
            SYS.StudyFilePath = diaExportPath.SelectedPath & "\"
            txtXLSFilePath.Text = SYS.StudyFilePath
        End If

    End Sub
    Private Sub EditPetraProExportPath()

        diaExportPath.SelectedPath = SYS.PetraProFilePath
        If diaExportPath.ShowDialog() = DialogResult.OK Then
            SYS.PetraProFilePath = diaExportPath.SelectedPath & "\"
            txtPetraProFilePath.Text = SYS.PetraProFilePath
        End If

    End Sub
    Private Sub btnXLSPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXLSPath.Click
        EditXLSExportPath()
    End Sub
    Private Sub btnPetraProPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPetraProPath.Click
        EditPetraProExportPath()
    End Sub
    Private Sub btnExport2PetraPro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport2PetraPro.Click
        Export2PetraPro()
    End Sub
    Private Sub btnExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToExcel.Click
        Export2Excel()
    End Sub
    ''' <summary>
    ''' Copies the NB name to SB and the EB name to WB, for streets that keep the same name through
    ''' the intersection.
    ''' </summary>
    Private Sub btnCopyNB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyNB.Click
        txtStreetNameSB.Text = txtStreetNameNB.Text
    End Sub
    Private Sub btmCopyEB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmCopyEB.Click
        txtStreetNameWB.Text = txtStreetNameEB.Text
    End Sub
    ''' <summary>
    ''' Closes the form and then disposes it, so the instance cannot be shown again.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub lblFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblXLSFilePath.Click
        If vaExpClassifier.Visible = True Then
            vaExpClassifier.Visible = False
        Else
            vaExpClassifier.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Writes eight header lines from the text boxes, then one line per period, class bank and
    ''' accepted movement, taken from gTMData after LoadGridToArray has rebuilt it.
    ''' </summary>
    Private Sub Export2PetraPro()

        Dim sFile As String
        Dim iRow, iBank, iCol, LegIn, LegOut As Short

        If gProgramRunMode = cDemoMode Then
            MsgBox("Exporting is disabled in Demo Mode.")
            Return
        ElseIf gProgramRunMode = cEvalMode Then
            MsgBox("Exporting is disabled in Evaluation Mode.")
            Return
        End If

        SP.VideoFileName = Trim(txtFileName.Text)
        SYS.PetraProFilePath = Trim(txtPetraProFilePath.Text)
        ' As with the Excel path, the PetraPro folder must end in a backslash for the file name to
        ' land inside it.
        sFile = SYS.PetraProFilePath & SP.VideoFileName & ".ppd"

        Try
            ' Loaded inside the Try, so a failure while reading Data reports the same export error
            ' as a file-write failure.
            LoadGridToArray()
            ' Header lines in Study Info order, then one line per movement: interval,class,leg in,leg out,volume
            Using sw As New System.IO.StreamWriter(sFile)
                sw.Write(txtStudyDate.Text & vbCrLf)
                sw.Write(txtStartTime.Text & vbCrLf)
                sw.Write(txtInterval.Text & vbCrLf)
                sw.Write(txtSiteCode.Text & vbCrLf)
                sw.Write(txtStreetNameNB.Text & vbCrLf)
                sw.Write(txtStreetNameSB.Text & vbCrLf)
                sw.Write(txtStreetNameEB.Text & vbCrLf)
                sw.Write(txtStreetNameWB.Text & vbCrLf)
                ' UBound gives the period count and the 14 banks allocated by LoadGridToArray.
                ' Index 0 of each dimension is skipped.
                For iRow = 1 To UBound(gTMData, 1)
                    For iBank = 1 To UBound(gTMData, 2)
                        For iCol = 1 To 20
                            LegNumbers(iCol, LegIn, LegOut)
                            ' Filtering through fnUseThisMovement drops the even leg-out columns
                            ' except the U-turn column, and drops that one too when U-turns are
                            ' off. The four same-leg columns are always written.
                            If fnUseThisMovement(LegIn, LegOut) Then sw.Write(iRow & "," & iBank & "," & LegIn & "," & LegOut & "," & gTMData(iRow, iBank, LegIn, LegOut) & vbCrLf)
                        Next iCol
                    Next iBank
                Next iRow
            End Using
            MsgBox("PetraPro file exported successfully.")
        Catch
            Beep()
            MsgBox("Problem exporting PetraPro file. Contact Tech Support.")
        End Try

    End Sub
End Class
