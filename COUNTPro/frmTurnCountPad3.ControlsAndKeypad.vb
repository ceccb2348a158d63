' Drives the turn-count form's controls and links a USB COUNTPad keypad to it. Checkbox, combo and
' start-time events feed the readiness checks, and the sliders turn their integer positions into a
' video playback rate and zoom that are kept in SP. Enumerate picks the keypad, SetCallback
' registers the form for its reports, and CheckXK80Dongle runs a challenge-response exchange with
' it. HandlePIEHidData passes each report to the UI thread, where ParseKeyPress turns newly
' pressed keys into grid counts or video commands. Many UI updates go through the shared field c:
' code assigns a control to c, then SetText, SetVisible or ReadText acts on it, using Invoke when
' called off the UI thread.
Imports FarPoint.Win.Spread
Imports PIEHid32Net
Imports System.Text


Partial Public Class frmTurnCountPad3
    Inherits System.Windows.Forms.Form
    Implements PIEDataHandler, PIEErrorHandler

    ' COUNTPad Codes
    Private Const CNT_RESET = 193


    ' Set Controls

    Private Sub SetPlaybackSpeed()
        ' Applies the saved playback speed to the video and brings the slider and text box into
        ' line with it; a stored speed of 0 is treated as normal 1x speed.
        Dim Rate As Double
        Rate = SP.PlaybackSpeed
        If Rate = 0 Then
            Rate = 1
        End If
        SetVideoPlaybackRate(Rate)

        ' The slider works in half-steps of rate, so its value is twice the rate: 1.5x puts it at
        ' 3, and CInt rounds any rate that is not a multiple of 0.5.
        sldrPlaybackSpeed.Value = CInt(Rate * 2)
        txtPlaybackSpeed.Text = Trim(Str(Rate)) + "x"
    End Sub
    ''' <summary>
    ''' Takes the rate from the slider position instead of SP, so a slider value of 3 sends 1.5x to
    ''' the video and text box without changing SP.
    ''' </summary>
    Private Sub SetPlaybackSpeedOld()
        Dim Rate As Double
        Dim cur As Double
        cur = sldrPlaybackSpeed.Value
        Rate = cur / 2
        SetVideoPlaybackRate(Rate)
        sldrPlaybackSpeed.Value = cur

        txtPlaybackSpeed.Text = Trim(Str(Rate)) + "x"
    End Sub

    ''' <summary>
    ''' Toggles the study between running and stopped; both the Start/Stop button and the keypad's
    ''' start/stop keys reach this method, so they share one state change.
    ''' </summary>
    Private Sub UpdateStartStopStatus()
        Dim res As Integer

        ShowStatusMessage(StatusMsgs.blank)
        If Not gbStudyStarted Then      ' study not started, start study
            ' Each "c = control : SetX" pair first points the shared field c at a control and then
            ' calls the helper on it; the assignment must come first, or the helper changes
            ' whichever control c last held.
            c = btnExport : SetVisible(False)
            c = btnReport : SetVisible(False)
            c = btnSave : SetVisible(False)
            c = btnStartStudy : SetText("Stop")
            gbStudyStarted = True
            ' Starting a study plays the video with its sound muted; gbStudyStarted is already
            ' True by the time the video resumes.
            ResumeVideo()
            MuteAudio()
        Else        ' study already started, stop study
            ' TogglePauseVideo flips the pause state, so here it pauses only a playing video;
            ' afterwards gbVideoIsPlaying is forced to False, the Report button reappears only
            ' when gbEnableReports is set, and the study is saved with the argument True.
            TogglePauseVideo()
            c = btnExport : SetVisible(True)
            If gbEnableReports Then
                c = btnReport : SetVisible(True)
            End If
            c = btnSave : SetVisible(True)
            c = btnStartStudy : SetText("Start")
            gbStudyStarted = False
            gbVideoIsPlaying = False
            SavePCTASStudy(True)
        End If
    End Sub


    ''' <summary>
    ''' The zoom slider value is tenths of scale over an 800 by 600 base window: value 15 gives
    ''' factor 1.5 and a window 1200 wide and 900 high. Height is passed before width, and the raw
    ''' slider value is stored in SP.CurZoom.
    ''' </summary>
    Private Sub sldrZoom_Scroll_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrZoom.Scroll
        Dim NewHeight As Long
        Dim NewWidth As Long
        Dim ZoomFactor As Single
        ZoomFactor = sldrZoom.Value / 10
        NewHeight = 600 * ZoomFactor
        NewWidth = 800 * ZoomFactor
        SetVideoWindowSize(NewHeight, NewWidth)
        txtZoomFactor.Text = Format(ZoomFactor, "#.#")
        SP.CurZoom = sldrZoom.Value
    End Sub
    Private Sub sldrVideo_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrVideo.Scroll
        Dim NewPos As Long
        Dim veryoldPos As Long
    End Sub
    ''' <summary>
    ''' The slider value is twice the rate (value 3 gives 1.5x); the rate is stored in SP and copied
    ''' to gCurPlaybackSpeed before the video changes, so a later SetPlaybackSpeed call restores it.
    ''' </summary>
    Private Sub sldrPlaybackSpeed_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrPlaybackSpeed.Scroll
        Dim sPlaybackSpeed As String
        Dim Rate As Double
        Dim cur As Double
        cur = sldrPlaybackSpeed.Value
        Rate = cur / 2
        SP.PlaybackSpeed = Rate
        gCurPlaybackSpeed = SP.PlaybackSpeed
        SetVideoPlaybackRate(Rate)
        txtPlaybackSpeed.Text = Trim(Str(Rate)) + "x"
    End Sub

    ''' <summary>
    ''' The start-time boxes and option controls act only while gbProcessEvents is True, so code
    ''' that clears the flag can fill these controls without running the readiness checks.
    ''' </summary>
    Private Sub txtStartSec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartSec.TextChanged
        If gbProcessEvents Then
            CheckIfStartingTimeEntered()
        End If
    End Sub
    Private Sub txtStartMin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartMin.TextChanged
        If gbProcessEvents Then
            CheckIfStartingTimeEntered()
        End If
    End Sub
    Private Sub txtStartHr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartHr.TextChanged
        If gbProcessEvents Then
            CheckIfStartingTimeEntered()
        End If
    End Sub

    Private Sub chkSB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSB.CheckedChanged
        If gbProcessEvents Then
            CheckIfStudyReadyToStart()
        End If
    End Sub
    Private Sub chkNB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNB.CheckedChanged
        If gbProcessEvents Then
            CheckIfStudyReadyToStart()
        End If
    End Sub
    Private Sub chkWB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWB.CheckedChanged
        If gbProcessEvents Then
            CheckIfStudyReadyToStart()
        End If
    End Sub
    Private Sub chkEB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEB.CheckedChanged
        If gbProcessEvents Then
            CheckIfStudyReadyToStart()
        End If
    End Sub
    Private Sub chkUTurns_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUTurns.CheckedChanged
        If gbProcessEvents Then
            CheckIfStudyReadyToStart()
        End If
    End Sub
    ''' <summary>
    ''' The bikes and peds options also relabel the grid's column headers before readiness is
    ''' checked.
    ''' </summary>
    Private Sub chkBikes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBikes.CheckedChanged
        If gbProcessEvents Then
            UpdateColumnHeaders()
            CheckIfStudyReadyToStart()
        End If
    End Sub
    Private Sub chkPeds_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPeds.CheckedChanged
        If gbProcessEvents Then
            UpdateColumnHeaders()
            CheckIfStudyReadyToStart()
        End If
    End Sub
    ''' <summary>
    ''' Checking the box switches the study to four banks with bank 1 selected, and clearing it goes
    ''' back to two; the grid is rebuilt first, then its headers relabelled so the labels land on
    ''' the rebuilt grid, then readiness is checked again.
    ''' </summary>
    Private Sub chkBank34_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBank34.CheckedChanged
        If gbProcessEvents Then
            If chkBank34.Checked Then
                SP.NumBanks = 4
                SP.Bank1Selected = True
            Else
                SP.NumBanks = 2
                SP.Bank1Selected = False
            End If
            InitTurn2Grid()
            UpdateColumnHeaders()
            CheckIfStudyReadyToStart()
        End If
    End Sub
    ''' <summary>
    ''' Relabels the headers of columns 1, 11, 21 and 31, one per block of ten columns, from the two
    ''' checkboxes; when neither box is checked the labels are left as they were.
    ''' </summary>
    Private Sub UpdateColumnHeaders()
        Dim Col As Short
        Dim v As SheetView

        v = vaTurn2Data.ActiveSheet
        For Col = 1 To 31 Step 10
            If chkBikes.Checked And chkPeds.Checked Then
                v.ColumnHeader.Columns.Item(Col).Label = "Bikes Peds"
            ElseIf chkBikes.Checked And Not chkPeds.Checked Then
                v.ColumnHeader.Columns.Item(Col).Label = "Bikes ----"
            ElseIf Not chkBikes.Checked And chkPeds.Checked Then
                v.ColumnHeader.Columns.Item(Col).Label = "---- Peds"
            End If
        Next Col
        v = Nothing
    End Sub
    Private Sub cmbStudyInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStudyInterval.SelectedIndexChanged
        If gbProcessEvents Then
            CheckIfStudyReadyToStart()
        End If
    End Sub
    Private Sub KeyPressHandler()
        Dim KeyCode As Short
        Dim KeyPushed As Short

        KeyCode = 0
        If gbStudyStarted Then
            KeyPushed = KeyCode
            Select Case KeyPushed
                Case 91  ' [ pressed
                    gbBank1Enabled = True
                Case 93  ' ] pressed
                    ProcessOopsKey()
                Case 43, 61  ' video rate increased
                    SpeedVideo()
                Case 45, 95 ' video rate reduced
                    SlowVideo()
                Case 32, 92, 124
                    If Not gbVideoIsPlaying Then
                        ResumeVideo()
                    Else
                        TogglePauseVideo()
                    End If
                Case 33 To 126  ' normal characters A-Z, 0-9
                    ' this is a key pressed
                    UpdateCountInGrid(KeyCode)
                    gLastKeyPressed = KeyCode
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Scrolling the video panel resets the video.
    ''' </summary>
    Private Sub pnlVideo_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlVideo.Scroll
        ResetVideo()
    End Sub
    ''' <summary>
    ''' Keeps gbVideoIsPlaying in step with TogglePauseVideo by flipping the flag after each toggle,
    ''' then gives focus back to the Start button.
    ''' </summary>
    Private Sub btnPlayPause_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TogglePauseVideo()

        If gbVideoIsPlaying Then
            gbVideoIsPlaying = False
        Else
            gbVideoIsPlaying = True
        End If

        btnStartStudy.Focus()
    End Sub
    Private Sub btnReset_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetVideo()
        btnStartStudy.Focus()
    End Sub
    Private Sub btnSetCurPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCurPos.Click
        ' The text box content is passed unchanged; all validation happens in SetCurPosition.
        SetCurPosition(txtSetCurPos.Text)
    End Sub
    ''' <summary>
    ''' Moves the video to a typed clock time and scrolls the grid to that time's interval; an
    ''' invalid time, or one outside the recorded span, is rejected with a beep and a message.
    ''' </summary>
    Private Sub SetCurPosition(ByVal sTimeToSet As String)
        Dim numSecs As Long
        Dim IntervalNum As Long
        Dim newPos As Long
        Dim TimeProper As Date
        Dim OrigBeginProper As Long

        ' check for valid time
        numSecs = fnNumSecsSinceMidnite(sTimeToSet)
        ' fnNumSecsSinceMidnite returns -1 for a time it cannot parse.
        If numSecs = -1 Then
            Beep()
            MsgBox("Please Enter a Valid Time.")
            Exit Sub
        End If

        ' The valid span runs from gdOrigStartTime for gNumSecsInStudy seconds, and both ends are
        ' compared as seconds since midnight.
        Dim EndProper As Date
        Dim EndSecs As Long
        Dim MinutesSinceStart As Long

        ' verify if time entered is in the range the video is in
        EndProper = DateAdd("s", gNumSecsInStudy, gdOrigStartTime)
        OrigBeginProper = fnNumSecsSinceMidnite(gdOrigStartTime)          ' number of seconds since midnite for the start of study
        EndSecs = fnNumSecsSinceMidnite(EndProper)                          ' Number of seconds since midnite for the end time
        ' In a study that runs past midnight, a time before its start is on the next day.
        If numSecs < OrigBeginProper Then numSecs = numSecs + 86400
        If (numSecs < OrigBeginProper) Or (numSecs > EndSecs) Then
            Beep()
            MsgBox("Time must be between start and end of video")
            Exit Sub
        End If

        ' compute number of seconds from original lower bound for start time
        newPos = fnNumSecsFromOrigTime(sTimeToSet) * 1000   ' get number of seconds from original start time, convert to miliseconds

        ' A time equal to the study start gives 0, the start of the video.
        If newPos >= 0 Then
            ' set the new current position
            SetCurVideoPosition(newPos)
            DelayXSec(0.5)                                  ' allow a little time for the video to jump
            ' After the jump, the video slider is set from fnVideoTime so it shows the position
            ' the video actually reached.
            sldrVideo.Value = fnVideoTime()
            TimeProper = CDate(sTimeToSet)
            ' The grid row comes from minutes since gdIntStartTime: 47 minutes with a 15-minute
            ' SP.Interval gives interval 3 by integer division, and with 4 banks the grid's top
            ' row becomes 12. A negative difference means the time is after midnight, so 1440
            ' minutes are added.
            MinutesSinceStart = DateDiff(DateInterval.Minute, gdIntStartTime, TimeProper)
            If MinutesSinceStart < 0 Then MinutesSinceStart = MinutesSinceStart + 1440 ' after midnight
            If Not SP.Interval = 0 Then
                IntervalNum = MinutesSinceStart \ SP.Interval
            Else
                ' With an interval of 0 there is no division, so IntervalNum keeps its initial 0
                ' and the grid scrolls to its first row; under a debugger, execution halts here.
                If Debugger.IsAttached Then Stop
            End If
            Dim i As Integer
            i = IntervalNum * SP.NumBanks

            ' Scrolls viewport 0 of the grid so that the interval's first bank row is at the top.
            vaTurn2Data.SetViewportTopRow(0, i)

            Exit Sub
        End If
    End Sub

    Private Sub btnStartStudy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartStudy.Click
        UpdateStartStopStatus()

    End Sub
    ''' <summary>
    ''' The video update timer is held off while the modal export dialog is open and started again
    ''' when it closes.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        timUpdateVideo.Enabled = False

        ' pop-up export dialog box
        frmExportTurnCountPad.ShowDialog()
        ' enable timer
        timUpdateVideo.Enabled = True

    End Sub
    ''' <summary>
    ''' Marks report mode, saves the study with the argument False, records this form as the one to
    ''' return to, and shows the report options modally with the update timer stopped.
    ''' </summary>
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        timUpdateVideo.Enabled = False
        SP.ReportModeSelected = True

        SavePCTASStudy(False)


        SP.ReturnFormMode = FormId.turnviewvideo
        frmReportOptions.ShowDialog()

        ' The timer and the report-mode flag are restored only if the timer is still off after the
        ' dialog; if it was enabled meanwhile, SP.ReportModeSelected stays True.
        If timUpdateVideo.Enabled = False Then
            timUpdateVideo.Enabled = True
            SP.ReportModeSelected = False
        End If
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SavePCTASStudy(False)
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shutdown order: stop and dispose the update timer, clear the playing and started flags, end
    ''' the video, close the keypad interface, drop the VLC control reference, dispose the form,
    ''' then show the startup form modally.
    ''' </summary>
    Private Sub frmViewVideoData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        timUpdateVideo.Enabled = False
        timUpdateVideo.Dispose()

        gbVideoIsPlaying = False
        gbStudyStarted = False

        EndVideo()

        ' End COUNTPad connection
        If devices.Length Then
            ' A nonzero devices.Length counts as True, so the selected device's interface is
            ' closed only when enumeration found at least one device.
            devices(selecteddevice).CloseInterface()
        End If

        AxVLC1 = Nothing

        Me.Dispose()

        ' show the open form dialog box
        frmStartupCP.ShowDialog()
    End Sub


    ''' <summary>
    ''' Maps a status code from 0 to 3 to its text, with any other code treated as blank; a blank
    ''' message hides the label, and DoEvents lets the label repaint at once.
    ''' </summary>
    Private Sub ShowStatusMessage(ByVal MsgNum As Short)
        ' shows status message on form
        Dim s As String

        Select Case MsgNum
            Case 0
                s = ""
            Case 1
                s = "Video loaded successfully."
            Case 2
                s = "Enter starting date and time of video."
            Case 3
                s = "Select Interval, Approaches, and Opt Events then click Start."
            Case Else
                s = ""
        End Select
        If s = "" Then
            c = lblStatus : SetVisible(False)
            SetText("")
        Else
            c = lblStatus : SetVisible(True)
            SetText(s)
        End If
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Fills the grid with generated test numbers when the status label is clicked; the first
    ''' SP.NumBanks rows are skipped, and columns 1 to 5, 11 to 15, 21 to 25 and 31 to 35 are
    ''' filled.
    ''' </summary>
    Private Sub LoadGridWithFakeData()
        Dim Row As Short
        Dim Col As Short
        Dim CurCol As Short
        Dim v As SheetView
        ' This local c is a spreadsheet cell and hides the form's shared control field c inside
        ' this method.
        Dim c As Cell

        v = vaTurn2Data.ActiveSheet
        ' An unset bank count defaults to 2, and that value is written back into SP.
        If SP.NumBanks = 0 Then
            SP.NumBanks = 2
        End If
        For Row = SP.NumBanks To v.RowCount - 1
            For Col = 1 To 39 Step 10
                CurCol = Col + 0
                c = v.Cells(Row, CurCol) : c.Value = fnRowCol1(Row, CurCol)
                CurCol = Col + 1
                c = v.Cells(Row, CurCol) : c.Value = fnRowCol1(Row, CurCol)
                CurCol = Col + 2
                c = v.Cells(Row, CurCol) : c.Value = fnRowCol1(Row, CurCol)
                CurCol = Col + 3
                c = v.Cells(Row, CurCol) : c.Value = fnRowCol1(Row, CurCol)
                CurCol = Col + 4
                c = v.Cells(Row, CurCol) : c.Value = fnRowCol1(Row, CurCol)
            Next Col
        Next Row
        v = Nothing
    End Sub
    ''' <summary>
    ''' Builds a display number as Row*10+Col, then drops trailing digits until it is below 1000:
    ''' row 5 and column 3 give 53, while row 150 and column 34 give 1534, which becomes 153.
    ''' </summary>
    Private Function fnRowCol1(ByVal Row As Short, ByVal Col As Short) As Short
        Dim No As Short

        ' concantenate row and column to get a unique number
        No = Row * 10 + Col

        ' next, convert to a number less than 1000
        Do
            If No > 1000 Then
                No = No \ 10
            End If
        Loop While No >= 1000

        ' return the number 
        fnRowCol1 = No
    End Function
    Private Sub lblStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStatus.Click
        LoadGridWithFakeData()
    End Sub
    ''' <summary>
    ''' Searches the enumerated devices for a COUNTPad 2 by usage page, write length, product id and
    ''' version, then opens the match. EnumerationSuccess records whether its interface was set up,
    ''' and lblStatus shows the outcome.
    ''' </summary>
    Public Sub Enumerate()
        Dim numdevices As Integer
        Dim comid As Integer = -1
        Dim i As Integer
        Dim retcode As Integer
        Dim pid As Integer
        Dim numver As Integer

        devices = PIEDevice.EnumeratePIE()
        numdevices = devices.Length

        Dim STR As String

        If numdevices = 0 Then
            lblStatus.Text = "No Devices Found"
        Else
            For i = 0 To devices.Length - 1
                If ((devices(i).HidUsagePage = &HC) And (devices(i).WriteLength = 36)) Then
                    ' search for a COUNTPad 2
                    pid = devices(i).Pid                ' look for product id
                    If pid = 1089 Then                  ' found COUNTPad 2 with Keyboard
                        If devices(i).Version = &H6804 Then
                            ' found COUNTpad 2
                            comid = i
                            ' selecteddevice is overwritten on each match, so when several pads
                            ' match, the last one is used.
                            selecteddevice = i
                        End If
                    End If
                End If
            Next
            ' comid stays -1 when no device passed every test.
            If Not comid = -1 Then
                retcode = devices(comid).SetupInterface()
                ' Duplicate-report suppression is switched on right after setup, whatever the
                ' setup result.
                devices(comid).suppressDuplicateReports = True
                If retcode <> 0 Then
                    lblStatus.Text = "Failed: Setup Interface on device: " & i.ToString
                    EnumerationSuccess = False
                Else
                    lblStatus.Text = "Success: Setup Interface"

                    ' The write buffer wdata is sized to the device's write length;
                    ' CheckXK80Dongle later fills and sends it.
                    ReDim wdata(0 To devices(comid).WriteLength - 1)
                    EnumerationSuccess = True
                End If
            Else
                lblStatus.Text = "No COUNTPad 2 found"
                EnumerationSuccess = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Registers this form as the data and error handler for the selected device and turns
    ''' callbacks on by clearing callNever; Enumerate must have set devices and selecteddevice
    ''' first.
    ''' </summary>
    Public Sub SetCallback()
        devices(selecteddevice).SetDataCallback(Me)
        devices(selecteddevice).SetErrorCallback(Me)
        devices(selecteddevice).callNever = False
    End Sub
    ''' <summary>
    ''' Challenge-response check of the keypad: four random bytes go out in a CNT_RESET command, and
    ''' the pad's reply must echo the command and carry the four results that PIEDevice.DongleCheck2
    ''' computes locally. bOk is set only when a reply with the echo arrives; otherwise it keeps the
    ''' caller's value.
    ''' </summary>
    Private Sub CheckXK80Dongle(ByRef bOk As Boolean)
        Dim BlindKeys As String
        Dim i As Integer
        Dim rdata() As Byte
        Dim retcode As Integer
        Dim bError As Boolean

        Dim answer1 As Integer
        Dim answer2 As Integer
        Dim answer3 As Integer
        Dim answer4 As Integer
        Dim question1 As Integer
        Dim question2 As Integer
        Dim question3 As Integer
        Dim question4 As Integer

        ' Callbacks are switched off for the exchange so the reply is taken by the blocking reads
        ' below; this method leaves them off, and SetCallback clears the flag again.
        devices(selecteddevice).callNever = True
        Randomize()

        Dim result1, result2, result3, result4 As Integer
        ' Int(254*Rnd)+1 gives each challenge byte a value from 1 to 254.
        answer1 = CInt(Int((254 * Rnd()) + 1))
        answer2 = CInt(Int((254 * Rnd()) + 1))
        answer3 = CInt(Int((254 * Rnd()) + 1))
        answer4 = CInt(Int((254 * Rnd()) + 1))

        question1 = 10
        question2 = 3
        question3 = 20
        question4 = 9

        ' find results
        PIEDevice.DongleCheck2(question1, question2, question3, question4, answer1, answer2, answer3, answer4, result1, result2, result3, result4)

        ' clear write data variable
        For i = 0 To devices(selecteddevice).WriteLength - 1
            ' The whole report is zeroed first so every byte after the challenge is sent as 0;
            ' byte 0 stays 0, byte 1 carries the command and bytes 2 to 5 carry the challenge.
            wdata(i) = 0
        Next
        wdata(0) = 0
        wdata(1) = CNT_RESET
        wdata(2) = answer1
        wdata(3) = answer2
        wdata(4) = answer3
        wdata(5) = answer4
        retcode = devices(selecteddevice).WriteData(wdata)
        If retcode = 0 Then
            ' command sent to COUNTpad successfully
        Else
            ' command not sent to COUNTpad successfully
        End If
        ' The read buffer gets ReadLength+1 elements, because ReDim takes an upper bound rather
        ' than a count.
        ReDim rdata(0 To devices(selecteddevice).ReadLength)
        Dim msecs As Integer
        msecs = 0
        ' Each read waits up to 100 ms. Reads repeat while they return 304, or return a report
        ' without the echoed command in byte 2. A 304 adds 100 to msecs and any other non-matching
        ' report adds 1, so the loop gives up once msecs passes 1000, about ten 304 returns.
        retcode = devices(selecteddevice).BlockingReadData(rdata, 100)
        Do While retcode = 304 Or (retcode = 0 And rdata(2) <> CNT_RESET)
            If retcode = 304 Then
                msecs = msecs + 99
            End If
            msecs = msecs + 1
            If msecs > 1000 Then
                Exit Do   ' after one second, quit trying to read data
            End If
            retcode = devices(selecteddevice).BlockingReadData(rdata, 100)
        Loop
        ' Only a reply that echoes CNT_RESET in byte 2 is checked; its bytes 3 to 6 must equal the
        ' four locally computed results, and a single mismatch sets bOk to False.
        If retcode = 0 And rdata(2) = CNT_RESET Then
            bError = False
            ' verify 4 answers are correct
            If Not result1 = rdata(3) Then
                bError = True
            End If
            If Not result2 = rdata(4) Then
                bError = True
            End If
            If Not result3 = rdata(5) Then
                bError = True
            End If
            If Not result4 = rdata(6) Then
                bError = True
            End If
            If Not bError Then
                bOk = True
            End If
            If bError Then
                bOk = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' The PIE library calls this for each report; reports from devices whose product id differs
    ''' from the selected device's are ignored. The report is then handed to ParseKeyPress on the
    ''' form's thread.
    ''' </summary>
    Public Sub HandlePIEHidData(ByVal data() As Byte, ByVal sourceDevice As PIEDevice, ByVal perror As Integer) Implements PIEDataHandler.HandlePIEHidData
        Dim sdata As String
        Dim sdata2 As String
        Dim result As Integer
        Dim numsecs As Long
        Dim i As Integer
        If (sourceDevice.Pid = devices(selecteddevice).Pid) Then
            result = data(1)
            sdata = "Callback: " + sourceDevice.Pid.ToString + ", ID: " + (selecteddevice).ToString + ", data="
            For i = 0 To sourceDevice.ReadLength - 1
                sdata = sdata + BinToHex(data(i)).ToString + " "
            Next

            ' When byte 2 is below 2, bytes 13 to 16 are read as a big-endian count and divided by
            ' 1000: bytes 0, 0, 3, 232 give 1000 and numsecs 1.
            If data(2) < 2 Then
                saveabsolutetime = data(13) * 16777216 + data(14) * 65536 + data(15) * 256 + data(16)
                numsecs = saveabsolutetime / 1000
            End If

            sdata2 = ""
            For i = 3 To 12
                sdata2 = sdata2 + BinToHex(data(i)).ToString + " "
            Next
            ' Reports come on the library's thread; the grid and the video are the form's.
            If Me.InvokeRequired Then
                Me.Invoke(New Action(Of Byte())(AddressOf ParseKeyPress), data)
            Else
                ParseKeyPress(data)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns a keypad report into key events by comparing it with the previous report in gLastData.
    ''' Bytes 3 to 12 hold ten bytes of eight key bits each, 80 keys in all. Only a bit that changes
    ''' from 0 to 1 counts as a press, so holding a key down produces one event.
    ''' </summary>
    Public Sub ParseKeyPress(ByVal Data() As Byte)
        Dim CPKey As Short
        Dim NumKeyWords As Integer
        Dim BitsInKeyWord As Integer
        Dim BitValue As Integer
        Dim BitNo As Integer
        Dim LastBitValue As Byte
        Dim CurDataBitValue As Byte
        Dim KeyNo As Integer


        NumKeyWords = 10
        BitsInKeyWord = 8
        ' Bit b of report byte w+3 is key number 8*w+b: for example, bit 2 of Data(4) is key 10.
        For w As Integer = 0 To NumKeyWords - 1
            ' Process one KeyWord at a time
            For b As Integer = 0 To BitsInKeyWord - 1
                ' process 1-bit at a time
                BitValue = 2 ^ b

                ' compute BitNo by adding Word offset to bit value
                BitNo = (BitsInKeyWord * w) + b

                ' compute keypress status
                CurDataBitValue = Data(w + 3) And BitValue
                LastBitValue = gLastData(w + 3) And BitValue

                ' if keypress went from 0 to 1, enter proper code in frmData
                KeyNo = 0
                If CurDataBitValue <> 0 And LastBitValue = 0 Then
                    ' The key number becomes a character code. Select Case takes the first
                    ' matching case, so the command codes 91, 93, 43, 61, 45, 95, 32, 92 and 124
                    ' never reach the general 33 to 126 range, and 0 (an unmapped key) is ignored.
                    CPKey = fnParseXK80Key(BitNo)
                    Select Case CPKey
                        Case 91  ' [ pressed
                            gbBank1Enabled = True
                        Case 93  ' ] pressed
                            ProcessOopsKey()
                        Case 43, 61  ' video rate increased
                            SpeedVideo()
                        Case 45, 95 ' video rate reduced
                            SlowVideo()
                        Case 32, 92, 124
                            ' The start/stop keys toggle the study in the same way as the Start
                            ' button.
                            UpdateStartStopStatus()
                        Case 33 To 126
                            ' Count keys are recorded only while gbVideoIsPlaying is True; presses
                            ' made while the video is paused are dropped.
                            If gbVideoIsPlaying Then
                                UpdateCountInGrid(CPKey)
                                gLastKeyPressed = CPKey
                            End If
                        Case Else
                            ' do nothing
                    End Select
                Else
                    If CurDataBitValue <> 0 And LastBitValue <> 0 Then
                        ' can keep track of how long the button was pressed here, if wanted
                        KeyNo = 2
                    Else
                        If CurDataBitValue = 0 And LastBitValue <> 0 Then
                            ' can end tracking of pushed button if wanted
                            KeyNo = 3
                        End If
                    End If
                End If
            Next b
        Next w

        ' Bytes 0 to 32 of the report are saved as the previous state, so Data needs at least 33
        ' bytes, though only bytes 3 to 12 take part in the comparison above.
        For i As Integer = 0 To 32
            gLastData(i) = Data(i)
        Next i

    End Sub
    ''' <summary>
    ''' Translates a keypad key number, a CP2Keys value, into the character code used by the grid
    ''' and command handling; unlisted keys return 0, which ParseKeyPress ignores.
    ''' </summary>
    Private Function fnParseXK80Key(ByVal KeyNum As Integer) As Short
        ' input value: the cp2 key number, not the value read from cp2
        Select Case KeyNum
            Case CP2Keys.BIKEBUT
                fnParseXK80Key = 84  '   T
            Case CP2Keys.PEDBUT
                fnParseXK80Key = 53  '   5
            Case CP2Keys.APUBUT
                fnParseXK80Key = 89  '   Y
            Case CP2Keys.OPT1
                fnParseXK80Key = 54  '   6
            Case CP2Keys.AU1BUT
                fnParseXK80Key = 85  '   U
            Case CP2Keys.OPT2
                fnParseXK80Key = 55  '   7
            Case CP2Keys.EXT1BUT
                fnParseXK80Key = 73  '   I
            Case CP2Keys.OPT3
                fnParseXK80Key = 56  '   8
            Case CP2Keys.PENDBUT
                fnParseXK80Key = 82  '   R
            Case CP2Keys.OPT4
                fnParseXK80Key = 52  '   4
            Case CP2Keys.OPT9
                fnParseXK80Key = 77  '   M
            Case CP2Keys.OPT8
                fnParseXK80Key = 74  '   J
            Case CP2Keys.NBUNTBUT
                fnParseXK80Key = 78  '   N
            Case CP2Keys.NBUBUT
                fnParseXK80Key = 72  '   H
            Case CP2Keys.NBLTBUT
                fnParseXK80Key = 66  '   B
            Case CP2Keys.NBRTBUT
                fnParseXK80Key = 71  '   G
            Case CP2Keys.CAPSLOCKBUT
                fnParseXK80Key = 86  '   V
            Case CP2Keys.CAPSBUT
                fnParseXK80Key = 70  '   F
            Case CP2Keys.EXT3BUT
                fnParseXK80Key = 67  '   C
            Case CP2Keys.EXT8BUT
                fnParseXK80Key = 68  '   D
            Case CP2Keys.SHIFTRT2BUT
                fnParseXK80Key = 90  '   Z
            Case CP2Keys.SHIFTRT1BUT
                fnParseXK80Key = 88  '   X
            Case CP2Keys.SHIFTLEFTBUT
                fnParseXK80Key = 65  '   A
            Case CP2Keys.SHIFTUPBUT
                fnParseXK80Key = 83  '   S
            Case CP2Keys.QBUT
                fnParseXK80Key = 81  '   Q
            Case CP2Keys.WBUT
                fnParseXK80Key = 87  '   W
            Case CP2Keys.ABUT
                fnParseXK80Key = 49  '   1
            Case CP2Keys.SBUT
                fnParseXK80Key = 50 '   2
            Case CP2Keys.DBUT
                fnParseXK80Key = 51  '   3
            Case CP2Keys.EBUT
                fnParseXK80Key = 69  '   E
            Case CP2Keys.TWELVEBUT
                fnParseXK80Key = 57  '   9
            Case CP2Keys.ELEVENBUT
                fnParseXK80Key = 48 '   0
            Case CP2Keys.ZBUT
                fnParseXK80Key = 79  '   O
            Case CP2Keys.XBUT
                fnParseXK80Key = 80  '   P
            Case CP2Keys.OBUT
                fnParseXK80Key = 76 '   L
            Case CP2Keys.COLONBUT
                fnParseXK80Key = 59  '   ;
            Case CP2Keys.PERIODBUT
                fnParseXK80Key = 46  '   .
            Case CP2Keys.SLASHBUT
                fnParseXK80Key = 47  '   /
            Case CP2Keys.COMMABUT
                fnParseXK80Key = 44  '   ,
            Case CP2Keys.LBUT
                fnParseXK80Key = 75  '   K
            ' The codes 91 from CONTROLBUT and 93 from RIGHTSHIFTBUT are the bank 1 and oops
            ' commands in ParseKeyPress, and SPACEBUT, DASHBUT and EQUALBUT give its start/stop,
            ' slow and speed codes.
            Case CP2Keys.CONTROLBUT
                fnParseXK80Key = 91 '   [
            Case CP2Keys.SPACEBUT
                fnParseXK80Key = 32  '   Spacebar
            Case CP2Keys.RIGHTSHIFTBUT
                fnParseXK80Key = 93  '   ] either shift
            Case CP2Keys.DASHBUT
                fnParseXK80Key = 45  '   -
            Case CP2Keys.EQUALBUT
                fnParseXK80Key = 43 '   + or =
            Case Else
                fnParseXK80Key = 0  ' key not used
        End Select
    End Function

    ''' <summary>
    ''' Sets the Text of the control held in c; off the UI thread it calls itself again through the
    ''' form's Invoke, so c must already point at the intended control.
    ''' </summary>
    Public Sub SetText(ByVal [text] As String)
        ' InvokeRequired required compares the Thread ID of the
        ' calling Thread to the Thread ID of the creating Thread.
        ' If these threads are different, it returns true.
        If c.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetText)
            Me.Invoke(d, New Object() {[text]})
        Else
            c.Text = [text]
        End If
    End Sub
    ''' <summary>
    ''' Reads the Text of the control in c into the ByRef argument; across threads, the value comes
    ''' back through the args array, because Invoke cannot write to the caller's variable directly.
    ''' </summary>
    Public Sub ReadText(ByRef [text] As String)
        ' InvokeRequired required compares the Thread ID of the
        ' calling Thread to the Thread ID of the creating Thread.
        ' If these threads are different, it returns true.
        If c.InvokeRequired Then
            Dim d As New ReadTextCallback(AddressOf ReadText)
            Dim args As Object() = New Object() {[text]}
            Me.Invoke(d, args)
            [text] = CType(args(0), String)
        Else
            [text] = c.Text
        End If
    End Sub
    ''' <summary>
    ''' Follows the SetText pattern for the Visible property of the control in c.
    ''' </summary>
    Public Sub SetVisible(ByVal [visible] As Boolean)
        ' InvokeRequired required compares the Thread ID of the
        ' calling Thread to the Thread ID of the creating Thread.
        ' If these threads are different, it returns true.
        If c.InvokeRequired Then
            Dim d As New SetVisibleCallback(AddressOf SetVisible)
            Me.Invoke(d, New Object() {[visible]})
        Else
            c.Visible = [visible]
        End If
    End Sub
    Public Sub SetSliderValue(ByVal [value] As Double)
        ' InvokeRequired required compares the Thread ID of the
        ' calling Thread to the Thread ID of the creating Thread.
        ' If these threads are different, it returns true.
        If c.InvokeRequired Then
            Dim d As New SetSliderCallback(AddressOf SetSliderValue)
            Me.Invoke(d, New Object() {[value]})
        Else
        End If
    End Sub

    ''' <summary>
    ''' Each error the library reports for a device produces a beep.
    ''' </summary>
    Public Sub HandlePIEHidError(ByVal sourceDevice As PIEDevice, ByVal perror As Integer) Implements PIEErrorHandler.HandlePIEHidError
        Dim msg As String
        msg = "Error: " & perror.ToString + " " + sourceDevice.GetErrorString(perror)
        Beep()
    End Sub
    ''' <summary>
    ''' For every device with the matching usage page and write length, stores its index in
    ''' cbotodevice whatever its product id, sets up its interface and updates the status, so the
    ''' label shows the last such device. selecteddevice ends as 0.
    ''' </summary>
    Public Sub EnumerateOld()
        Dim retcode As Integer
        Dim numdevices As Integer
        Dim i As Integer
        Dim j As Integer
        Dim fwmaj As Integer
        Dim fwmin As Integer

        EnumerationSuccess = False
        selecteddevice = -1
        devices = PIEDevice.EnumeratePIE()
        numdevices = devices.Length

        If numdevices = 0 Then
            lblStatus.Text = "No Devices Found"
            EnumerationSuccess = False
        Else
            j = 0
            For i = 0 To devices.Length - 1
                If devices(i).HidUsagePage = &HC And devices(i).WriteLength = 36 Then
                    ' found a COUNTpad 2
                    Select Case devices(i).Pid      ' determine which version of COUNTpad was found
                        Case 1089
                            ' entry for product id 1089
                            cbotodevice(j) = i
                            j = j + 1
                        Case 1090
                            ' entry for product id 1090
                            cbotodevice(j) = i
                            j = j + 1
                        Case 1091
                            ' entry for product id 1091
                            cbotodevice(j) = i
                            j = j + 1
                        Case 1250
                            cbotodevice(j) = i
                            j = j + 1
                        Case 1121
                            cbotodevice(j) = i
                            j = j + 1
                        Case 1122
                            cbotodevice(j) = i
                            j = j + 1
                        Case 1123
                            cbotodevice(j) = i
                            j = j + 1
                        Case 1254
                            ' entry for product id 1254
                            cbotodevice(j) = i
                            j = j + 1
                        Case Else
                            cbotodevice(j) = i
                            j = j + 1
                    End Select
                    selecteddevice = 0
                    retcode = devices(i).SetupInterface()
                    devices(i).suppressDuplicateReports = True
                    fwmaj = devices(i).Version
                    Dim s2 As String
                    s2 = devices(i).Version.ToString
                    fwmin = CInt(s2)
                    If retcode <> 0 Then
                        lblStatus.Text = "Failed Setup Interface on device: " & i.ToString
                        EnumerationSuccess = False
                    Else
                        ' entry for COUNTPad 2 rev 7 and above
                        lblStatus.Text = "COUNTpad 2 Initialized"
                        EnumerationSuccess = True
                    End If
                End If
            Next
            selecteddevice = 0

            ' wdata is sized from device 0's write length.
            ReDim wdata(0 To devices(selecteddevice).WriteLength - 1)
        End If
    End Sub
    ''' <summary>
    ''' Takes the first enumerated device with no filtering, sets up its interface and sizes wdata
    ''' from that device.
    ''' </summary>
    Public Sub EnumerateOld2()
        Dim retcode As Integer
        Dim numdevices As Integer
        Dim fwmaj As Integer
        Dim fwmin As Integer

        EnumerationSuccess = False
        selecteddevice = -1
        devices = PIEDevice.EnumeratePIE()
        numdevices = devices.Length

        If numdevices = 0 Then
            lblStatus.Text = "No Devices Found"
            EnumerationSuccess = False
        Else
            retcode = devices(0).SetupInterface()
            devices(0).suppressDuplicateReports = True
            fwmaj = devices(0).Version
            Dim s2 As String
            s2 = devices(0).Version.ToString
            fwmin = CInt(s2)
            retcode = 0
            If retcode <> 0 Then
                lblStatus.Text = "Failed Setup Interface on COUNTpad"
                EnumerationSuccess = False
            Else
                ' entry for COUNTPad 2 rev 7 and above
                lblStatus.Text = "COUNTpad 2 Initialized"
                EnumerationSuccess = True
            End If
            ReDim wdata(0 To devices(0).WriteLength - 1)
        End If
    End Sub
    ''' <summary>
    ''' Parses a trimmed hex string into a byte: "FF" gives 255 and " 0a " gives 10; a value above
    ''' 255 makes CByte throw.
    ''' </summary>
    Public Shared Function HexToBin(ByVal value As String) As Byte
        Dim result As Integer
        value = value.Trim
        result = Convert.ToInt32(value, 16)

        Return CByte(result)
    End Function
    ''' <summary>
    ''' Formats a byte as two upper-case hex digits: 10 gives "0A".
    ''' </summary>
    Public Shared Function BinToHex(ByVal value As Byte) As String
        Dim sb As New StringBuilder("")
        sb.Append(value.ToString("X2"))
        Return sb.ToString
    End Function
End Class
