' Runs a traffic gap study while a video plays, recording one grid row per approach per interval.
' Each key press is mapped by GridRowCol to an approach and a column: column 1 takes a vehicle
' count, while column 0 ends the running gap, whose length fnGapCol places into a bin column, with
' column 2 holding the row total. The row is always the current interval number times the number
' of banks plus the approach, so gCurIntNum, SP, the gap start and end times and gbGapEnabled are
' shared with the rest of the form. Stopping a study autosaves it through SavePCTASStudy as text,
' and Enumerate must run before SetCallback so an XK-80 keypad can feed events to the form.
Imports COUNTPro.modMain
Imports System.Math


Partial Public Class frmGapStudyCP
    Inherits System.Windows.Forms.Form
    Implements PIEHid32Net.PIEDataHandler
    Implements PIEHid32Net.PIEErrorHandler

    ''' <summary>
    ''' Turns one key press into a grid update. A count adds 1 to column 1 of the approach's row. A
    ''' gap key closes the gap that is running and records its length.
    ''' </summary>
    Private Sub UpdateGapOrCountInGrid(ByVal KeyVal As Short)
        Dim sv As FarPoint.Win.Spread.SheetView = vaGapData.ActiveSheet
        ' for the button that was pressed, get the approach and column that corresponds to it
        Dim Appr As Short 'of the button pushed
        ' GridRowCol only writes Col when the key matches a checked approach, so a value still at
        ' -1 means the key is ignored. Appr keeps its default of 0 in that case, but it is never
        ' used.
        Dim Col As Short = -1 'column for the approach, left at -1 for a key of no checked approach
        GridRowCol(KeyVal, Appr, Col)  'for the key pressed get approach and col
        If Col < 0 Then Exit Sub
        ' Example: interval 2 with 4 banks and approach 3 (west) gives row 2 * 4 + 3 = 11.
        Dim Row As Short = gCurIntNum * SP.NumBanks + Appr
        If Col > 0 Then 'if col>0 then its a count NOT a gap by definition
            'This is the easy case because no need to create or end a gap......just add 1 to the appropriate cell
            Dim c As FarPoint.Win.Spread.Cell = sv.Cells(Row, Col)
            ' The cell value is added to in place, so a count builds up across key presses for the
            ' same interval and approach.
            c.Value = c.Value + 1
            'These cases must end an in process gap.....
        Else
            ' Order matters here. The end time is stamped before the gap (end - start) goes into
            ' the grid.
            gCurGapEndTime(Appr) = fnVideoTime() 'mark end of current gap
            UpdateGapValueInGrid2(Appr) 'puts the gap value in the grid
            ' Clearing the flag marks the approach as having no open gap after its value has been
            ' recorded.
            gbGapEnabled(Appr) = False
        End If
        sv = Nothing
    End Sub


    Private Sub ShowGapStartTimes(ByVal Appr As Short)
        Dim sTime As String = gCurGapStartTime(Appr)
        Select Case Appr
            Case cNB
            Case cEB
            Case cSB
            Case cWB
        End Select
    End Sub

    Private Sub ShowGapEndTimes(ByVal Appr As Short)
        Dim sTime As String = gCurGapEndTime(Appr)
        Select Case Appr
            Case cNB
            Case cEB
            Case cSB
            Case cWB
        End Select
    End Sub

    ''' <summary>
    ''' Records a finished gap for one approach. It takes the gap length from the stored end and
    ''' start times, converts it to a bin column and adds 1 to that bin and to column 2. The row
    ''' uses a fixed 4 banks, matching the SP.NumBanks value of 4 that SavePCTASStudy sets.
    ''' </summary>
    Private Sub UpdateGapValueInGrid2(ByVal Appr As Short)
        Dim sv As FarPoint.Win.Spread.SheetView
        sv = vaGapData.ActiveSheet
        Dim Row As Short = gCurIntNum * 4 + Appr
        ' Example: a start of 100 and an end of 107 give 7, which fnGapCol maps to column 5.
        Dim GapVal As Short = gCurGapEndTime(Appr) - gCurGapStartTime(Appr)
        Dim Col As Short = fnGapCol(GapVal)
        ' fnGapCol returns 0 for gaps shorter than 2, so such gaps change neither the bin nor the
        ' total.
        If Col > 0 Then
            Dim c As FarPoint.Win.Spread.Cell = sv.Cells(Row, Col)
            c.Value = c.Value + 1
            ' Column 2 is raised by one here rather than being summed again, so it stays equal to
            ' the sum of the bins only while every change goes through this path or through
            ' UpdateGapTotals.
            Col = 2
            c = sv.Cells(Row, Col)
            c.Value = c.Value + 1
        End If
        sv = Nothing
    End Sub


    ''' <summary>
    ''' Records a gap whose length is taken from the approach's status label text instead of from
    ''' the stored times, then rebuilds the row total in column 2 by summing the bins.
    ''' </summary>
    Private Sub UpdateGapValueInGrid(ByVal Appr As Short)
        Dim GapVal As Short
        ' For an approach other than the four constants, GapVal stays 0, fnGapCol returns 0 and
        ' nothing is recorded.
        Select Case Appr
            Case cNB
                GapVal = lblGapStatusNB.Text
            Case cEB
                GapVal = lblGapStatusEB.Text
            Case cSB
                GapVal = lblGapStatusSB.Text
            Case cWB
                GapVal = lblGapStatusWB.Text
        End Select
        Dim sv As FarPoint.Win.Spread.SheetView
        sv = vaGapData.ActiveSheet
        Dim Row As Short = gCurIntNum * 4 + Appr
        Dim Col As Short = fnGapCol(GapVal)
        If Col > 0 Then
            Dim c As FarPoint.Win.Spread.Cell = sv.Cells(Row, Col)
            c.Value = c.Value + 1
            UpdateGapTotals(Row) 'to update Col I in the appropriate row in the grid
        End If
        sv = Nothing

    End Sub

    ''' <summary>
    ''' Sets column 2 of a row to the sum of every column from 3 to the last one, so the total
    ''' always matches the bins, including after a manual edit. Columns 0 to 2 are not part of the
    ''' sum.
    ''' </summary>
    Private Sub UpdateGapTotals(ByVal Row As Integer)
        Dim sv As FarPoint.Win.Spread.SheetView = vaGapData.ActiveSheet
        Dim GapTotal As Short = 0
        ' now sum up columns 3 and up which will go into column 2 later
        For Col As Short = 3 To sv.ColumnCount - 1
            Dim c As FarPoint.Win.Spread.Cell = sv.Cells(Row, Col)
            GapTotal = GapTotal + c.Value
        Next
        Dim ct As FarPoint.Win.Spread.Cell
        Dim Col2 As Short = 2
        ct = sv.Cells(Row, Col2)
        ct.Value = GapTotal
        sv = Nothing
    End Sub

    ''' <summary>
    ''' Shows the status label for one approach with the given text and back color. Any approach
    ''' value outside the four cases changes nothing.
    ''' </summary>
    Private Sub UpdateGapStatusIndicators(ByVal Appr As Short, ByVal sText As String, ByVal colBC As Color)
        Select Case Appr
            Case cNB
                lblGapStatusNB.Visible = True
                lblGapStatusNB.Text = sText
                lblGapStatusNB.BackColor = colBC
            Case cEB
                lblGapStatusEB.Visible = True
                lblGapStatusEB.Text = sText
                lblGapStatusEB.BackColor = colBC
            Case cSB
                lblGapStatusSB.Visible = True
                lblGapStatusSB.Text = sText
                lblGapStatusSB.BackColor = colBC
            Case cWB
                lblGapStatusWB.Visible = True
                lblGapStatusWB.Text = sText
                lblGapStatusWB.BackColor = colBC
        End Select
    End Sub

    ''' <summary>
    ''' Maps a gap length to a grid column in bins two units wide, using integer division. Lengths
    ''' under 2 return 0, which callers take to mean the gap is not recorded. Examples: 2 or 3 go to
    ''' column 3, 5 goes to column 4, 32 goes to column 18, and 40 would go to column 22 but is
    ''' capped at 18, so bins run from column 3 to column 18.
    ''' </summary>
    Private Function fnGapCol(ByVal dGap As Double) As Short
        If dGap < 2 Then
            Return 0
        Else
            fnGapCol = (dGap \ 2) + 2
        End If
        If dGap > 32 Then fnGapCol = 18
    End Function


    ''' <summary>
    ''' For each approach with an open gap, works out the time between its stored start and end.
    ''' </summary>
    Private Sub UpdateGapStatus(ByVal Appr As Short)
        Dim Gap As Short
        Select Case Appr
            Case cNB
                If gbGapEnabled(cNB) = True Then
                    Gap = gCurGapEndTime(cNB) - gCurGapStartTime(cNB)
                Else
                    'End the Gap - display time and add to appropriate cell
                End If
            Case cEB
                If gbGapEnabled(cEB) = True Then
                    Gap = gCurGapEndTime(cEB) - gCurGapStartTime(cEB)
                Else
                    'End the Gap - display time and add to appropriate cell
                End If
            Case cSB
                If gbGapEnabled(cSB) = True Then
                    Gap = gCurGapEndTime(cSB) - gCurGapStartTime(cSB)
                Else
                    'End the Gap - display time and add to appropriate cell
                End If
            Case cWB
                If gbGapEnabled(cWB) = True Then
                    Gap = gCurGapEndTime(cWB) - gCurGapStartTime(cWB)
                Else
                    'End the Gap - display time and add to appropriate cell
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Decodes a key into an approach (0 = NB, 1 = EB, 2 = SB, 3 = WB) and a column (0 = gap key, 1
    ''' = count key). The keys are: G/g and B/b for NB, W/w and Q/q for EB, 7 and U/u for SB, : or ;
    ''' and L/l for WB. A key only counts while its approach's checkbox is checked. Because no key
    ''' is shared between approaches, at most one block writes the outputs. When nothing matches,
    ''' both ByRef outputs are left as the caller set them.
    ''' </summary>
    Private Sub GridRowCol(ByVal K As Short, ByRef Appr As Short, ByRef Col As Short)
        'returns appr and column based on the NBPed button pushed.......0 = no approach or gap
        Dim C1 As Short
        Dim C2 As Short
        Dim C3 As Short
        Dim C4 As Short
        'This is for the North-bound approach
        If chkNB.Checked = True Then
            'they return vertical gap
            Select Case K 'key pressed
                Case Is = Asc("G"), Asc("g")
                    C1 = 1
                Case Else
                    C1 = 0
            End Select
            ' A Short in an If is true when it is nonzero, so 1 here, and the 2 set for the SB gap
            ' key below, both count as a match.
            If C1 Then ' the condition was true (c0 = 1)
                Appr = 0 'Return case is this is a vertical gap 
                Col = 0
            Else
                'they return vert count
                Select Case K
                    Case Is = Asc("B"), Asc("b")
                        C1 = 1
                    Case Else
                        C1 = 0
                End Select
                If C1 Then
                    Appr = 0
                    Col = 1
                End If
            End If
        End If
        'This is for the East-bound approach
        If chkEB.Checked = True Then
            Select Case K
                Case Is = Asc("W"), Asc("w")
                    C2 = 1
                Case Else
                    C2 = 0
            End Select
            If C2 Then
                Appr = 1
                Col = 0
            Else
                Select Case K
                    Case Is = Asc("Q"), Asc("q")
                        C2 = 1
                    Case Else
                        C2 = 0
                End Select
                If C2 Then
                    Appr = 1
                    Col = 1
                End If
            End If
        End If
        'This is for the South-bound approach
        If chkSB.Checked = True Then
            Select Case K
                Case Is = Asc("7")
                    C3 = 2
                Case Else
                    C3 = 0
            End Select
            If C3 Then
                Appr = 2
                Col = 0
            Else
                Select Case K
                    Case Is = Asc("U"), Asc("u")
                        C3 = 1
                    Case Else
                        C3 = 0
                End Select
                If C3 Then
                    Appr = 2
                    Col = 1
                End If
            End If
        End If
        'This is for the West-bound approach
        If chkWB.Checked = True Then
            Select Case K
                Case Is = Asc(":"), Asc(";")
                    C4 = 1
                Case Else
                    C4 = 0
            End Select
            If C4 Then
                Appr = 3
                Col = 0
            Else
                Select Case K
                    Case Is = Asc("L"), Asc("l")
                        C4 = 1
                    Case Else
                        C4 = 0
                End Select
                If C4 Then
                    Appr = 3
                    Col = 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the study to a .pct text file. In normal mode it asks the user for the file name and
    ''' returns without writing on Cancel. In temp mode it overwrites Temp.pct in the study folder
    ''' without asking. SP is filled from the form first, and then the header and grid are written
    ''' one value per line. The order of the writes is the layout of the file, so adding or moving a
    ''' write changes that layout.
    ''' </summary>
    Private Sub SavePCTASStudy(ByVal bSaveTempMode As Boolean)
        'bSaveTempMode = true => SAVES in temporary file (USED in video proc mode when leaving it to
        ' set up a study for reports, export to Excel...then it comes Back to set up modify the 
        ' controls and Lvideo settings

        Dim FileName As String

        diaSaveStudy.InitialDirectory = SYS.PCTASFilePath
        diaSaveStudy.Filter = "COUNTpro Study Files|*.pct"

        If bSaveTempMode = False Then 'prompt user to save file in User-specified name
            Dim DialogStatus = diaSaveStudy.ShowDialog()
            If DialogStatus = Windows.Forms.DialogResult.Cancel Then Exit Sub
            FileName = diaSaveStudy.FileName
        Else 'autosaving the file
            FileName = (SYS.PCTASFilePath & "Temp.pct") ' Create Temp File
            ' The old temp file is deleted first (FileMode.Create below also truncates a file).
            If System.IO.File.Exists(FileName) Then
                System.IO.File.Delete(FileName)
            End If
        End If

        'Populate SP: then write out to the file
        SP.PCTASFilename = System.IO.Path.GetFileName(FileName)
        SP.PCTVersion = "1.2"
        SP.StudyType = 22
        SP.CurrentTemplate = "Gap Study"
        SP.StartDate = DateTimePicker1.Text
        SP.StartTime = Format(gdOrigStartTime, "HH:mm:ss")
        SP.VideoDuration = fnVidNumSecs(Me.lblDuration.Text)
        ' A zoom of 0 has not been set yet. It is stored as 10, which the zoom slider treats as a
        ' factor of 1.0.
        If SP.CurZoom = 0 Then SP.CurZoom = 10 'set zoom to 1X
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
        SP.Bank1Selected = False
        SP.Bank2Selected = False
        SP.Bank3Selected = False
        SP.Bank4Selected = False
        'from grid data
        SP.NumColsInGrid = CShort(vaGapData.ActiveSheet.ColumnCount)
        SP.NumRowsInGrid = CShort(vaGapData.ActiveSheet.RowCount)
        SP.NumBanks = 4
        ' The first NumBanks rows are not interval rows. Example: 100 rows with 4 banks give (100
        ' - 4) / 4 = 24 intervals.
        SP.NumIntervals = (vaGapData.ActiveSheet.RowCount - SP.NumBanks) / SP.NumBanks

        'write data
        Dim SW As IO.StreamWriter
        Dim FS As IO.FileStream = New IO.FileStream(FileName, IO.FileMode.Create)
        SW = New IO.StreamWriter(FS)
        SW.Write(SP.PCTVersion & vbCrLf)
        SW.Write(modMain.fnPathName(SP.VideoFileFullPath) & vbCrLf)
        ' The playlist block is always a count, then one file name per line, then the current file
        ' number. A single video is written as count 1, its file name and 1, and PL.FileName is
        ' resized so it holds that one name too.
        If PL.NumFilesInPlaylist > 1 Then
            SW.Write(PL.NumFilesInPlaylist & vbCrLf)
            Dim sTempFileName As String
            For i As Short = 1 To PL.NumFilesInPlaylist
                sTempFileName = PL.FileName(i)
                SW.Write(sTempFileName & vbCrLf)
            Next
            SW.Write(Trim(Str(PL.CurVideoNum)) & vbCrLf)
        Else
            SW.Write("1" & vbCrLf)
            ReDim PL.FileName(1)
            PL.FileName(1) = System.IO.Path.GetFileName(SP.VideoFileFullPath)
            SW.Write(PL.FileName(1) & vbCrLf)
            SW.Write("1" & vbCrLf)
        End If
        SW.Write(Format(SP.StartDate, fnDateMask()) & vbCrLf)
        SW.Write(Format(SP.StartTime, "HH:mm:ss") & vbCrLf)
        SW.Write(Format(SP.VideoDuration, "#####") & vbCrLf)
        SW.Write(Format(SP.CurZoom, "#.#") & vbCrLf)
        SW.Write(Format(SP.PlaybackSpeed, "##.#") & vbCrLf)
        SW.Write(Format(SP.CurVideoTime, "HH:mm:ss") & vbCrLf)
        SW.Write(Format(SP.StudyType, "#") & vbCrLf)
        SW.Write(Format(SP.Interval, "##") & vbCrLf)
        SW.Write(Format(SP.NumIntervals, "####") & vbCrLf)
        SW.Write(SP.OtherTitle & vbCrLf)
        ' The Boolean values are written as their text form, True or False, through string
        ' concatenation.
        SW.Write(SP.NBSelected & vbCrLf)
        SW.Write(SP.SBSelected & vbCrLf)
        SW.Write(SP.EBSelected & vbCrLf)
        SW.Write(SP.WBSelected & vbCrLf)
        SW.Write(SP.NWBSelected & vbCrLf)
        SW.Write(SP.SWBSelected & vbCrLf)
        SW.Write(SP.NEBSelected & vbCrLf)
        SW.Write(SP.SEBSelected & vbCrLf)
        SW.Write(SP.Bank1Selected & vbCrLf)
        SW.Write(SP.Bank2Selected & vbCrLf)
        SW.Write(SP.Bank3Selected & vbCrLf)
        SW.Write(SP.Bank4Selected & vbCrLf)
        SW.Write(SP.ApprOpt1Selected & vbCrLf)
        SW.Write(SP.ApprOpt2Selected & vbCrLf)
        SW.Write(SP.ApprOpt3Selected & vbCrLf)
        SW.Write(SP.ApprOpt4Selected & vbCrLf)
        SW.Write(SP.CurrentTemplate & vbCrLf)
        SW.Write(SP.UTurnSelected & vbCrLf)
        SW.Write(SP.BikesSelected & vbCrLf)
        SW.Write(SP.PedsSelected & vbCrLf)
        'New items
        SW.Write(SP.GridStartTime & vbCrLf)
        SW.Write(SP.NumColsInGrid & vbCrLf)
        SW.Write(SP.NumRowsInGrid & vbCrLf)
        SW.Write(SP.NumBanks & vbCrLf)
        'Save grid
        Dim ValItem As String
        Dim sv As FarPoint.Win.Spread.SheetView = vaGapData.ActiveSheet
        ' The grid rows are written from row NumBanks on, the same rows counted in NumIntervals.
        ' Each row is written from column 1 to the last column, with every cell's text followed by
        ' a comma, so each line ends in a comma.
        For Row As Short = SP.NumBanks To sv.RowCount - 1
            For Col As Short = 1 To sv.ColumnCount - 1
                Dim c As FarPoint.Win.Spread.Cell
                c = sv.Cells(Row, Col)
                ValItem = c.Text
                SW.Write(ValItem & ",")
            Next
            SW.Write(vbCrLf)
        Next
        sv = Nothing
        SW.Close()
        FS.Close()


        If bSaveTempMode = False Then MsgBox("Current Study Saved")

    End Sub

    ''' <summary>
    ''' The speed slider works in half-steps: its value is the speed times 2. Example: 1.5x puts the
    ''' slider at 3. A stored speed of 0 is treated as 1x.
    ''' </summary>
    Private Sub SetPlaybackSpeed()
        'set playback speed
        Dim dPbSpd As Double = SP.PlaybackSpeed
        If dPbSpd = 0 Then dPbSpd = 1

        SetVideoPlaybackRate(dPbSpd)
        sldrPlaybackSpeed.Value = dPbSpd * 2

        txtPlaybackSpeed.Text = Trim(Str(dPbSpd)) & "x"
    End Sub

    ''' <summary>
    ''' Toggles the study between running and stopped. Starting hides Export, Report and Save,
    ''' resumes the video and mutes its audio. Stopping pauses the video, shows the buttons again
    ''' (Report only when gbEnableReports is set) and autosaves to the temp file. gbStudyStarted is
    ''' the state this toggle reads and flips.
    ''' </summary>
    Private Sub UpdateStartStopStatus()
        ShowStatusMessage(0)

        If gbStudyStarted = False Then
            btnExport.Visible = False
            btnReport.Visible = False
            btnSave.Visible = False
            btnStartStudy.Text = "Stop"
            btnPlayPause.Text = "PAUSE"
            gbStudyStarted = True ' start the Study
            ResumeVideo()
            MuteAudio()
        Else
            TogglePauseVideo()
            btnExport.Visible = True
            If gbEnableReports Then
                btnReport.Visible = True
            End If
            btnSave.Visible = True
            btnStartStudy.Text = "Start"
            btnPlayPause.Text = "PLAY"
            gbStudyStarted = False ' stop the Study
            gbVideoIsPlaying = False
            SavePCTASStudy(True) 'save in Temp mode now that study is stopped
        End If
    End Sub


    ''' <summary>
    ''' Shows one of the fixed prompts by number. 0 or any unknown number hides the status label.
    ''' DoEvents lets the label repaint at once, even while the caller keeps the UI thread busy.
    ''' </summary>
    Private Sub ShowStatusMessage(ByVal MsgNum As Short)
        Dim sMsg As String
        Select Case MsgNum
            Case 0
                sMsg = ""
            Case 1
                sMsg = "Click the File button and select a video to process."
            Case 2
                sMsg = "Enter starting date and time of video."
            Case 3
                sMsg = "Select Interval and Approaches then click Start."
            Case Else
                sMsg = ""
        End Select
   
        If sMsg = "" Then
            lblStatus.Visible = False
            lblStatus.Text = ""
        Else
            lblStatus.Visible = True
            lblStatus.Text = sMsg
        End If
        System.Windows.Forms.Application.DoEvents()
    End Sub

#Region "Scroll bar and text box event procedures"

    ''' <summary>
    ''' Zoom factor = slider value / 10, applied to a base size of 600 by 800. Example: a value of
    ''' 15 gives 1.5, so the window is 900 high and 1200 wide. The raw slider value is kept in
    ''' SP.CurZoom for saving.
    ''' </summary>
    Private Sub sldrZoom_Scroll_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles sldrZoom.Scroll
        Dim VideoHt As Long
        Dim VideoWd As Long

        Dim dZoomFact As Single = sldrZoom.Value / 10
        VideoHt = CSng(600) * dZoomFact
        VideoWd = CSng(800) * dZoomFact

        SetVideoWindowSize(VideoHt, VideoWd)

        txtZoomFactor.Text = Format(dZoomFact, "#.#")
        SP.CurZoom = sldrZoom.Value
    End Sub


    Private Sub sldrVideo_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles sldrVideo.Scroll

    End Sub

    ''' <summary>
    ''' The speed is half the slider value, so a value of 3 plays at 1.5x. It is stored in
    ''' SP.PlaybackSpeed so SetPlaybackSpeed and the save can restore it.
    ''' </summary>
    Private Sub sldrPlaybackSpeed_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles sldrPlaybackSpeed.Scroll
        Dim dPbSpd As Double
        Dim iPbSpd As Double

        iPbSpd = sldrPlaybackSpeed.Value
        dPbSpd = iPbSpd / 2
        SP.PlaybackSpeed = dPbSpd

        SetVideoPlaybackRate(dPbSpd)
        txtPlaybackSpeed.Text = Trim(Str(dPbSpd)) & "x"

    End Sub

