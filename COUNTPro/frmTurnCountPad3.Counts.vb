Imports System.IO

Partial Public Class frmTurnCountPad3
    Inherits System.Windows.Forms.Form
    Implements PIEHid32Net.PIEDataHandler
    Implements PIEHid32Net.PIEErrorHandler

    ''' <summary>
    ''' Redraws the grid for interval IntNum. It resets fonts, hides columns 1-39, shows the checked
    ''' approaches, bolds the current interval and restyles the title rows. Interval IntNum occupies
    ''' rows IntNum*SP.NumBanks through IntNum*SP.NumBanks + NumBanks - 1; for example, IntNum 3
    ''' with 2 banks is rows 6 and 7.
    ''' </summary>
    Private Sub HighlightSelectedRowAndMovement(ByVal IntNum As Short)
        'IntNum is the row/time interval (0 first, 1 second, etc).
        Dim Change As Boolean = True
        'Set all rows to not bold
        Dim thisSheet As FarPoint.Win.Spread.SheetView = vaTurn2Data.ActiveSheet
        Dim Row As Short
        Dim Col As Short
        For Col = 1 To 39
            Dim thisCell As FarPoint.Win.Spread.Cell
            For Row = 0 To thisSheet.RowCount - 1
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.Font = gFontNormal
            Next Row
            thisSheet.SetColumnVisible(Col, False)
        Next Col

        'set row heights to 18
        For Row = 1 To thisSheet.RowCount - 1
            ' Row 0 is skipped and keeps its own height.
            thisSheet.Rows(Row).Height = 18
        Next

        'make SELECTED columns visible
        If chkNB.Checked = True Then Call HighlightAppr2(cNB)
        If chkSB.Checked = True Then Call HighlightAppr2(cSB)
        If chkEB.Checked = True Then Call HighlightAppr2(cEB)
        If chkWB.Checked = True Then Call HighlightAppr2(cWB)

        'make all cells other than Totals black
        Row = IntNum * SP.NumBanks
        For Col = 1 To 39
            ' Row is a multiple of NumBanks, so Row > 1 holds only when an earlier interval
            ' exists. Rows Row-1 down to Row-NumBanks are that interval.
            If Row > 1 Then
                Dim thisCell As FarPoint.Win.Spread.Cell
                thisCell = thisSheet.Cells(Row - 1, Col) 'bank 1
                thisCell.Font = gFontNormal
                thisCell = thisSheet.Cells(Row - 2, Col) 'bank 2
                thisCell.Font = gFontNormal
                If SP.NumBanks = 4 Then
                    thisCell = thisSheet.Cells(Row - 3, Col) 'bank 3
                    thisCell.Font = gFontNormal
                    thisCell = thisSheet.Cells(Row - 4, Col) 'bank 4
                    thisCell.Font = gFontNormal
                End If
            End If
        Next Col

        For Col = 10 To 39 Step 10
            Dim thisCell As FarPoint.Win.Spread.Cell
            thisCell = thisSheet.Cells(Row - 1, Col)
        Next

        thisSheet = Nothing

        'make the appropriate App/movement cells bold if movement is selected....this is the CURRENT time interval
        If chkNB.Checked = True Then Call InitSelectedAppr2(IntNum, cNB)
        If chkSB.Checked = True Then Call InitSelectedAppr2(IntNum, cSB)
        If chkEB.Checked = True Then Call InitSelectedAppr2(IntNum, cEB)
        If chkWB.Checked = True Then Call InitSelectedAppr2(IntNum, cWB)

        ' Runs last so the title rows get their colours and normal font back, even when IntNum is
        ' 0 and InitSelectedAppr2 bolded rows 0 to NumBanks-1.
        Call LoadBankTitles()

    End Sub

    ''' <summary>
    ''' Rows 0 to NumBanks-1 are title rows, highest bank on top: Bank 4, Bank 3, Trucks, Cars+ with
    ''' 4 banks, or Trucks, Cars+ with 2. Every interval starts at a multiple of NumBanks, so offset
    ''' k within an interval lines up with title row k. Columns 10, 20 and 30 are approach totals
    ''' and stay black.
    ''' </summary>
    Private Sub LoadBankTitles()
        Dim Row, Col As Short
        Dim thisCell As FarPoint.Win.Spread.Cell
        Dim thisSheet As FarPoint.Win.Spread.SheetView = vaTurn2Data.ActiveSheet

        'make title bank cells normal: one the same color as movements i col0 and the total col is the same color as the eit movements
        If SP.NumBanks = 4 Then
            'bank 4
            Row = 0
            Col = 0
            For Col = 0 To 39
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.BackColor = Color.DimGray
                thisCell.ForeColor = Color.White
                thisCell.Font = gFontNormal
            Next
            Col = 0
            thisCell = thisSheet.Cells(Row, Col)
            thisCell.Text = "Bank 4"
            For Col = 10 To 39 Step 10
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.BackColor = Color.Black
            Next
            'bank 3
            Row = 1
            Col = 0
            For Col = 0 To 39
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.BackColor = Color.DimGray
                thisCell.ForeColor = Color.White
                thisCell.Font = gFontNormal
            Next
            Col = 0
            thisCell = thisSheet.Cells(Row, Col)
            thisCell.Text = "Bank 3"
            For Col = 10 To 39 Step 10
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.BackColor = Color.Black
            Next
            'bank 2
            Row = 2
            Col = 0
            For Col = 0 To 39
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.BackColor = Color.DimGray
                thisCell.ForeColor = Color.White
                thisCell.Font = gFontNormal
            Next
            Col = 0
            thisCell = thisSheet.Cells(Row, Col)
            thisCell.Text = "Trucks"
            For Col = 10 To 39 Step 10
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.BackColor = Color.Black
            Next
            'bank 1
            Row = 3
            Col = 0
            For Col = 0 To 39
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.BackColor = Color.DimGray
                thisCell.ForeColor = Color.White
                thisCell.Font = gFontNormal
            Next
            Col = 0
            thisCell = thisSheet.Cells(Row, Col)
            thisCell.Text = "Cars+"
            For Col = 10 To 39 Step 10
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.BackColor = Color.Black
            Next
        Else
            'bank 2
            Row = 0
            Col = 0
            For Col = 0 To 39
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.BackColor = Color.DimGray
                thisCell.ForeColor = Color.White
                thisCell.Font = gFontNormal
            Next
            Col = 0
            thisCell = thisSheet.Cells(Row, Col)
            thisCell.Text = "Trucks"
            For Col = 10 To 39 Step 10
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.BackColor = Color.Black
            Next
            'bank 1
            Row = 1
            Col = 0
            For Col = 0 To 39
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.BackColor = Color.DimGray
                thisCell.ForeColor = Color.White
                thisCell.Font = gFontNormal
            Next
            Col = 0
            thisCell = thisSheet.Cells(Row, Col)
            thisCell.Text = "Cars+"
            For Col = 10 To 39 Step 10
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.BackColor = Color.Black
            Next
        End If
        thisSheet = Nothing
    End Sub

    ''' <summary>
    ''' Shows columns Appr+1 to Appr+5. Appr+1 appears only when bikes or peds are on, and Appr+5
    ''' only when U-turns are on. Appr itself is the totals column and is shown only when Appr &gt;
    ''' 0, since column 0 holds the bank titles. For example, Appr 20 with bikes and peds off and
    ''' U-turns on shows columns 20 and 22-25.
    ''' </summary>
    Private Sub HighlightAppr2(ByRef Appr As Short)
        Dim StartCol, EndCol, HeadCol, Col, Row As Short
        Dim thisCell As FarPoint.Win.Spread.Cell

        'find out what columns to show
        If chkBikes.Checked = False And chkPeds.Checked = False Then StartCol = Appr + 2 Else StartCol = Appr + 1
        If chkUTurns.Checked = False Then EndCol = Appr + 4 Else EndCol = Appr + 5

        Dim thisSheet As FarPoint.Win.Spread.SheetView
        thisSheet = vaTurn2Data.ActiveSheet
        'make columns visible
        For Col = StartCol To EndCol
            For Row = 0 To thisSheet.RowCount - 1
                thisCell = thisSheet.Cells(Row, Col)
            Next
            thisSheet.SetColumnVisible(Col, True)
        Next

        'show totals column
        If Appr > 0 Then thisSheet.SetColumnVisible(Appr, True)

        thisSheet = Nothing

    End Sub

    ''' <summary>
    ''' Bolds the visible cells of approach Appr for interval IntNum and writes 0 into blank ones.
    ''' It then blanks column Appr+1 at offset 0 when bikes are off and at offset 1 when peds are
    ''' off. With 4 banks, the rows at offsets 2 and 3 keep their zeros.
    ''' </summary>
    Private Sub InitSelectedAppr2(ByVal IntNum As Short, ByVal Appr As Short)
        'changed to add 2 blank screen lines for min/sec and video time, and then individual rows for each bank...
        'so rowindex is a bit different
        Dim RowIndexStart, rowIndexEnd As Short 'rowIndex as used to store the number of rows in 1 time int (2 for 2 banks, 4 for 4 banks
        Dim StartCol, EndCol, HeadCol, Col As Short
        Dim Bank As Short
        Dim thisCell As FarPoint.Win.Spread.Cell

        'what time interval are we in?
        RowIndexStart = IntNum * SP.NumBanks '2 banks for Turns

        'find out what columns to show bold...
        If chkBikes.Checked = False And chkPeds.Checked = False Then StartCol = Appr + 2 Else StartCol = Appr + 1
        If chkUTurns.Checked = False Then EndCol = Appr + 4 Else EndCol = Appr + 5

        Dim thisSheet As FarPoint.Win.Spread.SheetView
        thisSheet = vaTurn2Data.ActiveSheet
        'make the appropriate rows bold to show that the data is included
        For Col = StartCol To EndCol
            For Bank = 0 To SP.NumBanks - 1
                thisCell = thisSheet.Cells(RowIndexStart + Bank, Col)
                thisCell.Font = gFontActive
                thisCell.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                'for all appr,col,row combinations, if there is no content, then put in "0" so when modifsaveterdata runs, it will pick it up
                If thisCell.Text = "" Then
                    thisCell.Text = "0"
                End If
            Next
        Next

        If chkBikes.Checked = False Then
            'delete zeroes in BIKES column
            Col = Appr + 1
            thisCell = thisSheet.Cells(RowIndexStart, Col)
            thisCell.Text = ""
        End If
        If chkPeds.Checked = False Then
            'delete zeroes in PEDS column
            Col = Appr + 1
            thisCell = thisSheet.Cells(RowIndexStart + 1, Col)
            thisCell.Text = ""
        End If
        thisSheet = Nothing
    End Sub

    Private Sub ProcessOopsKey()
        Dim Col As Short
        Dim Bank As Short
        Dim Row As Short
        Dim thisCell As FarPoint.Win.Spread.Cell
        ' -1 means nothing to undo. It is set back to -1 after every undo, so a second Oops in a
        ' row only beeps.
        If gLastKeyPressed = -1 Then
            Beep()
            Exit Sub
        End If
        Dim thisSheet As FarPoint.Win.Spread.SheetView
        thisSheet = vaTurn2Data.ActiveSheet
        Dim RowIndex As Short
        RowIndex = gCurIntNum * SP.NumBanks
        ' The cell is re-derived from gLastKeyPressed and the current gCurIntNum. The decrement
        ' therefore goes to the rows of the interval that is current now, not the one current at
        ' the key press.
        GridRowCol(gLastKeyPressed, Bank, Col)

        If SP.NumBanks = 4 Then
            'this is complicated. Told that one cell was incremented, should we decrement?
            If gbLastKeyWasBanked Then
                If Bank = 1 Then Row = RowIndex + 1
                If Bank = 0 Then Row = RowIndex + 0
            Else
                If Bank = 1 Then Row = RowIndex + 3
                If Bank = 0 Then Row = RowIndex + 2
            End If
            ' Col 0 means the key matched no cell.
            If Col > 0 Then
                thisCell = thisSheet.Cells(Row, Col)
                If thisCell.Value > 0 Then thisCell.Value = (thisCell.Value - 1)
            End If
        Else
            If Col > 0 Then
                thisCell = thisSheet.Cells(RowIndex + Bank, Col)
                ' A count never goes below 0. In 2-bank mode a cell that is 0 or blank is written
                ' as 0, while the 4-bank branch leaves it as it is.
                If thisCell.Value > 0 Then
                    thisCell.Value = (thisCell.Value - 1)
                Else
                    thisCell.Value = 0
                End If
            End If
        End If

        thisSheet = Nothing
        gLastKeyPressed = -1
        gbLastKeyWasBanked = False
    End Sub


    Private Sub UpdateCountInGrid(ByVal KeyVal As Short)
        Dim Col As Short
        Dim Bank As Short
        Dim Row As Short
        Dim thisCell As FarPoint.Win.Spread.Cell
        Dim thisSheet As FarPoint.Win.Spread.SheetView
        thisSheet = vaTurn2Data.ActiveSheet
        Dim RowIndex As Short
        RowIndex = gCurIntNum * SP.NumBanks

        ' With 4 banks, gbBank1Enabled picks the upper row pair of the interval (offsets 0 and 1)
        ' instead of the lower pair (2 and 3). gbLastKeyWasBanked records which pair was used so
        ' ProcessOopsKey can decrement the same row.
        GridRowCol(KeyVal, Bank, Col)

        If SP.NumBanks = 4 Then
            'For cars + bike movements, we press the bank twice, shold only be one count in the grid
            'For trucks+peds only 1 press needed. For cars+bikes, press 2. So only count the SECOND press if in the same time interval
            If gbBank1Enabled Then
                If Bank = 1 Then Row = RowIndex + 1
                If Bank = 0 Then Row = RowIndex + 0
                gbLastKeyWasBanked = True
            Else    'bank1 is not active currently, so the bank3 keyvals were pressed and shounl be cars, bikes, or UTurns
                If Bank = 1 Then Row = RowIndex + 3
                If Bank = 0 Then Row = RowIndex + 2
                gbLastKeyWasBanked = False
            End If
            If Col > 0 Then
                thisCell = thisSheet.Cells(Row, Col)
                thisCell.Value = thisCell.Value + 1
            End If
            ' Cleared after every key in 4-bank mode, whether or not the key matched a cell, so it
            ' applies to one count only.
            gbBank1Enabled = False
        Else
            If Col > 0 Then
                thisCell = thisSheet.Cells(RowIndex + Bank, Col)
                thisCell.Value = thisCell.Value + 1
            End If
        End If

        thisSheet = Nothing
    End Sub

    ''' <summary>
    ''' Maps key code K to the cell it counts: Bank 0 or 1 and a fixed column. Offset 1 from the
    ''' approach is bikes (bank 0) or peds (bank 1), and offset 5 is U-turns. Bank and Col are left
    ''' as passed when no case matches or when that optional movement is off. Callers pass locals
    ''' that are still 0, so Col stays 0 and nothing is counted. No code is listed under two
    ''' approaches, so the order of the four blocks does not matter.
    ''' </summary>
    Private Sub GridRowCol(ByVal K As Short, ByRef Bank As Short, ByRef Col As Short)
        Dim ua, ub, uc, ud As Short 'OMT

        'Sets Bank and Col to correspond to which cell on the grid should be incremented
        'BANK 1 (keys from Bank2 KeyDefs)
        If chkSB.Checked = True Then   'SB (columns 1-5)
            Select Case K
                Case 53
                    If chkBikes.Checked = True Then
                        Bank = 0
                        Col = 1
                    End If
                Case 54
                    Bank = 0
                    Col = 2
                Case 55
                    Bank = 0
                    Col = 3
                Case 56
                    Bank = 0
                    Col = 4
                Case 52
                    If chkUTurns.Checked = True Then
                        Bank = 0
                        Col = 5
                    End If
                Case 84, 116
                    If chkPeds.Checked = True Then
                        Bank = 1
                        Col = 1
                    End If
                Case 89, 121
                    Bank = 1
                    Col = 2
                Case 85, 117
                    Bank = 1
                    Col = 3
                Case 73, 105
                    Bank = 1
                    Col = 4
                Case 82, 114
                    If chkUTurns.Checked = True Then
                        Bank = 1
                        Col = 5
                    End If
            End Select
        End If

        If chkWB.Checked = True Then   'WB (columns 11-15)
            Select Case K
                Case 48
                    If chkBikes.Checked = True Then
                        Bank = 0
                        Col = 11
                    End If
                Case 80, 112
                    Bank = 0
                    Col = 12
                Case 58, 59
                    Bank = 0
                    Col = 13
                Case 47, 63
                    Bank = 0
                    Col = 14
                Case 75, 107
                    If chkUTurns.Checked = True Then
                        Bank = 0
                        Col = 15
                    End If
                ' Bank becomes 1 here even when peds are off. Col stays 0, so the key still counts
                ' nothing.
                Case 57
                    Bank = 1
                    If chkPeds.Checked = True Then
                        Col = 11
                    End If
                Case 79, 111
                    Bank = 1
                    Col = 12
                Case 76, 108
                    Bank = 1
                    Col = 13
                Case 46, 62
                    Bank = 1
                    Col = 14
                Case 44, 60
                    If chkUTurns.Checked = True Then
                        Bank = 1
                        Col = 15
                    End If
            End Select
        End If

        If chkNB.Checked = True Then   'NB (columns 21-25)
            Select Case K
                Case 74, 106
                    If chkBikes.Checked = True Then
                        Bank = 0
                        Col = 21
                    End If
                Case 72, 104
                    Bank = 0
                    Col = 22
                Case 71, 103
                    Bank = 0
                    Col = 23
                Case 70, 102
                    Bank = 0
                    Col = 24
                Case 68, 100
                    If chkUTurns.Checked = True Then
                        Bank = 0
                        Col = 25
                    End If
                Case 77, 109
                    If chkPeds.Checked = True Then
                        Bank = 1
                        Col = 21
                    End If
                Case 78, 110
                    Bank = 1
                    Col = 22
                Case 66, 98
                    Bank = 1
                    Col = 23
                Case 86, 118
                    Bank = 1
                    Col = 24
                Case 67, 99
                    If chkUTurns.Checked = True Then
                        Bank = 1
                        Col = 25
                    End If
            End Select
        End If


        If chkEB.Checked = True Then   'EB (columns 31-35)
            Select Case K
                Case 88, 120
                    If chkBikes.Checked = True Then
                        Bank = 0
                        Col = 31
                    End If
                Case 83, 115
                    Bank = 0
                    Col = 32
                Case 87, 119
                    Bank = 0
                    Col = 33
                Case 50
                    Bank = 0
                    Col = 34
                Case 69, 101
                    If chkUTurns.Checked = True Then
                        Bank = 0
                        Col = 35
                    End If
                Case 90, 122
                    If chkPeds.Checked = True Then
                        Bank = 1
                        Col = 31
                    End If
                Case 65, 97
                    Bank = 1
                    Col = 32
                Case 81, 113
                    Bank = 1
                    Col = 33
                Case 49
                    Bank = 1
                    Col = 34
                Case 51
                    If chkUTurns.Checked = True Then
                        Bank = 1
                        Col = 35
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Writes the study as text, one value per line; the line order is the file layout, so adding
    ''' or moving a line shifts every field after it. With bSaveTempMode, the dialog and message box
    ''' are skipped and the file is always SYS.PCTASFilePath &amp; "Temp.pct", replaced if present.
    ''' Cancelling the dialog returns before SP is changed or anything is written.
    ''' </summary>
    Private Sub SavePCTASStudy(ByVal bSaveTempMode As Boolean)
        'bTempMode is set True when this sub is called via Playback(outofpb=true) so it won't write the -done file etc

        Dim f As System.IO.StreamWriter
        Dim sFullFilePathName As String
        Dim i, j, Col, Row As Short
        Dim FrameID As String

        diaSaveStudy.InitialDirectory = SYS.PCTASFilePath
        diaSaveStudy.Filter = "COUNTpro Study Files|*.pct"
        Dim S As FileStream

        'set the standard stuff for both save modes
        If bSaveTempMode = False Then
            If diaSaveStudy.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            sFullFilePathName = diaSaveStudy.FileName
        Else
            sFullFilePathName = SYS.PCTASFilePath & "Temp.pct"
            If System.IO.File.Exists(sFullFilePathName) Then
                System.IO.File.Delete(sFullFilePathName)
            End If
        End If

        SP.PCTASFilename = System.IO.Path.GetFileName(sFullFilePathName)
        SP.PCTVersion = "1.2"
        SP.StudyType = 2
        SP.CurrentTemplate = "Turn Count CountPad"
        FrameID = DateTimePicker1.Text
        SP.StartDate = fnToDate(FrameID)
        SP.StartTime = gdOrigStartTime
        SP.VideoDuration = fnVidNumSecs(lblDuration.Text) 'find out the duration of the video

        'set interval
        Dim sInt As String = ""
        c = cmbStudyInterval
        ReadText(sInt) 'finds the text in the control and changes it to lowercase
        If sInt <> "" Then
            ' CInt throws on text that is not a number. Blank text falls back to 15.
            SP.Interval = CInt(sInt)
        Else
            SP.Interval = 15
        End If
        'set the original zoom level back
        If SP.CurZoom = 0 Then SP.CurZoom = 10
        SP.OtherTitle = gsOtherMovementTitle
        SP.CurVideoTime = lblVideoTime.Text

        SP.NBSelected = chkNB.Checked
        SP.SBSelected = chkSB.Checked
        SP.EBSelected = chkEB.Checked
        SP.WBSelected = chkWB.Checked
        SP.NWBSelected = False
        SP.SWBSelected = False
        SP.NEBSelected = False
        SP.SEBSelected = False
        SP.UTurnSelected = chkUTurns.Checked
        SP.BikesSelected = chkBikes.Checked
        SP.PedsSelected = chkPeds.Checked

        If SP.OtherTitle = "" Then SP.OtherTitle = "None"

        SP.Bank1Selected = chkBank34.Checked  '="Should we count in BANK3/4?"
        'These aren't being used, but need to be false
        SP.Bank2Selected = False
        SP.Bank3Selected = False
        SP.Bank4Selected = False

        SP.NumColsInGrid = vaTurn2Data.ActiveSheet.ColumnCount
        SP.NumRowsInGrid = vaTurn2Data.ActiveSheet.RowCount

        ' NumBanks is set from the checkbox here, before NumIntervals uses it. For example, 66
        ' rows with 2 banks gives (66 - 2) / 2 = 32 intervals.
        If SP.Bank1Selected = True Then SP.NumBanks = 4 Else SP.NumBanks = 2

        'number of levels = number of time intervals. See below (turncountdata)
        SP.NumIntervals = (vaTurn2Data.ActiveSheet.RowCount - SP.NumBanks) / SP.NumBanks

        S = New FileStream(sFullFilePathName, FileMode.Create)
        f = New StreamWriter(S)

        'Write each line to the file
        f.Write(SP.PCTVersion & vbCrLf)
        f.Write(fnPathName(SP.VideoFileFullPath) & vbCrLf)

        If PL.NumFilesInPlaylist > 1 Then
            f.Write(CStr(PL.NumFilesInPlaylist) & vbCrLf)
            Dim sFName As String
            For i = 1 To PL.NumFilesInPlaylist
                sFName = PL.FileName(i)
                f.Write(sFName & vbCrLf)
            Next i
            f.Write(Trim(Str(PL.CurVideoNum)) & vbCrLf)
        Else
            f.Write("1" & vbCrLf)
            ' In the single-file case PL.FileName is replaced by this video's name alone, so the
            ' playlist array holds one entry after saving.
            ReDim PL.FileName(1)
            PL.FileName(1) = System.IO.Path.GetFileName(SP.VideoFileFullPath)
            f.Write(PL.FileName(1) & vbCrLf)
            f.Write("1" & vbCrLf)
        End If
        f.Write(Format(SP.StartDate, fnDateMask) & vbCrLf)
        f.Write(Format(SP.StartTime, "HH:mm:ss") & vbCrLf)
        ' With these "#" masks a zero value writes an empty line.
        f.Write(Format(SP.VideoDuration, "#####") & vbCrLf)
        f.Write(Format(SP.CurZoom, "#.#") & vbCrLf)
        f.Write(Format(SP.PlaybackSpeed, "##.#") & vbCrLf)
        f.Write(Format(SP.CurVideoTime, "HH:mm:ss") & vbCrLf)
        f.Write(Format(SP.StudyType, "#") & vbCrLf)
        f.Write(Format(SP.Interval, "##") & vbCrLf)
        f.Write(Format(SP.NumIntervals, "####") & vbCrLf)
        f.Write(SP.OtherTitle & vbCrLf)

        ' Booleans are written as the text True or False.
        f.Write(SP.NBSelected & vbCrLf)
        f.Write(SP.SBSelected & vbCrLf)
        f.Write(SP.EBSelected & vbCrLf)
        f.Write(SP.WBSelected & vbCrLf)
        f.Write(SP.NWBSelected & vbCrLf)
        f.Write(SP.SWBSelected & vbCrLf)
        f.Write(SP.NEBSelected & vbCrLf)
        f.Write(SP.SEBSelected & vbCrLf)

        f.Write(SP.Bank1Selected & vbCrLf)
        f.Write(SP.Bank2Selected & vbCrLf)
        f.Write(SP.Bank3Selected & vbCrLf)
        f.Write(SP.Bank4Selected & vbCrLf)

        f.Write(SP.ApprOpt1Selected & vbCrLf)
        f.Write(SP.ApprOpt2Selected & vbCrLf)
        f.Write(SP.ApprOpt3Selected & vbCrLf)
        f.Write(SP.ApprOpt4Selected & vbCrLf)
        f.Write(SP.CurrentTemplate & vbCrLf)

        f.Write(SP.UTurnSelected & vbCrLf)
        f.Write(SP.BikesSelected & vbCrLf)
        f.Write(SP.PedsSelected & vbCrLf)

        f.Write(SP.GridStartTime & vbCrLf)
        f.Write(SP.NumColsInGrid & vbCrLf)
        f.Write(SP.NumRowsInGrid & vbCrLf)
        f.Write(SP.NumBanks & vbCrLf)

        Dim thisCell As FarPoint.Win.Spread.Cell
        Dim sCellText As String
        Dim thisSheet As FarPoint.Win.Spread.SheetView
        thisSheet = vaTurn2Data.ActiveSheet
        'This only works because the file has an actual header row and the datarows START with RowIndex 2
        For j = SP.NumBanks To vaTurn2Data.ActiveSheet.RowCount - 1
            For Col = 1 To vaTurn2Data.ActiveSheet.ColumnCount - 1
                thisCell = thisSheet.Cells(j, Col)
                sCellText = thisCell.Text
                f.Write(sCellText & ",")
            Next Col
            f.Write(vbCrLf)
        Next j
        thisSheet = Nothing

        'Close the file
        f.Close()
        S.Close()

        If bSaveTempMode = False Then MsgBox("Current Study Saved")
    End Sub

    ''' <summary>
    ''' Tries the current culture first, then "MM/dd/yy" with en-US and then en-CA. If all fail it
    ''' returns Now, so it never throws and unreadable picker text is saved as the current date and
    ''' time.
    ''' </summary>
    Private Function fnToDate(ByVal sD As String) As DateTime
        ' Returns sD (used in this module as proper date format for SP.whatever)
        ' ASSUMES sD is a string format of a date that may have swapped month/day
        'tries 2 formats : 1="June 16, 11" and 2="06/16/11". The USA locale c2 need "07/05/2012", so a fnToDate is needed
        'to paste into the date control and format it approps.

        Dim cInfo1 As New System.Globalization.CultureInfo("en-US") 'set as chartwise format to parse

        'let's try with US as is, and if that doesnt throw an exception, then we're set for one format
        Try
            fnToDate = Date.Parse(sD)
        Catch
            Try
                fnToDate = Date.ParseExact(sD, "MM/dd/yy", cInfo1)
            Catch
                Try
                    Dim cInfo2 As New System.Globalization.CultureInfo("en-CA") 'set as chartwise format to parse
                    fnToDate = Date.ParseExact(sD, "MM/dd/yy", cInfo2)
                Catch ex As Exception
                    fnToDate = Now
                End Try
            End Try
        End Try

    End Function
    ''' <summary>
    ''' Uses the same order as fnToDate, but On Error GoTo 0 before the last attempt lets that
    ''' failure reach the caller instead of falling back to Now.
    ''' </summary>
    Private Function fnToDate2(ByVal sD As String) As DateTime
        ' Returns sD (used in this module as proper date format for SP.whatever)
        ' ASSUMES sD is a string format of a date that may have swapped month/day

        Dim cInfo1 As New System.Globalization.CultureInfo("en-US") 'standard loc date format
        Dim cInfo2 As New System.Globalization.CultureInfo("en-CA") 'standard loc date format

        On Error GoTo L0
        fnToDate2 = Date.Parse(sD)
        Exit Function

L0:     On Error GoTo -1
        On Error GoTo L1
        fnToDate2 = Date.ParseExact(sD, "MM/dd/yy", cInfo1)
        Exit Function

L1:     On Error GoTo 0
        fnToDate2 = Date.ParseExact(sD, "MM/dd/yy", cInfo2)
        Exit Function

    End Function
End Class
