' Builds and drives the classification grid, where keypad presses become counts per time interval,
' approach and class. InitTurnClassGrid lays out one block of gNumClasses + 1 rows per interval: a
' time row followed by one row per class. It also lays out four ten-column approach blocks, with
' columns 6 to 9 of each block hidden. As time moves on, CheckForNewInterval maps it to an
' interval number and, on a change, re-highlights the grid, scrolls it and may save.
' UpdateCountInGrid and ProcessOopsKey both go through GridRowCol to turn a key code into a
' column, then add or remove one count. The chosen bank and the last key are carried between calls
' in shared globals (gBankKeyEnabled, gLastBankKey, gbLastKeyWasBankKey, gLastKeyPressed).
Option Strict Off
Option Explicit On
Partial Public Class frmTurnCountCPClassifier
    Inherits System.Windows.Forms.Form


    '6-27-09 ----------------------------------------------------------------------
    Sub InitTurnClassGrid()
        'PURPOSE: Initialize/clear the grid into which Classification Study Data 
        '         shall be entered. Specifically, lay out labels for columns

        Dim dIntStartTime As Date
        Dim sStartTime As Date
        Dim sEndTime As Date
        Dim lTmpTime As Date

        Dim sLabel As String

        Dim IntNum As Short
        Dim IntLen As Short
        Dim IntCls As Short
        Dim IntCol As Short
        Dim ClsNum As Short


        'Generate labels for start time and end time of each interval and
        'Place in two leftmost columns.
        IntLen = CInt(cmbStudyInterval.Text)

        Dim NumIntervals As Short = fnNumIntervals(IntLen)
        ' gNumRows is the height of one interval block: the time-label row plus one row per class,
        ' so 13 classes give 14 rows.
        Dim gNumRows As Short = gNumClasses + 1

        ' In run mode 1 the grid covers only 30 minutes and replaces the fnNumIntervals count:
        ' with 15-minute intervals, 30 / 15 + 1 = 3 blocks.
        If gProgramRunMode = 1 Then
            NumIntervals = 30 / IntLen + 1
        End If

        ' A second viewport is added; viewport 0 is the pane CheckForNewInterval later scrolls to
        ' bring the current interval's block to the top.
        Dim fp As FarPoint.Win.Spread.FpSpread = vaTurnClassData
        fp.AddViewport(0, 0)
        fp.SetViewportPreferredHeight(0, -1)
        fp.SetViewportPreferredHeight(1, 0)
        fp.SetViewportPreferredWidth(0, -1)
        fp.SetViewportPreferredWidth(1, 0)

        fp = Nothing

        With vaTurnClassData.ActiveSheet

            'Have leftmost column locked in place
            .OperationMode = FarPoint.Win.Spread.OperationMode.[ReadOnly]
            ' ReadOnly mode keeps cells from being typed into, so counts change only through the
            ' key handlers below; freezing column 0 keeps the time and class labels in view when
            ' scrolling sideways.
            .FrozenColumnCount = 1

            ' Row layout example: 14 rows per block and 4 intervals give 56 rows; interval n's
            ' time row is (n - 1) * 14 and its class rows follow it.
            .RowCount = gNumRows * NumIntervals
            ' Forty columns: column 0 holds labels, and four ten-column blocks start at 0, 10, 20
            ' and 30, with data in offset + 1 to offset + 5.
            .ColumnCount = 40

            'Column Key
            '------------------------------------------------------
            'Col 0 = Time Period
            'Col 1-9= SB Data
            'Col 10  = Blank
            'Col 11-19 = WB Data
            'Col 20 = Blank
            'Col 21-29    NB
            'Col 30 Blank
            'Col 31-39    EB data


            IntCol = 0
            IntNum = 0
            'Start Time
            For IntCls = 0 To gNumRows * (NumIntervals - 1) Step gNumRows
                IntNum = IntNum + 1
                ' Each time row shows its interval's start: with gdIntStartTime at 07:00 and
                ' 15-minute intervals, the third block (row 2 * gNumRows) reads 07:30.
                lTmpTime = DateAdd(DateInterval.Minute, ((IntNum - 1) * IntLen), gdIntStartTime)
                sLabel = Format(lTmpTime, "HH:mm")
                With .Cells(IntCls, IntCol)
                    .BackColor = Color.Orange
                    .ForeColor = Color.White
                    .HorizontalAlignment =
                        FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    .Text = sLabel
                End With
            Next IntCls


            'Mvt Type
            IntCol = 0 : IntNum = 0
            For IntCls = 0 To gNumRows * (NumIntervals - 1) Step gNumRows
                IntNum = IntNum + 1
                For ClsNum = 1 To gNumClasses
                    sLabel = fnClassTitle(ClsNum)
                    ' Class ClsNum sits ClsNum rows below its interval's time row, the same offset
                    ' the bank number gives in UpdateCountInGrid and ProcessOopsKey.
                    With .Cells(IntCls + ClsNum, IntCol)
                        .BackColor = Color.Navy
                        .ForeColor = Color.White
                        .HorizontalAlignment =
                            FarPoint.Win.Spread.CellHorizontalAlignment.Right
                        .Text = sLabel
                    End With
                Next ClsNum
            Next IntCls

            'Add a group header for appreoach and col header for each turn
            .ColumnHeader.Columns(0).BackColor = Color.CornflowerBlue
            .ColumnHeader.Columns(0).ForeColor = Color.White
            'Column header
            'Assume turnClassification: => 1-8 =  SB WB NB EB
            For IntCol = 1 To 39
                .ColumnHeader.Columns(IntCol).BackColor = Color.CornflowerBlue
                .ColumnHeader.Columns(IntCol).ForeColor = Color.White
            Next IntCol

            '*****************
            .ColumnHeader.Columns(1).Label = "SB Right"
            .ColumnHeader.Columns(2).Label = "SB Thru"
            .ColumnHeader.Columns(3).Label = "SB Left"
            .ColumnHeader.Columns(4).Label = "SB UTrn"
            .ColumnHeader.Columns(5).Label = "Peds"
            'Col 6-9= SB Data
            For IntCol = 6 To 9
                .SetColumnVisible(IntCol, False)
            Next IntCol
            'Col 10  = Blank
            .Columns(10).Width = 8
            ' Columns 10, 20 and 30 are narrow coloured spacers between approach blocks;
            ' HighlightAppr shows one again when that column number is passed as Appr.
            .Columns(10).BackColor = Color.SkyBlue
            .ColumnHeader.Columns(10).Label = " "

            '*****************
            .ColumnHeader.Columns(11).Label = "WB Right"
            .ColumnHeader.Columns(12).Label = "WB Thru"
            .ColumnHeader.Columns(13).Label = "WB Left"
            .ColumnHeader.Columns(14).Label = "WB UTrn"
            .ColumnHeader.Columns(15).Label = "Peds"
            'Col 16-19 = WB Data
            For IntCol = 16 To 19
                .SetColumnVisible(IntCol, False)
            Next IntCol
            'Col 20 = Blank
            .Columns(20).Width = 8
            .Columns(20).BackColor = Color.SkyBlue
            .ColumnHeader.Columns(20).Label = " "

            '*****************
            .ColumnHeader.Columns(21).Label = "NB Right"
            .ColumnHeader.Columns(22).Label = "NB Thru"
            .ColumnHeader.Columns(23).Label = "NB Left"
            .ColumnHeader.Columns(24).Label = "NB UTrn"
            .ColumnHeader.Columns(25).Label = "Peds"
            'Col 21-29    NB
            For IntCol = 26 To 29
                .SetColumnVisible(IntCol, False)
            Next IntCol
            'Col 30 Blank
            .Columns(30).Width = 8
            .Columns(30).BackColor = Color.SkyBlue
            .ColumnHeader.Columns(30).Label = " "

            '*****************
            .ColumnHeader.Columns(31).Label = "EB Right"
            .ColumnHeader.Columns(32).Label = "EB Thru"
            .ColumnHeader.Columns(33).Label = "EB Left"
            .ColumnHeader.Columns(34).Label = "EB UTrn"
            .ColumnHeader.Columns(35).Label = "Peds"
            'Col 31-39    EB data
            For IntCol = 36 To 39
                .SetColumnVisible(IntCol, False)
            Next IntCol


            'Adjust columns if only allowing Ped
            If Not chkUTurns.Checked Then
                ' U-turn is the fourth movement (offset + 4) and peds the fifth (offset + 5) in
                ' every block; each is hidden when its checkbox is clear.
                .SetColumnVisible(4, False)
                .SetColumnVisible(14, False)
                .SetColumnVisible(24, False)
                .SetColumnVisible(34, False)
            End If

            If Not chkPeds.Checked Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(15, False)
                .SetColumnVisible(25, False)
                .SetColumnVisible(35, False)
            End If

            ' Unless a PCTAS study is selected, every cell from column 1 on is blanked and
            ' gLastIntNum restarts at 1; with a study selected, the counts already in the grid are
            ' kept.
            If Not SP.PCTASStudySelected Then
                For IntCls = 0 To .RowCount - 1
                    For IntCol = 1 To .ColumnCount - 1
                        .Cells(IntCls, IntCol).Text = ""
                    Next IntCol
                Next IntCls
                gLastIntNum = 1
            End If


        End With

        frTurnData.Visible = True

    End Sub

    ''' <summary>
    ''' Resets the whole grid, then re-shows only the blocks for the checked approaches and seeds
    ''' interval IntNum's blank cells with zeros. Every cell in columns 1 to 39 gets gFontNormal and
    ''' every one of those columns is hidden first, so HighlightAppr must run after that loop or its
    ''' columns would be hidden again.
    ''' </summary>
    Sub HighlightSelectedRowAndMovement(ByVal IntNum As Short)

        Const HIGHLIGHT As Boolean = True

        Dim IntCls As Short
        Dim IntAppr As Short
        Dim turnClass As Short

        With vaTurnClassData.ActiveSheet
            'unhighlight previous row
            For IntAppr = 1 To 39
                For IntCls = 0 To .RowCount - 1

                    .Cells(IntCls, IntAppr).Font = gFontNormal

                Next IntCls
                .SetColumnVisible(IntAppr, False)
            Next IntAppr


            'Highlight Selected Row
            For IntCls = 1 To .RowCount - 1
                ' Row 0 keeps its own height; rows from 1 on get height 20, and their spacer cells
                ' in columns 10, 20 and 30 turn CornflowerBlue.
                .Rows(IntCls).Height = 20
                .Cells(IntCls, 10).BackColor = Color.CornflowerBlue
                .Cells(IntCls, 20).BackColor = Color.CornflowerBlue
                .Cells(IntCls, 30).BackColor = Color.CornflowerBlue
            Next IntCls

            'Show Appropriate Classes
            If chkNB.Checked Then HighlightAppr(cNB)
            If chkSB.Checked Then HighlightAppr(cSB)
            If chkEB.Checked Then HighlightAppr(cEB)
            If chkWB.Checked Then HighlightAppr(cWB)


            ' After the row loop IntCls equals .RowCount, so IntCls - 1 is the last row; this loop
            ' colours that row's spacer cells at 10, 20 and 30.
            For IntAppr = 10 To 39 Step 10
                .Cells(IntCls - 1, IntAppr).BackColor = Color.CornflowerBlue
            Next IntAppr

        End With

        'Color the cells background to show what's been selected
        If chkNB.Checked Then InitSelectedAppr(IntNum, cNB)
        If chkSB.Checked Then InitSelectedAppr(IntNum, cSB)
        If chkEB.Checked Then InitSelectedAppr(IntNum, cEB)
        If chkWB.Checked Then InitSelectedAppr(IntNum, cWB)

    End Sub

    ''' <summary>
    ''' Writes 0 into blank cells of interval IntNum so its counts show as numbers. Example with 13
    ''' classes: TC = 14, and IntNum 3 gives Row = 2 * 14 + 1 = 29, the first class row under time
    ''' row 28.
    ''' </summary>
    Private Sub InitSelectedAppr(ByVal IntNum As Short, ByVal Appr As Short)
        Dim IntCls As Short
        Dim IntAppr As Short
        Dim Row As Short
        Dim TC As Short
        Dim TCe As Short

        TC = gNumClasses + 1
        Row = ((IntNum - 1) * TC) + 1      'should start at first row below header

        ' TC and TCe are reused as column bounds: Appr + 1 to Appr + 4 cover right, thru, left and
        ' U-turn, and the row loop covers a fixed 14 rows starting at Row.
        TC = Appr + 1
        TCe = Appr + 4

        With vaTurnClassData.ActiveSheet

            For IntAppr = TC To TCe
                For IntCls = Row To Row + 13

                    With .Cells(IntCls, IntAppr)

                        If .Text = "" Then .Text = "0"

                    End With

                Next IntCls
            Next IntAppr


            ' Peds (Appr + 5) are zeroed only on the interval's time row, Row - 1, which is the
            ' row where UpdateCountInGrid adds pedestrian counts.
            If chkPeds.Checked Then
                IntAppr = Appr + 5

                With .Cells(Row - 1, IntAppr)
                    If .Text = "" Then .Text = "0"
                End With

            End If


        End With

    End Sub

    ''' <summary>
    ''' Shows one approach block, using Appr as a column offset: Appr 10 would show columns 11 to 15
    ''' plus spacer column 10. The U-turn and peds columns are then set again from their checkboxes,
    ''' overriding the loop; Appr 0 has no spacer to show.
    ''' </summary>
    Private Sub HighlightAppr(ByRef Appr As Short)
        Dim IntCls As Short
        Dim IntAppr As Short
        Dim turnClass As Short
        Dim TC As Short
        Dim TCe As Short

        TC = Appr + 1
        TCe = Appr + 5

        With vaTurnClassData.ActiveSheet
            'Show Appr Columns
            For IntAppr = TC To TCe
                For IntCls = 0 To .RowCount - 1
                Next IntCls

                .SetColumnVisible(IntAppr, True)

            Next IntAppr

            If Not chkUTurns.Checked Then
                .SetColumnVisible(Appr + 4, False)
            Else
                .SetColumnVisible(Appr + 4, True)
            End If

            If Not chkPeds.Checked Then
                .SetColumnVisible(Appr + 5, False)
            Else
                .SetColumnVisible(Appr + 5, True)
            End If

            If Appr > 0 Then .SetColumnVisible(Appr, True)

        End With

    End Sub


    ''' <summary>
    ''' Finds the interval for a time stamp and, only on a change, refreshes highlighting, scrolls
    ''' and may save. A time before gdIntStartTime gives negative minutes; \ truncates toward zero,
    ''' so -14 \ 15 + 1 still yields interval 1.
    ''' </summary>
    Private Sub CheckForNewInterval(ByVal dTime As Date)

        Dim SaveTmpFile As Boolean

        Dim sCommand As String
        Dim nTopSeq As Short
        Dim nRow As Short
        Dim m As Short
        Dim s As String
        Dim nRec As Integer
        Dim gCurIntSeq As Short
        Dim nDiffMinutes As Short
        Dim j As Short
        Dim H1 As Date
        Dim H2 As Date


        'Check to see if interval has changed
        'is there a new time??
        nDiffMinutes = DateDiff(DateInterval.Minute, gdIntStartTime, dTime)
        'Convert to an interval number
        gCurIntSeq = nDiffMinutes \ CInt(cmbStudyInterval.Text) + 1
        Dim nRowInts As Short = gNumClasses + 1

        ' nDiffMinutes holds whole minutes, since DateDiff uses DateInterval.Minute. Integer
        ' division turns it into a 1-based interval, e.g. 37 minutes with 15-minute intervals
        ' gives 37 \ 15 + 1 = 3. The work below runs only when that interval changes, not on every
        ' key.
        If gCurIntSeq <> gCurIntNum Then
            ' The new interval number is passed on before gCurIntNum is updated to it.
            HighlightSelectedRowAndMovement(gCurIntSeq)
            gCurIntNum = gCurIntSeq

            'if it's a new interval, save what we have (hopefully not too often
            ' for time purposes

            If (gCurIntNum > 1) Then
                ' Scrolls so the new interval's time row is at the top of viewport 0: interval 3
                ' with 14 rows per block gives top row 28. Interval 1 is not scrolled.
                nTopSeq = (((gCurIntNum - 1) * nRowInts))

                vaTurnClassData.SetViewportTopRow(0, nTopSeq)
            End If


            ' When SYS.SaveTempFileAfterInterval is on, SavePCTASStudy runs with True on each
            ' interval change, after the grid has moved to the new interval.
            If SYS.SaveTempFileAfterInterval Then
                SaveTmpFile = True
                SavePCTASStudy(SaveTmpFile)

            End If


        End If
    End Sub

    ''' <summary>
    ''' Undoes the last counted key by taking one from its cell. A gLastKeyPressed of -1 means there
    ''' is nothing to undo, so it beeps.
    ''' </summary>
    Private Sub ProcessOopsKey()
        Dim Col As Short = Nothing
        Dim ClassIn As Short
        Dim CurRow As Short
        Dim IntLen As Short
        Dim TurnClass As Short
        Dim nCurIntRow As Short
        Dim keyval As Short
        Dim Bk As Short

        Dim LMCurRow As Short
        Dim LMIntLen As Short
        Dim LMTurnClass As Short
        Dim LMnCurIntRow As Short
        Dim LMtmpDelta As Double
        Dim LMCurDoD As Double
        Dim LMTickEndedInGrn As Boolean
        Dim LMMvtRow As Short

        With vaTurnClassData.ActiveSheet


            keyval = gLastKeyPressed
            'How to process? Can only handle one level of oops and lseapps
            Select Case keyval
                Case -1
                    Beep()
                Case Else

                    ' These four codes are the peds keys in GridRowCol, which count on the
                    ' interval's time row, so they get no bank offset.
                    If keyval = 53 OrElse keyval = 48 OrElse keyval = 101 OrElse keyval = 106 Then
                        Bk = 0
                    Else
                        ' Other keys use bank 2 when no bank was kept, as UpdateCountInGrid does;
                        ' otherwise the stored key code minus 106 gives the bank, the same
                        ' conversion GridRowCol applies, e.g. 109 gives bank 3.
                        If gLastBankKey = 0 Then
                            Bk = 2
                        Else
                            Bk = gLastBankKey - 106
                        End If
                    End If

                    ' Example: interval 2, 13 classes, bank 3 gives (2 - 1) * 14 + 3 = 17.
                    nCurIntRow = ((gCurIntNum - 1) * (gNumClasses + 1)) + Bk


                    ' Only the column is used here; the bank output is discarded. Col stays 0 when
                    ' the key is unmapped or its approach is unchecked, leaving the grid
                    ' untouched.
                    GridRowCol(gLastKeyPressed, 0, Col)
                    If Col > 0 Then

                        With .Cells(nCurIntRow, Col)
                            ' The count drops by one but is not taken below 0.
                            If .Value > 0 Then
                                .Value = .Value - 1
                            Else
                                .Value = 0
                            End If
                        End With

                    End If

                    ' Both are cleared, so a further oops beeps until gLastKeyPressed is set
                    ' again.
                    gLastKeyPressed = -1
                    gLastBankKey = 0
            End Select

        End With

    End Sub

    ''' <summary>
    ''' Adds one count for a key press. A bank key (code 107 to 120) only records its bank number
    ''' for the next movement key and shows it in lblBankNum; GridRowCol gives it Col 1 just so it
    ''' passes the Col &gt; 0 test.
    ''' </summary>
    Private Sub UpdateCountInGrid(ByVal KeyVal As Short)
        Dim Col As Short = Nothing
        Dim RowPt As Short
        Dim Bk As Short

        Dim nCurIntRow As Short

        With vaTurnClassData.ActiveSheet

            GridRowCol(KeyVal, Bk, Col)

            If Col > 0 Then
                If Bk > 0 Then
                    'Issued a bank key
                    gBankKeyEnabled = Bk
                    Me.lblBankNum.Text = gBankKeyEnabled
                    Me.lblBankNum.Visible = True
                    gbLastKeyWasBankKey = True
                Else
                    Me.lblBankNum.Visible = False
                    Select Case KeyVal
                        Case 53, 48, 101, 106       'peds, Delete, Enter, CP

                            ' These are made up for Ped use in turning movement classification
                            '   they don't make sense but will be ignored when processed by TMC module

                            nCurIntRow = ((gCurIntNum - 1) * (gNumClasses + 1))

                            ' Peds count on the interval's time row, and any pending bank is
                            ' dropped.
                            With .Cells(nCurIntRow, Col)
                                .Value += 1
                            End With

                            gBankKeyEnabled = 0
                            gbLastKeyWasBankKey = False
                            gLastBankKey = 0

                        Case Else

                            ' With no bank key pressed first, the movement counts in bank 2, the
                            ' second class row of the block.
                            If gBankKeyEnabled = 0 Then gBankKeyEnabled = 2

                            ' Example: bank key 109, then key 98 with NB checked, in interval 2
                            ' with 13 classes: bank 3, row 14 + 3 = 17, column 22.
                            nCurIntRow = ((gCurIntNum - 1) * (gNumClasses + 1)) + gBankKeyEnabled

                            With .Cells(nCurIntRow, Col)
                                .Value += 1
                            End With

                            gBankKeyEnabled = 0

                            ' Right after a bank key, gLastBankKey is left as it is for
                            ' ProcessOopsKey to find the same row; after a movement with no bank
                            ' key, it is cleared so an oops uses bank 2.
                            If gbLastKeyWasBankKey Then
                                gbLastKeyWasBankKey = False
                            Else
                                gLastBankKey = 0
                            End If

                    End Select
                End If
            End If

        End With

    End Sub
    ''' <summary>
    ''' Maps a key code to a grid column and bank. Codes 107 to 120 are bank keys 1 to 14; 106
    ''' itself is not a bank key and counts as EB peds. Other codes map only if their approach
    ''' checkbox is checked. The four code sets are disjoint, so at most one Select matches;
    ''' otherwise Col keeps the caller's value, which both callers start at 0.
    ''' </summary>
    Private Sub GridRowCol(ByVal K As Short, ByRef Bank As Short, ByRef Col As Short)
        Const NORTH_PEDS As Short = 0
        Const SOUTH_RIGHT As Short = 1
        Const SOUTH_THROUGH As Short = 2
        Const SOUTH_LEFT As Short = 3
        Const SOUTH_UTURN As Short = 4
        Const SOUTH_PEDS As Short = 5

        Const EAST_PEDS As Short = 6
        Const EAST_RIGHT As Short = 11
        Const EAST_THROUGH As Short = 12
        Const EAST_LEFT As Short = 13
        Const EAST_UTURN As Short = 14
        Const EAST_PEDS2 As Short = 15

        Const WEST_PEDS As Short = 6
        Const WEST_RIGHT As Short = 21 'Reverse for eastbound
        Const WEST_THROUGH As Short = 22
        Const WEST_LEFT As Short = 23
        Const WEST_UTURN As Short = 24
        Const WEST_PEDS2 As Short = 25

        Const BankAlone As Short = 106

        If K > BankAlone And K < BankAlone + 15 Then
            'Just a Bank Key
            Bank = K - BankAlone
            Col = 1
        Else

            Bank = 0
            If chkSB.Checked Then
                Select Case K
                    Case 49 : Col = SOUTH_RIGHT
                    Case 50 : Col = SOUTH_THROUGH
                    Case 51 : Col = SOUTH_LEFT
                    Case 52 : Col = SOUTH_UTURN
                    Case 53 : Col = SOUTH_PEDS
                End Select
            End If

            ' chkWB keys land in columns 11 to 15, labelled WB, and chkNB keys in 21 to 25,
            ' labelled NB, whatever the constant names say.
            If chkWB.Checked Then
                Select Case K
                    Case 54 : Col = EAST_RIGHT
                    Case 55 : Col = EAST_THROUGH
                    Case 56 : Col = EAST_LEFT
                    Case 57 : Col = EAST_UTURN
                    Case 48 : Col = EAST_PEDS2
                End Select
            End If

            If chkNB.Checked Then
                Select Case K
                    Case 97 : Col = WEST_RIGHT
                    Case 98 : Col = WEST_THROUGH
                    Case 99 : Col = WEST_LEFT
                    Case 100 : Col = WEST_UTURN
                    Case 101 : Col = WEST_PEDS2
                End Select
            End If

            If chkEB.Checked Then
                Select Case K
                    Case 102 : Col = 31
                    Case 103 : Col = 32
                    Case 104 : Col = 33
                    Case 105 : Col = 34
                    Case 106 : Col = 35        'kp mulitply assumed to be ped
                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills each row from 1 with R * 100 + column in columns 1-5, 11-15, 21-25 and 31-35, so row
    ''' 3, column 12 reads 312, making each cell's position visible.
    ''' </summary>
    Private Sub LoadGridWithFakeData()
        Dim C As Short
        Dim CC As Short
        Dim R As Short

        With vaTurnClassData.ActiveSheet

            'Assign something that will show each location
            For R = 1 To .RowCount - 1
                ' C takes 1, 11, 21 and 31, the first data column of each block.
                For C = 1 To 39 Step 10
                    CC = C + 0
                    .Cells(R, CC).Value = R * 100 + CC
                    CC = C + 1
                    .Cells(R, CC).Value = R * 100 + CC
                    CC = C + 2
                    .Cells(R, CC).Value = R * 100 + CC
                    CC = C + 3
                    .Cells(R, CC).Value = R * 100 + CC
                    CC = C + 4
                    .Cells(R, CC).Value = R * 100 + CC
                Next C
            Next R

        End With
    End Sub

    Private Sub lblStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStatus.Click

    End Sub

End Class