#End Region

#Region "Misc Control event procedures"

    ''' <summary>
    ''' Each of these handlers returns at once while gbProcessEvents is False, so code that fills
    ''' the controls does not start the readiness checks.
    ''' </summary>
    Private Sub txtStartSec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartSec.TextChanged
        If gbProcessEvents = False Then Exit Sub
        CheckIfStartingTimeEntered()
    End Sub

    Private Sub txtStartMin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartMin.TextChanged
        If gbProcessEvents = False Then Exit Sub
        CheckIfStartingTimeEntered()
    End Sub

    Private Sub txtStartHr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartHr.TextChanged
        If gbProcessEvents = False Then Exit Sub
        CheckIfStartingTimeEntered()
    End Sub

    Private Sub chkSB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSB.CheckedChanged
        If gbProcessEvents = False Then Exit Sub
        CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkNB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNB.CheckedChanged
        If gbProcessEvents = False Then Exit Sub
        CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkWB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWB.CheckedChanged
        If gbProcessEvents = False Then Exit Sub
        CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkEB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEB.CheckedChanged
        If gbProcessEvents = False Then Exit Sub
        CheckIfStudyReadyToStart()
    End Sub

    Private Sub cmbStudyInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStudyInterval.SelectedIndexChanged
        If gbProcessEvents = False Then Exit Sub
        CheckIfStudyReadyToStart()
    End Sub

    ''' <summary>
    ''' Scrolling the video panel resets the video.
    ''' </summary>
    Private Sub pnlVideo_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlVideo.Scroll
        ResetVideo()
    End Sub

#End Region

    ''' <summary>
    ''' Gives a beep on each key release and on each key press on the form.
    ''' </summary>
    Private Sub frmGapStudyCP_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Beep()
    End Sub

    Private Sub frmGapStudyCP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Beep()
    End Sub

    ''' <summary>
    ''' Edit mode makes the grid editable, with typing replacing a cell's contents. Turning it off
    ''' sets the sheet back to read-only.
    ''' </summary>
    Private Sub chkEditMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEditMode.CheckedChanged
        gbEditMode = chkEditMode.Checked
        If gbEditMode = True Then
            vaGapData.ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
            vaGapData.EditModeReplace = True
        Else
            vaGapData.ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        End If
    End Sub

    ''' <summary>
    ''' The Change event fires after a cell edit. Summing the row again keeps column 2 equal to its
    ''' bins after a manual change.
    ''' </summary>
    Private Sub vaGapData_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles vaGapData.Change
        UpdateGapTotals(e.Row) 'total the row once the edit is complete
    End Sub

    ''' <summary>
    ''' gbVideoIsPlaying is flipped along with the pause toggle, and the button shows the action
    ''' that comes next. Focus goes back to the Start/Stop button afterwards.
    ''' </summary>
    Private Sub btnPlayPause_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayPause.Click
        TogglePauseVideo()
        If gbVideoIsPlaying Then
            btnPlayPause.Text = "PLAY"
            gbVideoIsPlaying = False
        Else
            btnPlayPause.Text = "PAUSE"
            gbVideoIsPlaying = True
        End If
        btnStartStudy.Focus()
    End Sub

    Private Sub btnReset_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetVideo()
        btnStartStudy.Focus()
    End Sub

    Private Sub btnSetCurPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCurPos.Click
        SetCurPosition(txtSetCurPos.Text)
    End Sub

    ''' <summary>
    ''' Moves the video to a time of day the user typed in, after checking that it lies inside the
    ''' study. Then it scrolls the grid so the rows of the matching interval are at the top.
    ''' </summary>
    Private Sub SetCurPosition(ByVal sTimeToSet As String)
        Dim dTime As Date
        Dim lIntervalNum As Long
        Dim lNumMins As Long
        Dim Row As Integer
        Dim lValidStartTime As Long
        Dim lValidEndTime As Long

        Dim lNumSecsToSet As Long = fnNumSecsSinceMidnite(sTimeToSet)
        ' fnNumSecsSinceMidnite returns -1 for text it cannot read as a time, and the move is
        ' refused.
        If lNumSecsToSet = -1 Then 'validate time is defined and is valid
            Beep()
            MsgBox("Please Enter a Valid Time.")
            Exit Sub
        End If

        Dim dValidEndTime As Date = DateAdd("s", CDbl(gNumSecsInStudy), gdOrigStartTime) 'end of study time
        lValidStartTime = fnNumSecsSinceMidnite(gdOrigStartTime)
        lValidEndTime = fnNumSecsSinceMidnite(dValidEndTime)
        ' In a study that runs past midnight, a time before its start is on the next day.
        If lNumSecsToSet < lValidStartTime Then lNumSecsToSet = lNumSecsToSet + 86400

        ' Example, for a study that starts at 08:00 (28800) and ends the same day: 07:00 (25200)
        ' is below the start, so it becomes 111600. That is above the end, so it is rejected.
        If lNumSecsToSet < lValidStartTime Or lNumSecsToSet > lValidEndTime Then
            Beep()
            MsgBox("Time must be between start and end of video")
            Exit Sub
        End If

        Dim lMSecsPastStartOfVid As Long
        ' The offset in milliseconds. An offset of zero is the start of the video.
        lMSecsPastStartOfVid = (fnNumSecsFromOrigTime(sTimeToSet)) * 1000
        ' A negative offset would be before the video starts, so no move is made.
        If lMSecsPastStartOfVid >= 0 Then
            SetCurVideoPosition(lMSecsPastStartOfVid)
            ' The half-second wait comes before the slider is synced from fnVideoTime, so the
            ' slider takes its value after the video has moved.
            DelayXSec(0.5)
            sldrVideo.Value = fnVideoTime()
            ' display grid at starting position
            dTime = CDate(sTimeToSet)
            ' Example: interval start 08:00, time 08:47 and a 15-minute interval give 47 \ 15 = 3,
            ' so the row is 3 * 4 = 12. A negative minute count is moved forward one day by adding
            ' 1440.
            lNumMins = DateDiff(DateInterval.Minute, gdIntStartTime, dTime)
            If lNumMins < 0 Then lNumMins = lNumMins + 1440 ' after midnight
            If (SP.Interval <> 0) Then
                lIntervalNum = lNumMins \ SP.Interval
            Else
                ' With an interval of 0 the division is skipped. lIntervalNum stays 0 and the grid
                ' scrolls to row 0.
                If Debugger.IsAttached Then Debugger.Break()
            End If
            Row = (lIntervalNum * SP.NumBanks)
            vaGapData.SetViewportTopRow(0, Row)
        End If
    End Sub

    Private Sub btnStartStudy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartStudy.Click
        UpdateStartStopStatus()
    End Sub

    ''' <summary>
    ''' The update timer is held off while the modal export dialog is open and turned back on when
    ''' it closes.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        timUpdateVideo.Enabled = False
        frmExportGapStudy.ShowDialog()
        timUpdateVideo.Enabled = True
    End Sub

    ''' <summary>
    ''' Saves the study (the user picks a file) with report mode flagged before showing report
    ''' options. The timer is turned back on and report mode cleared only when the timer is still
    ''' off after the dialog returns.
    ''' </summary>
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        timUpdateVideo.Enabled = False
        SP.ReportModeSelected = True
        SavePCTASStudy(False)
        SP.ReturnFormMode = 0
        frmReportOptions.ShowDialog()
        If Not timUpdateVideo.Enabled Then
            timUpdateVideo.Enabled = True
            SP.ReportModeSelected = False
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SavePCTASStudy(False)
    End Sub

    Private Sub btnExit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit1.Click
        Me.Close()
    End Sub

    Private Sub btnExit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit2.Click
        Close()
    End Sub

    ''' <summary>
    ''' On close, the update timer is stopped and disposed, the play and study flags are cleared and
    ''' the video is ended. Then the keypad interface is closed, if any device was enumerated, and
    ''' the startup form is shown modally.
    ''' </summary>
    Private Sub frmViewVideoData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        timUpdateVideo.Enabled = False
        timUpdateVideo.Dispose()
        gbVideoIsPlaying = False
        gbStudyStarted = False
        EndVideo()
        ' clean up XK-80
        If devices.Length <> 0 Then devices(selecteddevice).CloseInterface()
        AxVLC1 = Nothing

        Me.Dispose()
        frmStartupCP.ShowDialog()
    End Sub
    'these routines are here so that the startup form can deal with the event
    ' raised by the XK-80.....
    Public Sub Enumerate()
        Dim j As Integer
        Dim selectedindex As Integer = -1
        Dim result As Integer

        lblStatus.Visible = True
        ' Lists every attached PI Engineering HID device. The list is kept in devices for
        ' SetCallback and for the close handler.
        devices = PIEHid32Net.PIEDevice.EnumeratePIE()
        If devices.Length = 0 Then ' No Devices
            lblStatus.Text = "No Devices Found"
        Else  ' there is a XK-80 connected
            For j = 0 To devices.Length - 1
                ' A device is taken as an XK-80 only when it has usage page 12, a write length of
                ' 36, PID &H441 and version 26628. When several match, the last one in the list is
                ' used.
                If (devices(j).HidUsagePage = 12 And devices(j).WriteLength = 36) Then
                    ' OK this is a XK-80
                    Select Case devices(j).Pid
                        Case &H441 '= 1089 = XK-80 Pid 441Hex  & revision number = 26628
                            If devices(j).Version = 26628 Then
                                selectedindex = j
                                selecteddevice = j
                            End If
                    End Select
                End If
            Next

            If selectedindex <> -1 Then 'we found an XK-80 
                ' SetupInterface returns 0 on success. Any other result sets EnumerationSuccess to
                ' False.
                result = devices(selectedindex).SetupInterface()
                devices(selectedindex).suppressDuplicateReports = True
                If result <> 0 Then
                    lblStatus.Text = "Failed: Setup Interface on device: " + j.ToString
                    EnumerationSuccess = False
                Else
                    lblStatus.Text = "Success: Setup Interface"
                    ' The write buffer holds WriteLength bytes, indexes 0 to 35 for this device.
                    ReDim wdata(devices(selectedindex).WriteLength - 1)
                    EnumerationSuccess = True
                End If
            Else ' no XK-80 connected to this machine
                lblStatus.Text = "No COUNTPad 2 found"
                EnumerationSuccess = False
            End If
            If selectedindex <> -1 Then
                lblXK80Info1.Text = "# = " & devices.Length & "  Pid = " & devices(selectedindex).Pid & "  SelDev = " & selecteddevice
            End If
            ' The result label copies the status text only when at least one device was found.
            ' With none found, it keeps its previous text.
            lblXK80InitResult.Text = lblStatus.Text
        End If
    End Sub


    ''' <summary>
    ''' Registers this form, which implements the data and error handler interfaces, to receive the
    ''' selected keypad's reports. It needs Enumerate to have filled devices and set selecteddevice
    ''' first. Setting callNever to False allows the callbacks to be made.
    ''' </summary>
    Public Sub SetCallback()
        devices(selecteddevice).SetDataCallback(Me)
        devices(selecteddevice).SetErrorCallback(Me)
        devices(selecteddevice).callNever = False
    End Sub



End Class
