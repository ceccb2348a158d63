' Maintains the turn-count grid of the count-pad form and the video controls around it. Grid rows
' come in groups of SP.NumBanks: 4 when the extra banks are on, otherwise 2. The first group holds
' the title rows drawn by LoadBankTitles, and interval N uses rows N*NumBanks onward. Approaches
' sit in blocks of ten columns starting at 0, 10, 20 and 30. GridRowCol maps each counting key to
' a bank offset and a column, UpdateCountInGrid adds one there, and ProcessOopsKey can take that
' count back using the banked flag the increment recorded. Playback speed is held as a slider
' value equal to twice the rate, and SavePCTASStudy writes the settings and grid to a line-based
' .pct text file, either through a dialog or as Temp.pct when a study stops.
Imports System.IO

Partial Public Class frmTurnCountPad2
    Inherits Form

    ''' <summary>
    ''' Styles the title rows at the top of the grid, one row per bank, with columns 0-39 gray with
    ''' white text, the label in column 0, and black cells at columns 10, 20 and 30 where one
    ''' approach block ends and the next begins. With four banks rows 0-3 read Bank 4, Bank 3,
    ''' Trucks, Cars+; otherwise rows 0-1 read Trucks, Cars+.
    ''' </summary>
    Private Sub LoadBankTitles()
        Dim iRow As Short
        Dim iColumn As Short
        Dim curCell As FarPoint.Win.Spread.Cell

        With vaTurn2Data.ActiveSheet

            ' The four-row layout is drawn only when SP.NumBanks is exactly 4; any other value
            ' gets the two-row layout.
            If SP.NumBanks = 4 Then

                'bank 4 titles
                iRow = 0
                For iColumn = 0 To 39
                    curCell = .Cells(iRow, iColumn)
                    curCell.BackColor = Color.DimGray
                    curCell.ForeColor = Color.White
                    curCell.Font = gFontNormal
                Next
                iColumn = 0
                curCell = .Cells(iRow, iColumn)
                curCell.Text = "Bank 4"
                ' Step 10 from 10 visits columns 10, 20 and 30, so column 0 keeps its label
                ' colors.
                For iColumn = 10 To 39 Step 10
                    curCell = .Cells(iRow, iColumn)
                    curCell.BackColor = Color.Black
                Next

                'bank 3 titles
                iRow = 1
                For iColumn = 0 To 39
                    curCell = .Cells(iRow, iColumn)
                    curCell.BackColor = Color.DimGray
                    curCell.ForeColor = Color.White
                    curCell.Font = gFontNormal
                Next
                iColumn = 0
                curCell = .Cells(iRow, iColumn)
                curCell.Text = "Bank 3"
                For iColumn = 10 To 39 Step 10
                    curCell = .Cells(iRow, iColumn)
                    curCell.BackColor = Color.Black
                Next

                'trucks titles
                iRow = 2
                For iColumn = 0 To 39
                    curCell = .Cells(iRow, iColumn)
                    curCell.BackColor = Color.DimGray
                    curCell.ForeColor = Color.White
                    curCell.Font = gFontNormal
                Next
                iColumn = 0
                curCell = .Cells(iRow, iColumn)
                curCell.Text = "Trucks"
                For iColumn = 10 To 39 Step 10
                    curCell = .Cells(iRow, iColumn)
                    curCell.BackColor = Color.Black
                Next

                'cars+ titles
                iRow = 3
                For iColumn = 0 To 39
                    curCell = .Cells(iRow, iColumn)
                    curCell.BackColor = Color.DimGray
                    curCell.ForeColor = Color.White
                    curCell.Font = gFontNormal
                Next
                iColumn = 0
                curCell = .Cells(iRow, iColumn)
                curCell.Text = "Cars+"
                'black cells separate the approaches
                For iColumn = 10 To 39 Step 10
                    curCell = .Cells(iRow, iColumn)
                    curCell.BackColor = Color.Black
                Next
            Else
                'trucks titles
                iRow = 0
                For iColumn = 0 To 39
                    curCell = .Cells(iRow, iColumn)
                    curCell.BackColor = Color.DimGray
                    curCell.ForeColor = Color.White
                    curCell.Font = gFontNormal
                Next
                iColumn = 0
                curCell = .Cells(iRow, iColumn)
                curCell.Text = "Trucks"
                'black cells separate the approaches
                For iColumn = 10 To 39 Step 10
                    curCell = .Cells(iRow, iColumn)
                    curCell.BackColor = Color.Black
                Next

                'cars+ titles
                iRow = 1
                For iColumn = 0 To 39
                    curCell = .Cells(iRow, iColumn)
                    curCell.BackColor = Color.DimGray
                    curCell.ForeColor = Color.White
                    curCell.Font = gFontNormal
                Next
                iColumn = 0
                curCell = .Cells(iRow, iColumn)
                curCell.Text = "Cars+"
                'black cells separate the approaches
                For iColumn = 10 To 39 Step 10
                    curCell = .Cells(iRow, iColumn)
                    curCell.BackColor = Color.Black
                Next
            End If
        End With    'vaTurn2Data.ActiveSheet
    End Sub

    ''' <summary>
    ''' Makes one approach's columns visible; Appr is the block's first column (0, 10, 20 or 30).
    ''' The range starts at Appr+1, the shared bikes/peds column, only when bikes or peds are
    ''' counted, and ends at Appr+5 only with U-turns. The block's own separator column is shown
    ''' too, except for Appr 0, whose column 0 holds the bank labels. Example: Appr 20 with peds on
    ''' and U-turns off shows columns 21-24 and column 20.
    ''' </summary>
    Private Sub HighlightAppr2(ByRef Appr As Short)
        Dim iRow As Short
        Dim StartColumn As Short
        Dim iColumn As Short
        Dim EndColumn As Short
        Dim curCell As FarPoint.Win.Spread.Cell

        'calc start and end columns for each appr

        'if neither bikes nor peds are counted, skip the first column
        If chkBikes.Checked = False And chkPeds.Checked = False Then
            ' Example: Appr 10 with neither bikes nor peds starts at column 12.
            StartColumn = Appr + 2
        Else
            StartColumn = Appr + 1
        End If

        'is u-turn flag true?, if so end with u-turns
        If chkUTurns.Checked = False Then
            EndColumn = Appr + 4
        Else
            EndColumn = Appr + 5
        End If

        With vaTurn2Data.ActiveSheet

            For iColumn = StartColumn To EndColumn
                For iRow = 0 To .RowCount - 1
                    curCell = .Cells(iRow, iColumn)
                Next
                .SetColumnVisible(iColumn, True)
            Next

            'show the appr column
            If Appr > 0 Then .SetColumnVisible(Appr, True)

        End With    'With vaTurn2Data.ActiveSheet

    End Sub

    ''' <summary>
    ''' Readies one interval of one approach for counting, using the same column range as
    ''' HighlightAppr2. The interval's rows start at IntNum*SP.NumBanks, so interval 1 with two
    ''' banks uses rows 2-3. Every cell in the range gets the active font, and any blank cell
    ''' becomes "0", giving the increments in UpdateCountInGrid a numeric start.
    ''' </summary>
    Private Sub InitSelectedAppr2(ByVal IntNum As Short, ByVal Appr As Short)
        'initialize all blank cells in selected app

        Dim StartRow As Short
        Dim StartColumn As Short
        Dim iColumn As Short
        Dim EndColumn As Short
        Dim curCell As FarPoint.Win.Spread.Cell
        Dim iRow As Short

        'calc start and end columns for each appr

        StartRow = IntNum * SP.NumBanks

        'if neither bikes nor peds are counted, skip the first column
        If chkBikes.Checked = False And chkPeds.Checked = False Then
            StartColumn = Appr + 2
        Else
            StartColumn = Appr + 1
        End If

        'is u-turn flag true?, if so end with u-turns
        If chkUTurns.Checked = False Then
            EndColumn = Appr + 4
        Else
            EndColumn = Appr + 5
        End If

        With vaTurn2Data.ActiveSheet

            For iColumn = StartColumn To EndColumn
                ' Covers all bank rows of the interval: 4 rows in the four-bank layout, 2
                ' otherwise.
                For iRow = 0 To SP.NumBanks - 1
                    curCell = .Cells(StartRow + iRow, iColumn)
                    curCell.Font = gFontActive
                    If curCell.Text = "" Then
                        curCell.Text = "0"
                    End If
                Next
            Next

            'clear the bikes cell when bikes are not counted
            If chkBikes.Checked = False Then
                ' Column Appr+1 is shared: the group's first row holds bikes and the second holds
                ' peds, matching bank offsets 0 and 1 in GridRowCol. With bikes off but peds on,
                ' the loop above has just written 0 into the bikes cell, and this blanks it again.
                iColumn = Appr + 1
                curCell = .Cells(StartRow, iColumn)
                curCell.BackColor = Color.LightCyan
                curCell.ForeColor = Color.Black
                curCell.Text = ""
            End If

            'clear the peds cell when peds are not counted
            If chkPeds.Checked = False Then
                ' Likewise with peds off but bikes on, the 0 just written to the peds cell is
                ' removed; with both off the column was never filled and both cells are blanked.
                iColumn = Appr + 1
                curCell = .Cells(StartRow + 1, iColumn)
                curCell.Text = ""
            End If

        End With    'With vaTurn2Data.ActiveSheet

    End Sub

    ''' <summary>
    ''' Undoes the most recent counting key in the current interval by mapping the saved key through
    ''' GridRowCol again. The undo hits the same cell only while the approach and option checkboxes
    ''' are as they were when the key was counted.
    ''' </summary>
    Private Sub ProcessOopsKey()
        Dim iRow As Short
        Dim CellRow As Short
        Dim iColumn As Short
        Dim BankRow As Short
        Dim curCell As FarPoint.Win.Spread.Cell

        'if no previous keys were saved then beep
        If gLastKeyPressed = -1 Then
            ' gLastKeyPressed of -1 means there is nothing to undo.
            Beep()
        Else
            With vaTurn2Data.ActiveSheet

                ' First row of the current interval's bank group; e.g. gCurIntNum 3 with four
                ' banks gives row 12.
                BankRow = gCurIntNum * SP.NumBanks

                ' iRow and iColumn start at 0; if the key matches no enabled case, iColumn stays 0
                ' and the checks below change nothing.
                Call GridRowCol(gLastKeyPressed, iRow, iColumn)

                ' subtract 1 from specified column
                If SP.NumBanks = 4 Then
                    ' In the four-bank layout, offset 0/1 lands on the group's first two rows when
                    ' the key was counted banked, otherwise on rows 2/3. gbLastKeyWasBanked is set
                    ' by UpdateCountInGrid, so undo picks the same pair. Example: BankRow 12 and
                    ' an unbanked offset 1 give row 15.
                    If gbLastKeyWasBanked = True Then
                        If iRow = 1 Then CellRow = BankRow + 1
                        If iRow = 0 Then CellRow = BankRow + 0
                    Else
                        If iRow = 1 Then CellRow = BankRow + 3
                        If iRow = 0 Then CellRow = BankRow + 2
                    End If

                    If iColumn > 0 Then
                        curCell = .Cells(CellRow, iColumn)
                        ' A count already at zero is left alone, so undo never takes a cell
                        ' negative.
                        If curCell.Value > 0 Then
                            'decrement count by 1
                            curCell.Value = curCell.Value - 1
                        End If
                    End If
                Else
                    ' Two-bank layout: the bank offset is added straight to the group's first row.
                    If iColumn > 0 Then
                        curCell = .Cells(BankRow + iRow, iColumn)
                        If curCell.Value > 0 Then
                            'decrement count by 1
                            curCell.Value = curCell.Value - 1
                        Else
                            ' Any value not above zero is written back as 0.
                            curCell.Value = 0
                        End If
                    End If
                End If
            End With    'vaTurn2Data.ActiveSheet
            ' Clearing both flags allows one undo per counted key; a second press beeps until a
            ' new key is recorded.
            gLastKeyPressed = -1
            gbLastKeyWasBanked = False
        End If
    End Sub

    ''' <summary>
    ''' Adds one count for a key to the current interval. The row choice mirrors ProcessOopsKey: in
    ''' the four-bank layout gbBank1Enabled picks the group's first two rows instead of rows 2-3,
    ''' and the choice is stored in gbLastKeyWasBanked for undo.
    ''' </summary>
    Private Sub UpdateCountInGrid(ByVal KeyVal As Short)
        'pass row, col and then add 1 to specified grid cell
        Dim iRow As Short
        Dim CellRow As Short
        Dim iColumn As Short
        Dim BankRow As Short
        Dim curCell As FarPoint.Win.Spread.Cell

        With vaTurn2Data.ActiveSheet

            BankRow = gCurIntNum * SP.NumBanks

            Call GridRowCol(KeyVal, iRow, iColumn)

            ' add 1 to specified column
            If SP.NumBanks = 4 Then
                If gbBank1Enabled = True Then
                    If iRow = 1 Then CellRow = BankRow + 1
                    If iRow = 0 Then CellRow = BankRow + 0
                    gbLastKeyWasBanked = True
                Else
                    If iRow = 1 Then CellRow = BankRow + 3
                    If iRow = 0 Then CellRow = BankRow + 2
                    gbLastKeyWasBanked = False
                End If

                If iColumn > 0 Then
                    curCell = .Cells(CellRow, iColumn)
                    curCell.Value = curCell.Value + 1
                End If
                ' Banked mode lasts for a single key; it is switched off after every key in the
                ' four-bank layout, even one that maps to no column.
                gbBank1Enabled = False
            Else
                ' Two-bank layout adds the offset directly; the banked flags are not touched here.
                If iColumn > 0 Then
                    curCell = .Cells(BankRow + iRow, iColumn)
                    curCell.Value = curCell.Value + 1
                End If
            End If

        End With    'vaTurn2Data.ActiveSheet
    End Sub

    ''' <summary>
    ''' Translates key code K into a bank offset (0 or 1) and a grid column for each approach whose
    ''' checkbox is on. Within a block, +1 is bikes (bank 0) or peds (bank 1), +2 to +4 always
    ''' count, and +5 counts only with U-turns. Approaches are tested in the order SB, WB, NB, EB,
    ''' so a later match overwrites an earlier one. With no match, Bank and Col keep whatever the
    ''' caller passed in.
    ''' </summary>
    Private Sub GridRowCol(ByVal K As Short, ByRef Bank As Short, ByRef Col As Short)
        'based on which key (K) is pressed, set variable for which bank and which column

        Dim ua As Short
        Dim ub As Short
        Dim uc As Short
        Dim ud As Short

        'sb columns 1-5
        If chkSB.Checked = True Then
            ' SB subtracts 52; e.g. K=55 gives 3, which is bank 0, column 3.
            Select Case K - 52
                Case 1
                    If chkBikes.Checked = True Then
                        Bank = 0
                        Col = 1
                    End If
                Case 2
                    Bank = 0
                    Col = 2
                Case 3
                    Bank = 0
                    Col = 3
                Case 4
                    Bank = 0
                    Col = 4
                Case 0
                    If chkUTurns.Checked = True Then
                        Bank = 0
                        Col = 5
                    End If
                ' Each pair in this block differs by 32, so either code reaches the same cell.
                Case 32, 64
                    If chkPeds.Checked = True Then
                        Bank = 1
                        Col = 1
                    End If
                Case 37, 69
                    Bank = 1
                    Col = 2
                Case 33, 65
                    Bank = 1
                    Col = 3
                Case 21, 53
                    Bank = 1
                    Col = 4
                Case 30, 62
                    If chkUTurns.Checked = True Then
                        Bank = 1
                        Col = 5
                    End If
            End Select
        End If

        'wb columns 11-15
        If chkWB.Checked = True Then
            ' WB subtracts 44; e.g. K=58 gives 14 and K=59 gives 15, both bank 0, column 13.
            Select Case K - 44
                Case 4
                    If chkBikes.Checked = True Then
                        Bank = 0
                        Col = 11
                    End If
                Case 36, 68
                    Bank = 0
                    Col = 12
                Case 14, 15
                    Bank = 0
                    Col = 13
                Case 3, 19
                    Bank = 0
                    Col = 14
                Case 31, 63
                    If chkUTurns.Checked = True Then
                        'wb uturn
                        Bank = 0
                        Col = 15
                    End If
                ' Unlike the other guarded cases, Bank is set to 1 before the peds check; with
                ' peds off only Col is left as the caller passed it.
                Case 13
                    'wb peds
                    Bank = 1
                    If chkPeds.Checked = True Then Col = 11
                Case 35, 67
                    Bank = 1
                    Col = 12
                Case 32, 64
                    Bank = 1
                    Col = 13
                Case 2, 18
                    Bank = 1
                    Col = 14
                Case 0, 16
                    If chkUTurns.Checked = True Then
                        'wb uturn
                        Bank = 1
                        Col = 15
                    End If
            End Select
        End If

        'nb columns 21-25
        If chkNB.Checked = True Then
            ' NB subtracts 66; e.g. K=70 gives 4, which is bank 0, column 24.
            Select Case K - 66
                Case 8, 40
                    If chkBikes.Checked = True Then
                        Bank = 0
                        Col = 21
                    End If
                Case 6, 38
                    Bank = 0
                    Col = 22
                Case 5, 37
                    Bank = 0
                    Col = 23
                Case 4, 36
                    Bank = 0
                    Col = 24
                Case 2, 34
                    'nb UTurn
                    If chkUTurns.Checked = True Then
                        Bank = 0
                        Col = 25
                    End If
                Case 11, 43
                    'nb peds
                    If chkPeds.Checked = True Then
                        Bank = 1
                        Col = 21
                    End If
                Case 12, 44
                    Bank = 1
                    Col = 22
                Case 0, 32
                    Bank = 1
                    Col = 23
                Case 20, 52
                    Bank = 1
                    Col = 24
                Case 1, 33
                    'nb utrn
                    If chkUTurns.Checked = True Then
                        Bank = 1
                        Col = 25
                    End If
            End Select
        End If

        'eb columns 31-35
        If chkEB.Checked = True Then
            ' EB subtracts 49; e.g. K=50 gives 1, which is bank 0, column 34.
            Select Case K - 49
                Case 39, 71
                    If chkBikes.Checked = True Then
                        Bank = 0
                        Col = 31
                    End If
                Case 34, 66
                    Bank = 0
                    Col = 32
                Case 38, 70
                    Bank = 0
                    Col = 33
                Case 1
                    Bank = 0
                    Col = 34
                Case 20, 52
                    'eb uturn
                    If chkUTurns.Checked = True Then
                        Bank = 0
                        Col = 35
                    End If
                Case 41, 73
                    'eb peds
                    If chkPeds.Checked = True Then
                        Bank = 1
                        Col = 31
                    End If
                Case 16, 48
                    Bank = 1
                    Col = 32
                Case 32, 64
                    Bank = 1
                    Col = 33
                Case 0
                    Bank = 1
                    Col = 34
                Case 2
                    If chkUTurns.Checked = True Then
                        'eb utrn
                        Bank = 1
                        Col = 35
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Writes the study to a .pct text file. Without bSaveTempMode it asks for a name through the
    ''' dialog and returns quietly on Cancel; with it, it replaces Temp.pct without asking. SP is
    ''' first refreshed from the form, then written one value per CRLF line in a fixed order
    ''' followed by the grid, so the line order is the file format.
    ''' </summary>
    Private Sub SavePCTASStudy(ByVal bSaveTempMode As Boolean)
        'save current study to a .pct file
        Dim iFile As StreamWriter
        Dim iRow As Short
        Dim iColumn As Short
        Dim FName As FileStream
        Dim I As Short
        Dim LocationInPL As String
        Dim sOutputFileName As String
        Dim curCell As FarPoint.Win.Spread.Cell
        Dim iDataValue As String

        'initialize save dialog tool
        diaSaveStudy.InitialDirectory = SYS.PCTASFilePath
        diaSaveStudy.Filter = "COUNTpro Study Files|*.pct"

        If bSaveTempMode = False Then
            'call up dialog
            If diaSaveStudy.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
            sOutputFileName = diaSaveStudy.FileName
        Else
            ' The folder path is concatenated directly, so the file lands inside that folder only
            ' if the path ends with a separator.
            sOutputFileName = SYS.PCTASFilePath & "Temp.pct"
            If File.Exists(sOutputFileName) = True Then File.Delete(sOutputFileName)
        End If

        SP.PCTASFilename = Path.GetFileName(sOutputFileName)
        SP.PCTVersion = "1.2"
        SP.StudyType = 2
        SP.CurrentTemplate = "Turn Count CountPad"

        SP.StartDate = DateTimePicker1.Text
        SP.StartTime = Format(gdOrigStartTime, "HH:mm:ss")

        'total number of seconds in video
        SP.VideoDuration = fnVidNumSecs(lblDuration.Text)

        'study interval
        SP.Interval = cmbStudyInterval.Text
        SP.OtherTitle = gsOtherMovementTitle

        ' A zoom of 0 is stored as 10, the slider value that gives a 1.0 factor in
        ' sldrZoom_Scroll_1.
        If SP.CurZoom = 0 Then SP.CurZoom = 10

        ' Slider units are half steps of rate, so slider 3 is saved as 1.5.
        SP.PlaybackSpeed = sldrPlaybackSpeed.Value / 2

        'current video time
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

        SP.Bank1Selected = chkBank34.Checked
        SP.Bank2Selected = False
        SP.Bank3Selected = False
        SP.Bank4Selected = False

        ' number of columns in grid
        SP.NumColsInGrid = vaTurn2Data.ActiveSheet.ColumnCount
        ' number of rows in grid
        SP.NumRowsInGrid = vaTurn2Data.ActiveSheet.RowCount

        ' SP.NumBanks is reset from chkBank34 here, and the other methods use it for row grouping.
        ' The interval count skips the title group; e.g. 52 rows with four banks give (52-4)/4 =
        ' 12.
        If SP.Bank1Selected = True Then SP.NumBanks = 4 Else SP.NumBanks = 2

        'number of intervals
        SP.NumIntervals = (vaTurn2Data.ActiveSheet.RowCount - SP.NumBanks) / SP.NumBanks

        ' FileMode.Create truncates an existing file of the same name.
        FName = New FileStream(sOutputFileName, FileMode.Create)
        iFile = New StreamWriter(FName)

        ' write version number of file
        iFile.Write(SP.PCTVersion & vbCrLf)

        ' write path and name of video file (specifically, the current video displayed in the player)
        iFile.Write(fnPathName(SP.VideoFileFullPath) & vbCrLf)

        ' write variables from Playlist module
        If PL.NumFilesInPlaylist > 1 Then
            ' write number of files in playlist
            iFile.Write(PL.NumFilesInPlaylist & vbCrLf)
            ' With more than one playlist file, the block is the count, one line per file, then
            ' the current index. Otherwise it is written as "1", the video's bare file name, "1".
            For I = 1 To PL.NumFilesInPlaylist
                ' write the name and path of each file
                LocationInPL = PL.FileName(I)
                iFile.Write(LocationInPL & vbCrLf)
            Next I
            ' write the current index of the current playing file
            iFile.Write(Trim(Str(PL.CurVideoNum)) & vbCrLf)
        Else
            ' if no playlist, write variables
            iFile.Write("1" & vbCrLf)
            ' ReDim replaces PL.FileName with a new two-slot array, so afterwards the in-memory
            ' playlist holds only this video's name at index 1.
            ReDim PL.FileName(1)
            PL.FileName(1) = Path.GetFileName(SP.VideoFileFullPath)
            iFile.Write(PL.FileName(1) & vbCrLf)
            iFile.Write("1" & vbCrLf)
        End If

        ' start video date and time
        iFile.Write(Format(SP.StartDate, fnDateMask) & vbCrLf)
        iFile.Write(Format(SP.StartTime, "HH:mm:ss") & vbCrLf)

        ' total number of seconds in video
        iFile.Write(Format(SP.VideoDuration, "#####") & vbCrLf)

        ' current zoom value (to sLider) and playback speed (to sLider)
        iFile.Write(Format(SP.CurZoom, "#.#") & vbCrLf)
        iFile.Write(Format(SP.PlaybackSpeed, "##.#") & vbCrLf)

        ' current video time
        iFile.Write(Format(SP.CurVideoTime, "HH:mm:ss") & vbCrLf)

        ' study type
        iFile.Write(Format(SP.StudyType, "#") & vbCrLf)

        ' interval
        iFile.Write(Format(SP.Interval, "##") & vbCrLf)

        ' number of intervals
        iFile.Write(Format(SP.NumIntervals, "####") & vbCrLf)

        'movement type
        iFile.Write(SP.OtherTitle & vbCrLf)

        ' approaches selected
        iFile.Write(SP.NBSelected & vbCrLf)
        ' Booleans joined with & are written as their text form, True or False.
        iFile.Write(SP.SBSelected & vbCrLf)
        iFile.Write(SP.EBSelected & vbCrLf)
        iFile.Write(SP.WBSelected & vbCrLf)
        ' The diagonal approaches and banks 2-4 are always False, because they are set that way
        ' above.
        iFile.Write(SP.NWBSelected & vbCrLf)
        iFile.Write(SP.SWBSelected & vbCrLf)
        iFile.Write(SP.NEBSelected & vbCrLf)
        iFile.Write(SP.SEBSelected & vbCrLf)

        ' banks selected
        iFile.Write(SP.Bank1Selected & vbCrLf)
        iFile.Write(SP.Bank2Selected & vbCrLf)
        iFile.Write(SP.Bank3Selected & vbCrLf)
        iFile.Write(SP.Bank4Selected & vbCrLf)

        ' approach options selected
        iFile.Write(SP.ApprOpt1Selected & vbCrLf)
        ' The approach-option flags are not set in this method and are written as they stand in
        ' SP.
        iFile.Write(SP.ApprOpt2Selected & vbCrLf)
        iFile.Write(SP.ApprOpt3Selected & vbCrLf)
        iFile.Write(SP.ApprOpt4Selected & vbCrLf)

        'name of movement type template
        iFile.Write(SP.CurrentTemplate & vbCrLf)

        'extra movement flags
        iFile.Write(SP.UTurnSelected & vbCrLf)
        iFile.Write(SP.BikesSelected & vbCrLf)
        iFile.Write(SP.PedsSelected & vbCrLf)

        'grid start time
        iFile.Write(SP.GridStartTime & vbCrLf)

        'number of columns in grid
        iFile.Write(SP.NumColsInGrid & vbCrLf)

        'number of rows in grid
        iFile.Write(SP.NumRowsInGrid & vbCrLf)

        'number of banks
        iFile.Write(SP.NumBanks & vbCrLf)

        With vaTurn2Data.ActiveSheet

            ' Rows start after the title group and columns start at 1, skipping the label column.
            ' Every cell's text, blanks included, is followed by a comma, so each line ends with
            ' one.
            For iRow = SP.NumBanks To .RowCount - 1
                For iColumn = 1 To .ColumnCount - 1
                    curCell = .Cells(iRow, iColumn)
                    iDataValue = curCell.Text
                    iFile.Write(iDataValue & ",")
                Next iColumn
                iFile.Write(vbCrLf)
            Next iRow

        End With    'With vaTurn2Data.ActiveSheet

        'close the file and leave function
        iFile.Close()
        FName.Close()
        ' Temp saves give no message; only a save through the dialog confirms.
        If bSaveTempMode = False Then
            MsgBox("Current Study Saved")
        End If
    End Sub

    ''' <summary>
    ''' Applies the slider to the player at half its value (slider 4 gives 2x). The rate is recorded
    ''' in SP.PlaybackSpeed and shown as text such as "2x".
    ''' </summary>
    Private Sub SetPlaybackSpeed()
        'set the playback speed of the video player from the playback speed slider
        'save the playback speed and set the playback speed slider to the correct slider value
        Dim iPlaybackRate As Double
        Dim iTempspeed As Double
        iTempspeed = sldrPlaybackSpeed.Value
        iPlaybackRate = iTempspeed / 2
        SP.PlaybackSpeed = iPlaybackRate
        SetVideoPlaybackRate(iPlaybackRate)
        sldrPlaybackSpeed.Value = iTempspeed
        txtPlaybackSpeed.Text = Trim(Str(iPlaybackRate)) & "x"
    End Sub

    ''' <summary>
    ''' Reverse of SetPlaybackSpeed: starts from the stored SP.PlaybackSpeed and sets the slider to
    ''' twice it, e.g. 1.5 gives 3.
    ''' </summary>
    Private Sub SetPlaybackSpeed2()
        Dim iPlaybackRate As Double

        iPlaybackRate = SP.PlaybackSpeed
        SetVideoPlaybackRate(iPlaybackRate)
        sldrPlaybackSpeed.Value = iPlaybackRate * 2
        txtPlaybackSpeed.Text = Trim(Str(iPlaybackRate)) & "x"
    End Sub

    ''' <summary>
    ''' Each step down is 0.5x slower, and the floor of 1 keeps the rate at least 0.5x: slider 2
    ''' (1x) goes to 1 (0.5x) and stays there on further presses. SP.PlaybackSpeed is not updated
    ''' here, but SavePCTASStudy reads the slider itself.
    ''' </summary>
    Private Sub SlowVideo()
        Dim iPlaybackRate As Double
        Dim iTempspeed As Double

        'get current value from track bar
        iTempspeed = sldrPlaybackSpeed.Value

        iTempspeed = iTempspeed - 1
        If iTempspeed <= 1 Then iTempspeed = 1
        iPlaybackRate = iTempspeed / 2

        'set playback speed to that speed
        SetVideoPlaybackRate(iPlaybackRate)
        sldrPlaybackSpeed.Value = iTempspeed
        txtPlaybackSpeed.Text = Trim(Str(iPlaybackRate)) & "x"
    End Sub

    ''' <summary>
    ''' Each step up is 0.5x faster, capped at slider 40, i.e. 20x; from 39 the next press gives 40,
    ''' and later presses stay there.
    ''' </summary>
    Private Sub SpeedVideo()
        Dim iPlaybackRate As Double
        Dim iTempspeed As Double

        iTempspeed = sldrPlaybackSpeed.Value

        iTempspeed = iTempspeed + 1
        If iTempspeed >= 40 Then iTempspeed = 40
        iPlaybackRate = iTempspeed / 2

        SetVideoPlaybackRate(iPlaybackRate)
        sldrPlaybackSpeed.Value = iTempspeed
        txtPlaybackSpeed.Text = Trim(Str(iPlaybackRate)) & "x"
    End Sub

    ''' <summary>
    ''' Toggles on gbStudyStarted. Starting relabels the buttons and resumes the video. Stopping
    ''' pauses the player if VLC reports it playing and restores Export and Save, and Report only
    ''' when gbEnableReports is set. It also saves a Temp.pct copy through SavePCTASStudy(True).
    ''' </summary>
    Private Sub UpdateStartStopStatus()
        ShowStatusMessage(0)

        If gbStudyStarted = False Then
            'starting the study, so hide buttons so u cant make important changes
            btnExport.Visible = False
            btnReport.Visible = False
            btnSave.Visible = False
            btnStartStudy.Text = "Stop"
            btnPlayPause.Text = "PAUSE"
            gbStudyStarted = True
            ResumeVideo()
        Else
            'stopping study, so show the buttons again
            If AxVLC1.playlist.isPlaying Then TogglePauseVideo()
            btnExport.Visible = True
            If gbEnableReports = True Then btnReport.Visible = True
            btnSave.Visible = True
            btnStartStudy.Text = "Start"
            btnPlayPause.Text = "PLAY"
            gbStudyStarted = False
            gbVideoIsPlaying = False
            Call SavePCTASStudy(True)
        End If
    End Sub

    ''' <summary>
    ''' Scales an 800x600 base by the slider value / 10; e.g. slider 15 gives factor 1.5, height 900
    ''' and width 1200. Height is passed before width.
    ''' </summary>
    Private Sub sldrZoom_Scroll_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrZoom.Scroll
        Dim iVidHeight As Long
        Dim iVidWidth As Long
        Dim iZoomFactor As Single

        iZoomFactor = sldrZoom.Value / 10
        iVidHeight = 600 * iZoomFactor
        iVidWidth = 800 * iZoomFactor
        SetVideoWindowSize(iVidHeight, iVidWidth)

        txtZoomFactor.Text = Format(iZoomFactor, "#.#")
    End Sub

    Private Sub sldrVideo_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles sldrVideo.Scroll

    End Sub

    ''' <summary>
    ''' Same steps as SetPlaybackSpeed, run on each scroll of the slider.
    ''' </summary>
    Private Sub sldrPlaybackSpeed_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles sldrPlaybackSpeed.Scroll
        Dim iTempspeed As Double
        Dim iPlaybackRate As Double
        iTempspeed = sldrPlaybackSpeed.Value
        iPlaybackRate = iTempspeed / 2
        SP.PlaybackSpeed = iPlaybackRate
        SetVideoPlaybackRate(iPlaybackRate)
        sldrPlaybackSpeed.Value = iTempspeed
        txtPlaybackSpeed.Text = Trim(Str(iPlaybackRate)) & "x"
    End Sub

    ''' <summary>
    ''' Each start-time box re-checks the starting time only while gbProcessEvents is True, so code
    ''' that clears the flag can fill the boxes without triggering the check.
    ''' </summary>
    Private Sub txtStartSec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartSec.TextChanged
        If gbProcessEvents = True Then CheckIfStartingTimeEntered()
    End Sub

    Private Sub txtStartMin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartMin.TextChanged
        If gbProcessEvents = True Then CheckIfStartingTimeEntered()
    End Sub

    Private Sub txtStartHr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartHr.TextChanged
        If gbProcessEvents = True Then CheckIfStartingTimeEntered()
    End Sub

    ''' <summary>
    ''' Approach and U-turn changes re-check whether the study can start, under the same
    ''' gbProcessEvents gate.
    ''' </summary>
    Private Sub chkSB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSB.CheckedChanged
        If gbProcessEvents = True Then CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkNB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNB.CheckedChanged
        If gbProcessEvents = True Then CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkWB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWB.CheckedChanged
        If gbProcessEvents = True Then CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkEB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEB.CheckedChanged
        If gbProcessEvents = True Then CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkUTurns_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUTurns.CheckedChanged
        If gbProcessEvents = True Then CheckIfStudyReadyToStart()
    End Sub

    ''' <summary>
    ''' Toggling bikes also redoes the column headers before the readiness check.
    ''' </summary>
    Private Sub chkBikes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBikes.CheckedChanged
        If gbProcessEvents = True Then
            Call UpdateColumnHeaders()
            CheckIfStudyReadyToStart()
        End If
    End Sub

End Class
