' Exports this form's turn-count grids in three ways: the export grid is saved as an .xls file, a
' one-hour UTDF summary row is written as comma-delimited text, and a PetraPro .ppd text file is
' written. For PetraPro, the Cars and Trucks grids are first copied into gTMData, indexed by
' interval row, bank and leg pair; Bank3 and Bank4 are added when SP.Bank1Selected. LegNumbers
' turns each of the 20 grid columns into an inbound and outbound leg. For UTDF, the export-hour
' row is found in vaExpCountPad and CopyVolToUTDFGrid adds per-movement totals from four sheets
' into row 3 of vaUTDFData, so that row is zeroed before each run. Folder paths in SYS are kept
' with a trailing backslash so file names can be appended directly.
Imports FarPoint.Win

Partial Public Class frmExportTurnCountPad
    Inherits System.Windows.Forms.Form

    'Main array to hold ALL turn movements for VISSIM for a given roadway node...

    Private Sub LoadGridToArray()
        'Purpose: to load the grid data into a data array for writing to UTDF

        Dim LegIn, LegOut As Short
        Dim iCol, iBank, Col, TurnVol, CellCol As Short
        Dim NumBanks As Short
        ' LastRow is taken from Cars alone, so the Trucks, Bank3 and Bank4 grids must have no more
        ' rows than Cars for their rows to fit the array's first bound.
        Dim LastRow As Short = Cars.RowCount - 1
        Dim Row As Short

        ' Two banks (Cars, Trucks) normally, four when Bank1Selected adds Bank3 and Bank4. The
        ' bank count becomes gTMData's second bound, which Export2PetraPro reads back through
        ' UBound to decide how many banks to write.
        If SP.Bank1Selected Then NumBanks = 4 Else NumBanks = 2

        ' ReDim without Preserve discards earlier contents; legs are indexed 1 to 8, and row 0 and
        ' bank 0 are never filled.
        ReDim gTMData(LastRow, NumBanks, 8, 8)

        iBank = 1

        ' Row 0 of each grid is skipped, so gTMData's first index equals the grid row of the
        ' interval.
        For Row = 1 To Cars.RowCount - 1
            For iCol = 0 To 3
                For CellCol = 1 To 5
                    ' Each row has four five-column groups giving columns 1 to 20; for example
                    ' iCol 2 and CellCol 3 give column 13, which LegNumbers maps to leg 5 in and
                    ' leg 1 out.
                    Col = iCol * 5 + CellCol
                    LegNumbers(Col, LegIn, LegOut)
                    With Cars.Cells(Row, Col)
                        ' An empty cell counts as zero; any other value must convert to a Short or
                        ' CShort throws, which Export2PetraPro reports as a failed export.
                        If .Text = "" Then TurnVol = 0 Else TurnVol = CShort(.Value)
                        gTMData(Row, iBank, LegIn, LegOut) = TurnVol
                    End With
                Next CellCol
            Next iCol
        Next Row

        iBank = 2
        For Row = 1 To Trucks.RowCount - 1
            For iCol = 0 To 3
                For CellCol = 1 To 5
                    Col = iCol * 5 + CellCol
                    LegNumbers(Col, LegIn, LegOut)
                    With Trucks.Cells(Row, Col)
                        If .Text = "" Then TurnVol = 0 Else TurnVol = CShort(.Value)
                        gTMData(Row, iBank, LegIn, LegOut) = TurnVol
                    End With
                Next CellCol
            Next iCol
        Next Row

        If SP.Bank1Selected Then
            iBank = 3

            'iBank = 1 --> Cars
            'iBank = 2 --> Trucks
            For Row = 1 To Bank3.RowCount - 1
                For iCol = 0 To 3
                    For CellCol = 1 To 5
                        Col = iCol * 5 + CellCol
                        LegNumbers(Col, LegIn, LegOut)
                        With Bank3.Cells(Row, Col)
                            If .Text = "" Then TurnVol = 0 Else TurnVol = CShort(.Value)
                            gTMData(Row, iBank, LegIn, LegOut) = TurnVol
                        End With
                    Next CellCol
                Next iCol
            Next Row

            iBank = 4
            For Row = 1 To Bank4.RowCount - 1
                For iCol = 0 To 3
                    For CellCol = 1 To 5
                        Col = iCol * 5 + CellCol
                        LegNumbers(Col, LegIn, LegOut)
                        With Bank4.Cells(Row, Col)
                            If .Text = "" Then TurnVol = 0 Else TurnVol = CShort(.Value)
                            gTMData(Row, iBank, LegIn, LegOut) = TurnVol
                        End With
                    Next CellCol
                Next iCol
            Next Row
        End If
    End Sub


    ''' <summary>
    ''' Translates a grid column from 1 to 20 into an inbound and outbound leg between 1 and 8. The
    ''' inbound legs are 1, 3, 5 and 7, one for each five-column group, and the first column of each
    ''' group maps to the same leg in and out. For any other column neither output changes, so the
    ''' caller keeps its previous values; Col itself is never altered despite being ByRef.
    ''' </summary>
    Private Sub LegNumbers(ByRef Col As Short, ByRef LegIn As Short, ByRef LegOut As Short)
        Select Case Col
            Case 1
                LegIn = 1 : LegOut = 1
            Case 2
                LegIn = 1 : LegOut = 7
            Case 3
                LegIn = 1 : LegOut = 5
            Case 4
                LegIn = 1 : LegOut = 3
            Case 5
                LegIn = 1 : LegOut = 2
            Case 6
                LegIn = 3 : LegOut = 3
            Case 7
                LegIn = 3 : LegOut = 1
            Case 8
                LegIn = 3 : LegOut = 7
            Case 9
                LegIn = 3 : LegOut = 5
            Case 10
                LegIn = 3 : LegOut = 4
            Case 11
                LegIn = 5 : LegOut = 5
            Case 12
                LegIn = 5 : LegOut = 3
            Case 13
                LegIn = 5 : LegOut = 1
            Case 14
                LegIn = 5 : LegOut = 7
            Case 15
                LegIn = 5 : LegOut = 6
            Case 16
                LegIn = 7 : LegOut = 7
            Case 17
                LegIn = 7 : LegOut = 5
            Case 18
                LegIn = 7 : LegOut = 3
            Case 19
                LegIn = 7 : LegOut = 1
            Case 20
                LegIn = 7 : LegOut = 8
        End Select
    End Sub

    Private Sub Export2Excel()
        'Purpose: export grid results to Excel file

        If gProgramRunMode = eProgramRunMode.DemoMode Then
            MsgBox("Exporting is disabled in Demo Mode.")
            Exit Sub
        End If

        If gProgramRunMode = eProgramRunMode.Evaluation Then
            MsgBox("Exporting is disabled in Evaluation Mode.")
            Exit Sub
        End If

        ' Both run-mode checks above return before any SP or SYS field is touched.
        Dim OpResult As Boolean
        Dim FileName As String

        'Update Study Parameters grid --> needed for heading info to be written to Excel file
        UpdateStudyParmGrid()

        ' The trimmed text box values are stored back into SP and SYS, so they remain the current
        ' settings even if the save fails.
        SP.VideoFileName = Trim(txtFileName.Text)
        SYS.StudyFilePath = Trim(txtXLSFilePath.Text)

        ' StudyFilePath is expected to end with a backslash, as EditXLSExportPath stores it; a
        ' typed path without one is joined straight onto the file name.
        FileName = SYS.StudyFilePath & SP.VideoFileName & ".xls"
        ' SaveExcel signals success through its Boolean result, and grid headers are left out of
        ' the file.
        OpResult = vaExpCountPad.SaveExcel(FileName, FarPoint.Win.Spread.Model.IncludeHeaders.None)

        If OpResult Then
            MsgBox("Excel file exported successfully.")
        Else
            Beep()
            MsgBox("Problem exporting Excel file. Contact Tech Support.")
        End If

        ShowStatusMessage(eStatusMessage.BlankMsg)
    End Sub

    ''' <summary>
    ''' Returns 4 to 7 for the four recognised titles; any other title leaves the Short function
    ''' result at its default of 0.
    ''' </summary>
    Private Function fnOtherColOffset() As Short
        'Purpose: To determine offset of columns (reporting guide) 
        'for volumes corresponding to "Others" (Peds, Bikes, etc.)
        'depending on which is checked, Cars & Trucks is checked by default

        Select Case SP.OtherTitle
            Case "Peds"
                fnOtherColOffset = 4
            Case "Trucks"
                fnOtherColOffset = 5
            Case "Bikes"
                fnOtherColOffset = 6
            Case "U-Turns"
                fnOtherColOffset = 7
            Case Else
                'do nothing
        End Select
    End Function

    Private Sub EditXLSExportPath()
        'Purpose: get default folder path for saving Excel data file

        diaExportPath.SelectedPath = SYS.StudyFilePath
        ' Cancelling leaves StudyFilePath and the text box unchanged; on OK a backslash is
        ' appended so callers can add a file name directly.
        If diaExportPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            SYS.StudyFilePath = diaExportPath.SelectedPath & "\"
            txtXLSFilePath.Text = SYS.StudyFilePath
        End If
    End Sub

    Private Sub EditPetraProExportPath()
        'Purpose: get default folder path for saving Petra Pro data file

        diaExportPath.SelectedPath = SYS.PetraProFilePath
        ' Same pattern as the Excel path, but for the PetraPro folder and its text box.
        If diaExportPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            SYS.PetraProFilePath = diaExportPath.SelectedPath & "\"
            txtPetraProFilePath.Text = SYS.PetraProFilePath
        End If
    End Sub
    Private Sub Export2UTDF()
        'Purpose: export data to appropriate user-time-defined-format and save as comma-delimited text file that can be imported to VISSIM

        Dim ExportHour As Date
        ' CDate throws on text that is not a date or time, and the Catch turns that into a prompt
        ' before any grid is changed.
        Try
            ExportHour = CDate(txtExportHour.Text)

            If ExportHour < gdIntStartTime Then
                MsgBox("Export Hour must be after starting time of data.")
                txtExportHour.Focus()
                Exit Sub
            End If
        Catch
            MsgBox("Please check Export Hour entered.")
            txtExportHour.Focus()
            Exit Sub
        End Try

        Dim ExpData As Date
        Dim NoOfIntervals As Short
        Dim LastRowToCopy As Short
        Dim UTDFCol As Short
        Dim CountPadRow As Short

        'load starting time in hh:mm in UTDF grid
        With vaUTDFData.ActiveSheet
            ' Row 3 of vaUTDFData is the only data row: column 0 holds the study date, column 1
            ' the export hour, and columns 3 to 14 the twelve movement totals.
            .Cells(3, 0).Text = Format(SP.StartDate, "MM/dd/yyyy")
            .Cells(3, 1).Text = Format(ExportHour, "HH:mm")
        End With

        'number of records is either 4 (15-min interval) or 12 (5-min interval) or 60 (1-min interval)
        NoOfIntervals = 60 / SP.Interval

        'Check whether enough records exist from export hour to fill up UTDF??
        If vaExpCountPad.ActiveSheet.RowCount - 1 < NoOfIntervals Then LastRowToCopy = vaExpCountPad.ActiveSheet.RowCount - 1 Else LastRowToCopy = NoOfIntervals

        'reset grid...
        With vaUTDFData.ActiveSheet
            ' CopyVolToUTDFGrid adds into these cells, so they are zeroed first; otherwise volumes
            ' from a previous export would be added into this one.
            For UTDFCol = 3 To 14
                .Cells(3, UTDFCol).Value = 0
            Next UTDFCol
        End With

        Dim I As Integer
        Dim OpResult As Boolean
        Dim ExportFileName As String

        'Find start hour in export data
        With vaExpCountPad.ActiveSheet
            'Loop thru hours in time column
            CountPadRow = 1
            ' Searches from row 1 for the first row whose column 0 time equals ExportHour exactly;
            ' if no row matches, no file is written and no message appears.
            Do
                ExpData = CDate(.Cells(CountPadRow, 0).Text)

                ' The row count comes from NoOfIntervals = 60 / SP.Interval, so a 15-minute
                ' interval gives 4 rows and a 5-minute interval 12, capped at the data rows. With
                ' RowCount 10 and a match at row 8, 4 + 8 exceeds 10, so LastRowToCopy becomes 2
                ' and rows 8 and 9 are summed.
                If ExpData = ExportHour Then
                    'Check if LastRowToCopy exceeds data rowcount
                    If LastRowToCopy + CountPadRow > .RowCount Then LastRowToCopy = .RowCount - CountPadRow

                    If LastRowToCopy > 0 Then
                        ' Each pass adds one interval's volumes, so after the loop the UTDF row
                        ' holds totals over up to one hour.
                        For I = 0 To LastRowToCopy - 1
                            'copy vol from export sheet to UTFD for each row
                            CopyVolToUTDFGrid(CountPadRow + I, 14, 3)
                            CopyVolToUTDFGrid(CountPadRow + I, 13, 4)
                            CopyVolToUTDFGrid(CountPadRow + I, 12, 5)

                            CopyVolToUTDFGrid(CountPadRow + I, 4, 6)
                            CopyVolToUTDFGrid(CountPadRow + I, 3, 7)
                            CopyVolToUTDFGrid(CountPadRow + I, 2, 8)

                            CopyVolToUTDFGrid(CountPadRow + I, 19, 9)
                            CopyVolToUTDFGrid(CountPadRow + I, 18, 10)
                            CopyVolToUTDFGrid(CountPadRow + I, 17, 11)

                            CopyVolToUTDFGrid(CountPadRow + I, 9, 12)
                            CopyVolToUTDFGrid(CountPadRow + I, 8, 13)
                            CopyVolToUTDFGrid(CountPadRow + I, 7, 14)
                        Next I
                    End If

                    ' Unlike Export2Excel, the file name text is used untrimmed here, and the CSV
                    ' goes into StudyFilePath.
                    ExportFileName = SYS.StudyFilePath & txtFileName.Text & ".csv"
                    ' Rows end with a carriage return only, cells are separated by commas, and no
                    ' quote character is added.
                    OpResult = vaUTDFData.ActiveSheet.SaveTextFile(ExportFileName, FarPoint.Win.Spread.TextFileFlags.None, FarPoint.Win.Spread.Model.IncludeHeaders.None, vbCr, ",", "")

                    If OpResult = True Then
                        MsgBox("UTDF file exported successfully.")
                    Else
                        Beep()
                        MsgBox("Problem exporting UTDF file. Contact Tech Support.")
                    End If
                    ' Only the first matching row is exported.
                    Exit Do
                End If
                CountPadRow += 1
            Loop While CountPadRow < .RowCount
        End With

        ShowStatusMessage(eStatusMessage.BlankMsg)
    End Sub

    Private Sub CopyVolToUTDFGrid(ByVal RowHr As Short, ByVal ColOrig As Short, ByVal ColUTDF As Short)
        ' Always row 3, the only data row of the UTDF sheet.
        Dim RowUTDF As Short = 3
        Dim Vol As Integer

        With vaUTDFData.ActiveSheet
            'get existing value in UTDF grid and add to it from export grid
            Vol = .Cells(RowUTDF, ColUTDF).Value
        End With

        ' The same row and column are added from the Cars, Trucks, PedBank1 and PedBank2 sheets,
        ' so every class contributes to one total.
        With vaExpCountPad.Sheets(eTurnMovementClass.Cars)
            Vol += .Cells(RowHr, ColOrig).Value
        End With

        With vaExpCountPad.Sheets(eTurnMovementClass.Trucks)
            Vol += .Cells(RowHr, ColOrig).Value
        End With

        With vaExpCountPad.Sheets(eTurnMovementClass.PedBank1)
            Vol += .Cells(RowHr, ColOrig).Value
        End With

        With vaExpCountPad.Sheets(eTurnMovementClass.PedBank2)
            Vol += .Cells(RowHr, ColOrig).Value
        End With

        With vaUTDFData.ActiveSheet
            .Cells(RowUTDF, ColUTDF).Value = Vol
        End With
    End Sub

    ''' <summary>
    ''' Maps an eStatusMessage value to label text; BlankMsg and unrecognised values both hide the
    ''' label.
    ''' </summary>
    Private Sub ShowStatusMessage(ByVal MsgNum As Short)
        'Purpose: Display message on status line; for some procedures, it takes forever to execute and 
        'user wonders if anything is happening; so, provide message on screen

        Dim StatusMsg As String

        Select Case MsgNum
            Case eStatusMessage.BlankMsg
                StatusMsg = ""
            Case eStatusMessage.ExportingData
                StatusMsg = "Preparing data for export. Please wait..."
            Case eStatusMessage.ExportingDataComplete
                StatusMsg = "Data ready for export."
            Case Else
                StatusMsg = ""
        End Select

        If StatusMsg = "" Then
            lblStatus.Visible = False : lblStatus.Text = ""
        Else
            lblStatus.Visible = True : lblStatus.Text = StatusMsg
        End If
        ' DoEvents lets the form repaint so the label change shows at once, before the work that
        ' follows continues.
        System.Windows.Forms.Application.DoEvents()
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

    Private Sub btnCopyNB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyNB.Click
        txtStreetNameSB.Text = txtStreetNameNB.Text
    End Sub

    Private Sub btmCopyEB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmCopyEB.Click
        txtStreetNameWB.Text = txtStreetNameEB.Text
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Handles clicks on lblExcelFilePath.
    ''' </summary>
    Private Sub lblFilePath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExcelFilePath.Click
        If vaExpCountPad.Visible = True Then vaExpCountPad.Visible = False Else vaExpCountPad.Visible = False
    End Sub

    Private Sub btnExport2UTDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport2UTDF.Click
        Export2UTDF()
    End Sub

    ''' <summary>
    ''' Writes eight header lines from the Study Info text boxes, then one comma-separated line per
    ''' accepted movement for each interval and bank.
    ''' </summary>
    Private Sub Export2PetraPro()
        'Purpose: export turn movements to PetraPro data file (.ppd)

        If gProgramRunMode = cDemoMode Then
            MsgBox("Exporting is disabled in Demo Mode.")
            Exit Sub
        End If

        If gProgramRunMode = cEvalMode Then
            MsgBox("Exporting is disabled in Evaluation Mode.")
            Exit Sub
        End If

        Dim sFile As String
        Dim iRow, iBank, iCol, LegIn, LegOut As Short

        ' The trimmed values are stored in SP and SYS before the Try, so they persist even when
        ' writing fails.
        SP.VideoFileName = Trim(txtFileName.Text)
        SYS.PetraProFilePath = Trim(txtPetraProFilePath.Text)
        sFile = SYS.PetraProFilePath & SP.VideoFileName & ".ppd"

        Try
            ' Runs inside the Try so a cell that will not convert to Short is reported through the
            ' same failure message, and runs before the loops because they take their bounds from
            ' gTMData.
            LoadGridToArray()
            'Header lines in Study Info order, then one line per movement: interval,bank,leg in,leg out,volume
            Using sw As New System.IO.StreamWriter(sFile)
                sw.Write(txtStudyDate.Text & vbCrLf)
                sw.Write(txtStartTime.Text & vbCrLf)
                sw.Write(txtInterval.Text & vbCrLf)
                sw.Write(txtSiteCode.Text & vbCrLf)
                sw.Write(txtStreetNameNB.Text & vbCrLf)
                sw.Write(txtStreetNameSB.Text & vbCrLf)
                sw.Write(txtStreetNameEB.Text & vbCrLf)
                sw.Write(txtStreetNameWB.Text & vbCrLf)
                ' UBound on dimension 1 gives the last Cars row and on dimension 2 gives the 2 or
                ' 4 banks set by LoadGridToArray.
                For iRow = 1 To UBound(gTMData, 1)
                    For iBank = 1 To UBound(gTMData, 2)
                        For iCol = 1 To 20
                            LegNumbers(iCol, LegIn, LegOut)
                            ' Only movements accepted by fnUseThisMovement are written; for
                            ' example row 2, bank 1, column 13 gives the line "2,1,5,1," followed
                            ' by that volume.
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

        ShowStatusMessage(eStatusMessage.BlankMsg)
    End Sub


End Class
