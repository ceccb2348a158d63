' Runs a turn-count study from a video. The study checkboxes and the interval combo re-check
' whether the study is ready, and the Start button switches between counting and stopped. While a
' study is running, keystrokes on the form either control the video or go to UpdateCountInGrid to
' be counted in the vaTurnData grid. Playback speed is kept as a whole-number slider value that is
' halved before it is sent to the player, so each step moves 0.5x. Stopping a study pauses the
' video and writes Temp.pct through SavePCTASStudy, and the Save button writes the same text
' layout to a .pct file the user picks. State is shared through globals such as gbStudyStarted,
' gbVideoIsPlaying, gbProcessEvents and gCurActiveAppr, and through SP, whose NumBanks value gives
' the index of the first grid row the loops here read or paint.
Option Explicit On

Imports System.IO
Imports FarPoint.Win.Spread
Imports AxAXVLC

Partial Public Class frmTurnCPErgo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the green highlight from the approach in gCurActiveAppr to Appr. Each approach covers
    ''' the five columns after TP.StartCol, from the row at index SP.NumBanks down to the last row.
    ''' For example, if StartCol returns 10, columns 11 to 15 are repainted.
    ''' </summary>
    Private Sub HighlightCurrentAppr(ByVal Appr As Short)

        Dim col, startcol, endcol, iii As Short
        Dim myCell As FarPoint.Win.Spread.Cell
        Dim VA As FarPoint.Win.Spread.SheetView, tRow As Short

        ' An unchecked approach only beeps and leaves the highlight unchanged. A value that
        ' matches none of the four cases falls through and is highlighted anyway.
        Select Case Appr
            Case cNB : If chkNB.Checked = False Then Beep() : Exit Sub
            Case cSB : If chkSB.Checked = False Then Beep() : Exit Sub
            Case cEB : If chkEB.Checked = False Then Beep() : Exit Sub
            Case cWB : If chkWB.Checked = False Then Beep() : Exit Sub
        End Select

        ' The old approach must be repainted LightCyan before gCurActiveAppr is overwritten below,
        ' or its green cells would stay behind.
        VA = vaTurnData.ActiveSheet
        'remove old highlighting
        startcol = TP.StartCol(gCurActiveAppr)
        col = startcol + 1
        Endcol = startcol + 5
        For iii = col To Endcol
            For tRow = SP.NumBanks To VA.RowCount - 1
                myCell = VA.Cells(tRow, iii)
                myCell.BackColor = Color.LightCyan
                myCell.ForeColor = Color.Black
            Next
        Next

        'highlight current approach
        startcol = TP.StartCol(Appr)
        col = startcol + 1
        Endcol = startcol + 5
        For iii = col To Endcol
            For tRow = SP.NumBanks To VA.RowCount - 1
                myCell = VA.Cells(tRow, iii)
                myCell.BackColor = Color.LightGreen
                myCell.ForeColor = Color.Black
            Next
        Next

        ' Remembered so the next call knows which columns to un-highlight.
        gCurActiveAppr = Appr
        VA = Nothing

    End Sub

    ''' <summary>
    ''' Writes the study settings, then the grid contents, as CRLF-separated text. A reader of .pct
    ''' files has to take the lines in exactly this order.
    ''' </summary>
    Private Sub SavePCTASStudy(ByVal bSaveTempMode As Boolean)

        Dim sFileName, sData As String
        Dim VA As FarPoint.Win.Spread.SheetView
        Dim row, col As Short
        Dim myCell As FarPoint.Win.Spread.Cell
        Dim objWriter As System.IO.StreamWriter
        Dim objFStream As System.IO.FileStream
        Dim iii As Short

        diaSaveStudy.InitialDirectory = SYS.PCTASFilePath
        diaSaveStudy.Filter = "COUNTpro Study Files|*.pct"

        ' Temp mode skips the dialog and replaces any existing Temp.pct. Cancelling the dialog
        ' returns before SP is changed or any file is opened.
        If bSaveTempMode = False Then
            If diaSaveStudy.ShowDialog = DialogResult.Cancel Then Exit Sub
            sFileName = diaSaveStudy.FileName
        Else
            sFileName = SYS.PCTASFilePath & "Temp.pct"
            If File.Exists(sFileName) = True Then File.Delete(sFileName)
        End If


        SP.PCTVersion = "1.2"
        SP.StudyType = 5

        ' The template DefineKeyboardMappings read: keyboard input reads KBErgo, every other mode CPErgo.
        If SYS.DataInputMode <> cKeyboardInput Then
            SP.CurrentTemplate = "Turn Count CPErgo"
        Else
            SP.CurrentTemplate = "Turn Count KBErgo"
        End If
        SP.StartDate = DateTimePicker1.Text
        SP.StartTime = Format(gdOrigStartTime, "HH:mm:ss")
        SP.VideoDuration = fnVidNumSecs(lblDuration.Text)
        SP.Interval = cmbStudyInterval.Text
        SP.OtherTitle = gsOtherMovementTitle
        SP.CurZoom = sldrZoom.Value
        ' The slider holds twice the rate, so a slider value of 3 is saved as 1.5.
        SP.PlaybackSpeed = sldrPlaybackSpeed.Value / 2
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
        SP.PedsSelected = chkPeds.Checked
        If SP.OtherTitle = "" Then SP.OtherTitle = "None"
        SP.Bank1Selected = chkBank1.Checked
        SP.Bank2Selected = False
        SP.Bank3Selected = False
        SP.Bank4Selected = False
        SP.ApprOpt1Selected = False : SP.ApprOpt2Selected = False : SP.ApprOpt3Selected = False : SP.ApprOpt4Selected = False
        SP.NumColsInGrid = vaTurnData.ActiveSheet.ColumnCount
        SP.NumRowsInGrid = vaTurnData.ActiveSheet.RowCount
        ' Rows before index NumBanks are excluded, and the rest are divided per bank: 25 rows with
        ' 1 bank give 24 intervals, and 26 rows with 2 banks give 12.
        SP.NumIntervals = (vaTurnData.ActiveSheet.RowCount - SP.NumBanks) / SP.NumBanks

        'code to write to text format STARTS HERE
        objFStream = New System.IO.FileStream(sFileName, IO.FileMode.Create)
        objWriter = New System.IO.StreamWriter(objFStream)

        objWriter.Write(SP.PCTVersion & vbCrLf)
        objWriter.Write(fnPathName(SP.VideoFileFullPath) & vbCrLf)
        ' Playlist block: a count, one file name per line, then the current video number. A single
        ' video writes 1, its name, 1, so the block has the same shape either way.
        If PL.NumFilesInPlaylist > 1 Then
            objWriter.Write(PL.NumFilesInPlaylist & vbCrLf)
            For iii = 1 To PL.NumFilesInPlaylist
                sData = PL.FileName(iii)
                objWriter.Write(sData & vbCrLf)
            Next
            objWriter.Write(Trim(Str(PL.CurVideoNum)) & vbCrLf)
        Else
            objWriter.Write("1" & vbCrLf)
            objWriter.Write(SP.VideoFileName & vbCrLf)
            objWriter.Write("1" & vbCrLf)
        End If
        ' Each header value goes on its own line through a Format mask, for example the duration
        ' as whole seconds and the speed with at most one decimal.
        objWriter.Write(Format(SP.StartDate, fnDateMask()) & vbCrLf)
        objWriter.Write(Format(SP.StartTime, "HH:mm:ss") & vbCrLf)
        objWriter.Write(Format(SP.VideoDuration, "#####") & vbCrLf)
        objWriter.Write(Format(SP.CurZoom, "#.#") & vbCrLf)
        objWriter.Write(Format(SP.PlaybackSpeed, "##.#") & vbCrLf)
        objWriter.Write(Format(SP.CurVideoTime, "HH:mm:ss") & vbCrLf)
        objWriter.Write(Format(SP.StudyType, "#") & vbCrLf)
        objWriter.Write(Format(SP.Interval, "##") & vbCrLf)
        objWriter.Write(Format(SP.NumIntervals, "####") & vbCrLf)
        objWriter.Write(SP.OtherTitle & vbCrLf)
        objWriter.Write(CStr(SP.NBSelected) & vbCrLf)
        objWriter.Write(CStr(SP.SBSelected) & vbCrLf)
        objWriter.Write(CStr(SP.EBSelected) & vbCrLf)
        objWriter.Write(CStr(SP.WBSelected) & vbCrLf)
        objWriter.Write(CStr(SP.NWBSelected) & vbCrLf)
        objWriter.Write(CStr(SP.SWBSelected) & vbCrLf)
        objWriter.Write(CStr(SP.NEBSelected) & vbCrLf)
        objWriter.Write(CStr(SP.SEBSelected) & vbCrLf)
        objWriter.Write(CStr(SP.Bank1Selected) & vbCrLf)
        objWriter.Write(CStr(SP.Bank2Selected) & vbCrLf)
        objWriter.Write(CStr(SP.Bank3Selected) & vbCrLf)
        objWriter.Write(CStr(SP.Bank4Selected) & vbCrLf)
        objWriter.Write(CStr(SP.ApprOpt1Selected) & vbCrLf)
        objWriter.Write(CStr(SP.ApprOpt2Selected) & vbCrLf)
        objWriter.Write(CStr(SP.ApprOpt3Selected) & vbCrLf)
        objWriter.Write(CStr(SP.ApprOpt4Selected) & vbCrLf)
        objWriter.Write(SP.CurrentTemplate & vbCrLf)
        objWriter.Write(CStr(SP.UTurnSelected) & vbCrLf)
        objWriter.Write(CStr(SP.BikesSelected) & vbCrLf)
        objWriter.Write(CStr(SP.PedsSelected) & vbCrLf)
        objWriter.Write(CStr(SP.GridStartTime) & vbCrLf)
        objWriter.Write(CStr(SP.NumColsInGrid) & vbCrLf)
        objWriter.Write(CStr(SP.NumRowsInGrid) & vbCrLf)
        objWriter.Write(CStr(SP.NumBanks) & vbCrLf)

        ' Grid rows start at index NumBanks and columns start at 1, so column 0 is not saved.
        ' Every cell, including the last one in a row, is followed by a comma, so each data line
        ' ends with a trailing comma before the CRLF.
        VA = vaTurnData.ActiveSheet
        For row = SP.NumBanks To (VA.RowCount - 1)
            For col = 1 To (VA.ColumnCount - 1)
                myCell = VA.Cells(row, col)
                sData = myCell.Text
                objWriter.Write(sData & ",")
            Next
            objWriter.Write(vbCrLf)
        Next row
        VA = Nothing

        ' The writer is closed first so its buffered text reaches the stream before the stream is
        ' closed.
        objWriter.Close()
        objFStream.Close()
        'code to write to text format ENDS HERE

        If bSaveTempMode = False Then MsgBox("Current Study Saved")


    End Sub

    ''' <summary>
    ''' Re-applies the rate the slider now shows: for example, a slider value of 5 plays at 2.5x and
    ''' displays "2.5x".
    ''' </summary>
    Private Sub SetPlaybackSpeed()

        Dim iWholeNum As Double, iFract As Double

        iWholeNum = sldrPlaybackSpeed.Value
        iFract = iWholeNum / 2
        SetVideoPlaybackRate(iFract)
        sldrPlaybackSpeed.Value = iWholeNum
        txtPlaybackSpeed.Text = Trim(Str(iFract)) + "x"

    End Sub

    ''' <summary>
    ''' Steps the slider down by one, with a floor of 1 (0.5x). For example, 7 becomes 6 and plays
    ''' at 3x.
    ''' </summary>
    Private Sub SlowVideo()

        Dim iWholeNum As Double, iFract As Double

        iWholeNum = sldrPlaybackSpeed.Value
        iWholeNum = iWholeNum - 1
        If iWholeNum <= 1 Then iWholeNum = 1
        iFract = iWholeNum / 2
        SetVideoPlaybackRate(iFract)
        sldrPlaybackSpeed.Value = iWholeNum
        txtPlaybackSpeed.Text = Trim(Str(iFract)) + "x"

    End Sub

    ''' <summary>
    ''' Steps the slider up by one, with a cap of 40 (20x). For example, 39 becomes 40 and further
    ''' presses stay at 20x.
    ''' </summary>
    Private Sub SpeedVideo()

        Dim iWholeNum As Double, iFract As Double

        iWholeNum = sldrPlaybackSpeed.Value
        iWholeNum = iWholeNum + 1
        If iWholeNum >= 40 Then iWholeNum = 40
        iFract = iWholeNum / 2
        SetVideoPlaybackRate(iFract)
        sldrPlaybackSpeed.Value = iWholeNum
        txtPlaybackSpeed.Text = Trim(Str(iFract)) + "x"

    End Sub

    ''' <summary>
    ''' Toggles between running and stopped. The status line is cleared first in both directions.
    ''' </summary>
    Private Sub UpdateStartStopStatus()

        ShowStatusMessage(0)

        ' Starting hides Export, Report and Save so the study can't be saved or exported while
        ' counts are being entered, then starts the video.
        If gbStudyStarted = False Then
            btnExport.Visible = False : btnReport.Visible = False : btnSave.Visible = False
            btnStartStudy.Text = "Stop"
            btnStartStudy.BackColor = Color.LightPink
            btnPlayPause.Text = "PAUSE"
            gbStudyStarted = True
            ResumeVideo()
        Else
            ' Pausing only when the player reports it is playing keeps TogglePauseVideo from
            ' resuming a video that is already paused.
            If AxVLC.playlist.isPlaying Then TogglePauseVideo()
            ' Report stays hidden after stopping as well; only Export and Save come back.
            btnExport.Visible = True : btnReport.Visible = False : btnSave.Visible = True
            btnStartStudy.Text = "Start"
            btnStartStudy.BackColor = Color.LightGreen
            btnPlayPause.Text = "PLAY"
            gbStudyStarted = False
            gbVideoIsPlaying = False
            ' Every stop writes the current grid to Temp.pct without a prompt.
            SavePCTASStudy(True)
        End If

    End Sub

    Private Sub btnPlayPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayPause.Click

        TogglePauseVideo()
        ' The flag and caption are flipped after the toggle, so the caption always names the
        ' action the next click will perform.
        If gbVideoIsPlaying = True Then btnPlayPause.Text = "PLAY" : gbVideoIsPlaying = False Else btnPlayPause.Text = "PAUSE" : gbVideoIsPlaying = True
        btnStartStudy.Focus()

    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        ResetVideo()
        btnStartStudy.Focus()

    End Sub

    Private Sub btndSetCurPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCurPos.Click

        SetCurPosition(txtSetCurPos.Text)

    End Sub

    ''' <summary>
    ''' Moves the video to a clock time the user typed. The time must fall inside the study window,
    ''' which is gdOrigStartTime plus gNumSecsInStudy seconds.
    ''' </summary>
    Private Sub SetCurPosition(ByVal sTimeToSet As String)

        Dim lSecs As Long, lSecsEndVid As Long, lSecsStartVid As Long
        Dim lMilisecs As Long
        Dim dEndTime As DateTime

        lSecs = fnNumSecsSinceMidnite(sTimeToSet)
        ' fnNumSecsSinceMidnite returns -1 for text it can't parse, which stops here before any
        ' video call.
        If lSecs = -1 Then Beep() : MsgBox("Please Enter a Valid Time.") : Exit Sub
        dEndTime = DateAdd("s", gNumSecsInStudy, gdOrigStartTime)
        lSecsStartVid = fnNumSecsSinceMidnite(gdOrigStartTime)
        lSecsEndVid = fnNumSecsSinceMidnite(dEndTime)
        ' In a study that runs past midnight, a time before its start is on the next day.
        If lSecs < lSecsStartVid Then lSecs = lSecs + 86400
        If lSecs < lSecsStartVid Or lSecs > lSecsEndVid Then Beep() : MsgBox("Time must be between start and end of video") : Exit Sub
        ' The player is positioned by the offset from the study start, converted from seconds to
        ' milliseconds. The video slider is then re-read from the player so both stay in step.
        lMilisecs = fnNumSecsFromOrigTime(sTimeToSet)
        lMilisecs = lMilisecs * 1000 'convert seconds to milliseconds
        SetCurVideoPosition(lMilisecs)
        lblVideoTime.Text = txtSetCurPos.Text
        sldrVideo.Value = fnVideoTime()

    End Sub

    Private Sub btnStartStudy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartStudy.Click

        UpdateStartStopStatus()

    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click

        frmExportTurnDX1Template.ShowDialog()

    End Sub

    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click

        frmReportOptions.ShowDialog()

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        SavePCTASStudy(False)

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Stops the update timer before the player is ended, then clears the study flags and returns
    ''' to the startup form as a modal dialog.
    ''' </summary>
    Private Sub frmViewVideoData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        timUpdateVideo.Enabled = False
        timUpdateVideo.Dispose()
        gbVideoIsPlaying = False
        gbStudyStarted = False
        EndVideo()
        AxVLC = Nothing
        Me.Dispose()
        frmStartupCP.ShowDialog()

    End Sub

    ''' <summary>
    ''' Zoom is the slider value divided by 10, applied to a 600 x 800 base size: a slider value of
    ''' 15 gives 1.5, so 900 x 1200.
    ''' </summary>
    Private Sub sldZoom_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrZoom.Scroll

        Dim sngFactor As Single, lWidth As Long, lHeight As Long

        sngFactor = sldrZoom.Value / 10
        lWidth = 600 * sngFactor
        lHeight = 800 * sngFactor
        SetVideoWindowSize(lWidth, lHeight)
        txtZoomFactor.Text = Format(sngFactor, "#.#")

    End Sub

    Private Sub sldrVideo_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrVideo.Scroll

    End Sub

    ''' <summary>
    ''' Same calculation as SetPlaybackSpeed: the rate is half the slider value.
    ''' </summary>
    Private Sub sldrFrameRate_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrPlaybackSpeed.Scroll

        Dim iWholeNum As Double, iFract As Double

        iWholeNum = sldrPlaybackSpeed.Value
        iFract = iWholeNum / 2
        SetVideoPlaybackRate(iFract)
        sldrPlaybackSpeed.Value = iWholeNum
        txtPlaybackSpeed.Text = Trim(Str(iFract)) + "x"

    End Sub

    ''' <summary>
    ''' The start-time boxes and study options only trigger checks while gbProcessEvents is True;
    ''' otherwise their change events are ignored.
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

    Private Sub chkPeds_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPeds.CheckedChanged

        If gbProcessEvents = True Then CheckIfStudyReadyToStart()

    End Sub

    ''' <summary>
    ''' Checking the bank raises NumBanks with a ceiling of 2; unchecking sets it to 1. The grid is
    ''' rebuilt because NumBanks sets which rows the loops here treat as grid data, then readiness
    ''' is checked again.
    ''' </summary>
    Private Sub chkBank1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBank1.CheckedChanged
        If gbProcessEvents = True Then
            If chkBank1.Checked = True Then
                SP.NumBanks = SP.NumBanks + 1
                If SP.NumBanks = 3 Then SP.NumBanks = 2
            Else
                SP.NumBanks = 1
                If SP.NumBanks = -1 Then SP.NumBanks = 0
            End If
            InitTurnGrid()
            CheckIfStudyReadyToStart()
        End If
    End Sub

    ''' <summary>
    ''' Checking the bank adds one to NumBanks with a ceiling of 2; unchecking removes one with a
    ''' floor of 0. The grid is then rebuilt and readiness re-checked.
    ''' </summary>
    Private Sub chkBank2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBank2.CheckedChanged
        If gbProcessEvents = True Then
            If chkBank2.Checked = True Then
                SP.NumBanks = SP.NumBanks + 1
                If SP.NumBanks = 3 Then SP.NumBanks = 2
            Else
                SP.NumBanks = SP.NumBanks - 1
                If SP.NumBanks = -1 Then SP.NumBanks = 0
            End If
            InitTurnGrid()
            CheckIfStudyReadyToStart()
        End If
    End Sub

    Private Sub cmbStudyInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStudyInterval.SelectedIndexChanged

        If gbProcessEvents = True Then CheckIfStudyReadyToStart()

    End Sub

    ''' <summary>
    ''' Keys are acted on only while a study is started. Select Case takes the first match, so the
    ''' bracket, apostrophe, speed and play/pause keys listed first are never counted, even though
    ''' they fall inside 33 to 126.
    ''' </summary>
    Private Sub frmTurnCountPad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Dim AscVal As Short

        AscVal = AscW(e.KeyChar)

        If gbStudyStarted = True Then

            Select Case AscVal

                ' '[' and ']' only set the bank flags to True; nothing in this handler sets them
                ' back to False.
                Case 91 : gbBank1Enabled = True
                Case 93 : gbBank2Enabled = True
                Case 39 : ProcessOopsKey()

                ' '+' or '=' speeds the video up, and '-' or '_' slows it down, by 0.5x per press.
                Case 43, 61 : SpeedVideo()
                Case 45, 95 : SlowVideo()

                ' Space, backslash and '|' resume the video when the flag says it is stopped, and
                ' otherwise toggle pause.
                Case Keys.Space, 92, 124 : If gbVideoIsPlaying = False Then ResumeVideo() Else TogglePauseVideo()

                ' Any other printable ASCII key is recorded as a count and kept in
                ' gLastKeyPressed.
                Case 33 To 126
                    UpdateCountInGrid(AscVal)
                    gLastKeyPressed = AscVal

            End Select

        End If

    End Sub

    Private Sub pnlVideo_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlVideo.Scroll

        ResetVideo()

    End Sub

    ''' <summary>
    ''' Message 0, or any number outside 1 to 3, hides the status label instead of showing an empty
    ''' one.
    ''' </summary>
    Private Sub ShowStatusMessage(ByVal MsgNum As Short)

        Dim sMsg As String

        Select Case MsgNum
            Case 0 : sMsg = ""
            Case 1 : sMsg = "Click the File button and select a video to process."
            Case 2 : sMsg = "Enter starting date and time of video."
            Case 3 : sMsg = "Select Interval, Approaches, and Optional Events, then click Start."
            Case Else : sMsg = ""
        End Select

        If sMsg = "" Then
            lblStatus.Visible = False
            lblStatus.Text = ""
        Else
            lblStatus.Visible = True
            lblStatus.Text = sMsg
        End If

    End Sub

    ''' <summary>
    ''' Loads the key-to-movement template for the current input mode: COUNTpad input reads the
    ''' CPErgo TPT file and keyboard input reads the KBErgo KPT file.
    ''' </summary>
    Private Sub DefineKeyboardMappings()

        If SYS.DataInputMode = cCOUNTpadInput Then
            ReadCPErgoTPTFile()
        ElseIf SYS.DataInputMode = cKeyboardInput Then
            ReadKBErgoKPTFile()
        Else
            ' Any other input mode reads the keypad template, as frmTurnDX1Template does.
            ReadCPErgoTPTFile()
        End If

    End Sub

End Class
