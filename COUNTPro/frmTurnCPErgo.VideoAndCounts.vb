Option Explicit On

Imports FarPoint.Win.Spread

'======================================================================================
' Start-up, video clock, interval grid and counting helpers of the CPErgo / KBErgo turn count,
' written after the sibling template forms (frmTurnDX1Template, frmVehCount1a, frmTurnCountPad2).
' This form has no saved-study loader, so only a new study is started here.
'======================================================================================
Partial Public Class frmTurnCPErgo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load runs InitControls before any measuring so that Me.Width and Me.Height are final. It
    ''' then places the form and arms Timer1. No video work happens here: the first tick finds
    ''' gbVideoIsPlaying False and calls InitVideoParms.
    ''' </summary>
    Private Sub frmTurnCPErgo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ScreenInfo As System.Windows.Forms.Screen
        Dim StartLeft As Integer
        Dim StartTop As Integer

        Call InitControls()

        ' Centres the form on the primary screen once InitControls has fixed its size.
        ScreenInfo = System.Windows.Forms.Screen.PrimaryScreen
        ' Half of the spare width and height goes on each side. For example, a 1920 x 1080 primary
        ' screen with a 1880 x 1000 form gives StartLeft 20 and StartTop 40.
        StartLeft = CInt((ScreenInfo.Bounds.Width - Me.Width) / 2)
        StartTop = CInt((ScreenInfo.Bounds.Height - Me.Height) / 2)
        Me.Show()
        ' StartPosition is set to Manual so that the Location assigned next is the one that
        ' stands.
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = ScreenInfo.Bounds.Location + New Point(StartLeft, StartTop)
        Me.Show()

        ' This is the same gProgramRunMode = 1 test that Timer1_Tick and InitTurnGrid use to limit
        ' the study to 30 minutes.
        If gProgramRunMode = 1 Then
            Me.Text = Me.Text & "  [Demo Mode]"
        End If
        ' Resetting gLoopCounter makes the zero-length retry in Timer1_Tick count from zero. The
        ' False flag sends the first tick down the branch that opens the video.
        gLoopCounter = 0
        gbVideoIsPlaying = False
        ' Timer1 drives a two-step start: one tick opens the video, the next reads its length.
        Timer1.Interval = 1500
        Timer1.Enabled = True
    End Sub
    '====================================================================================================
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '====================================================================================================
        If gbVideoIsPlaying = True Then
            ' The timer is stopped while the length is read, so the tick cannot run again
            ' meanwhile. It is re-enabled only for the single retry below.
            Timer1.Enabled = False
            Call ShowStatusMessage(2)
            ' fnVideoLength turns the player's milliseconds into seconds with CInt, which rounds.
            ' For example, 3599600 ms gives 3600 s. A video whose length is not known yet gives 0.
            SP.VideoDuration = fnVideoLength()
            If SP.VideoDuration = 0 Then
                ' On the first zero the counter becomes 1, the timer restarts and the sub exits.
                ' On a second zero, 1.5 s later, the counter reaches 2 and the fallback below is
                ' used.
                gLoopCounter += 1S
                ' A zero length is retried once more; the second time it falls back to 4 hours.
                If gLoopCounter <> 2 Then
                    Timer1.Enabled = True
                    Exit Sub
                Else
                    ' The fallback is 14400 seconds. gLoopCounter goes back to 0 so that a later
                    ' reload gets its own retry.
                    SP.VideoDuration = 4 * 3600
                    gLoopCounter = 0
                End If
            End If
            ' EndTime minus StartTime gives back VideoDuration, so gNumSecsInStudy equals the
            ' video length unless the demo cap applies. With a 3600 s video in demo mode it
            ' becomes 1800. UpdateVideoStats then treats 1799 played seconds as the end, because
            ' 1800 - 1799 < 2.
            SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
            gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
            If gProgramRunMode = 1 And gNumSecsInStudy > 1800 Then       '  Set Demo Mode size = 30 mins
                gNumSecsInStudy = 1800
            End If
            ' ResetVideo pauses the player if it is running and rewinds it to 0. The video
            ' therefore waits at its start while the user types the start time.
            Call ResetVideo()
            lblDuration.Text = fnVidDurationTime(SP.VideoDuration)
            sldrVideo.Minimum = 0
            ' The slider works in whole seconds. Its maximum is the full video length, or 14400
            ' after the fallback.
            If SP.VideoDuration > 0 Then sldrVideo.Maximum = CInt(SP.VideoDuration)
            frStartTime.Visible = True
            ' gbProcessEvents comes back on only here, once the length is known. InitControls and
            ' UpdateVideoStartTime hold it False while they work.
            gbProcessEvents = True
            timUpdateVideo.Enabled = True      '  Enable the video clock
        Else
            ' Clearing this flag makes CheckIfStartingTimeEntered read the key template again.
            TP.bParmsLoaded = False
            ' InitVideoParms ends in StartVideo, which sets gbVideoIsPlaying True. The next tick,
            ' 1.5 s later, therefore takes the first branch and reads the length of the now-open
            ' video.
            Call InitVideoParms()
            Call ShowStatusMessage(1)
        End If
    End Sub
    '====================================================================================================
    Private Sub timUpdateVideo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timUpdateVideo.Tick
        '====================================================================================================
        Call UpdateVideoStats()
    End Sub
    '====================================================================================================
    Private Sub InitControls()
        '====================================================================================================
        gbProcessEvents = False

        ' Wide screens get a 20 px margin; anything 1800 px or narrower gets 6 px.
        If SYS.ScreenWidthResolution > 1800 Then
            ' For example, a 1920 x 1080 screen gives a 1880 x 1000 form at (20, 20).
            Me.Width = SYS.ScreenWidthResolution - 40
            Me.Height = SYS.ScreenHeightResolution - 80
            Me.Top = 20
            Me.Left = 20
        Else
            ' For example, a 1600 x 900 screen gives a 1590 x 890 form at (6, 6).
            Me.Width = SYS.ScreenWidthResolution - 10
            Me.Height = SYS.ScreenHeightResolution - 10
            Me.Top = 6
            Me.Left = 6
        End If
        ' The start-time frame sits 40 px above the form's bottom edge, and the video controls
        ' frame shares its Top.
        frStartTime.Top = Me.Height - (frStartTime.Height + 40)
        frVideoControls.Top = frStartTime.Top
        ' The video panel's height follows the form height and its width follows
        ' SYS.VideoAspectRatio. For example, a 1000 px form with a ratio of 1.5 gives a 755 px
        ' high panel that is 1132 px wide once the Double is stored in the Integer width.
        pnlVideo.Height = Me.Height - 230 - 15
        pnlVideo.Width = pnlVideo.Height * SYS.VideoAspectRatio
        ' The player is kept 4 px smaller than its panel in both directions. Every later resize of
        ' pnlVideo repeats this.
        AxVLC.Width = pnlVideo.Width - 4
        AxVLC.Height = pnlVideo.Height - 4
        sldrVideo.Top = pnlVideo.Top + pnlVideo.Height + 2
        sldrVideo.Width = pnlVideo.Width
        frTurnData.Left = Me.Width - (frTurnData.Width + 20)
        ' The data frame is as tall as the file name box, video panel and slider together, plus 6
        ' px. The button panel and the grid are then sized inside that height.
        frTurnData.Height = txtFileName.Height + pnlVideo.Height + sldrVideo.Height + 6
        pnlButtons.Top = frTurnData.Height - (pnlButtons.Height + 8)
        vaTurnData.Height = frTurnData.Height - 270
        btnExit.Top = Me.Height - (btnExit.Height + 40)
        btnExit.Left = Me.Width - (btnExit.Width + 20)
        lblStatus.Top = btnExit.Top
        lblStatus.Left = frTurnData.Left
        ' On overlap the video narrows to end before the turn data frame and keeps its shape.
        If pnlVideo.Left + pnlVideo.Width > frTurnData.Left Then
            ' The expression reduces to frTurnData.Left - 4. For example, frTurnData.Left 1300
            ' gives a width of 1296, and the height is that width divided by the ratio.
            pnlVideo.Width = pnlVideo.Width - (pnlVideo.Width - frTurnData.Left + 4)
            pnlVideo.Height = pnlVideo.Width / SYS.VideoAspectRatio
            AxVLC.Width = pnlVideo.Width - 4
            AxVLC.Height = pnlVideo.Height - 4
            sldrVideo.Width = pnlVideo.Width
        End If
        If frVideoControls.Left + frVideoControls.Width > lblStatus.Left Then
            ' The status label is pushed 4 px to the right of the video controls frame.
            lblStatus.Left = frVideoControls.Left + frVideoControls.Width + 4
        End If
        If lblStatus.Left + lblStatus.Width > btnExit.Left Then
            ' The new width is btnExit.Left - lblStatus.Left - 4, so the label ends 4 px before
            ' the Exit button.
            lblStatus.Width = lblStatus.Width - (lblStatus.Left + lblStatus.Width - btnExit.Left + 4)
        End If

        ' Empty start fields fail the IsNumeric tests in CheckIfStartingTimeEntered. The video
        ' controls and the grid therefore stay hidden until all three parts are typed.
        txtStartHr.Text = ""
        txtStartMin.Text = ""
        txtStartSec.Text = ""
        lblVideoTime.Text = ""
        btnPlayPause.Text = "PLAY"
        frVideoControls.Visible = False
        frTurnData.Visible = False

        ' With every approach box cleared, bAppr stays False in CheckIfStudyReadyToStart, so no
        ' grid and no Start button appear until one box is ticked.
        chkSB.Checked = False
        chkNB.Checked = False
        chkEB.Checked = False
        chkWB.Checked = False
        chkBank1.Checked = False
        chkBank2.Checked = False

        ' One row per interval until a bank box adds one (see chkBank1/chkBank2).
        SP.NumBanks = 1
        ' gCurIntNum 0 stops CheckIfStudyReadyToStart from highlighting a row. gCurActiveAppr 0
        ' makes UpdateCountInGrid beep until an Exit Mode key picks an approach. gLastKeyPressed
        ' -1 makes ProcessOopsKey beep.
        gCurIntNum = 0
        gCurActiveAppr = 0
        gLastKeyPressed = -1
        gbBank1Enabled = False
        gbBank2Enabled = False

        ' CheckIfStudyReadyToStart builds the grid whenever it finds the grid hidden, so hiding it
        ' here forces a build for the new study.
        vaTurnData.Visible = False
        ' CheckIfStudyReadyToStart compares this text with SP.Interval to decide whether the grid
        ' must be rebuilt.
        cmbStudyInterval.Text = "15"
        DateTimePicker1.Value = Now
    End Sub
    '====================================================================================================
    Private Sub InitVideoParms()
        '====================================================================================================
        Dim i As Short
        Dim VideoURL As String

        ' EndVideo empties the player's playlist first. The IDs returned by playlist.add below are
        ' the only ones StartVideo and ProcessEndOfVideoEvent use.
        Call EndVideo()     '   Remove existing videos from the list

        If PL.NumFilesInPlaylist > 1 Then
            For i = 1S To CShort(PL.NumFilesInPlaylist)
                VideoURL = "file:///" & SYS.VideoFilePath & PL.FileName(i)
                PL.VideoID(i) = AxVLC.playlist.add(VideoURL)
            Next i
            ' Playback begins at PL.CurVideoNum, whatever its value is at this point, not
            ' necessarily at the first file.
            txtFileName.Text = PL.FileName(PL.CurVideoNum)
            Call StartVideo()
            Call MuteAudio()
            Call UpdateVideoXofY(PL.CurVideoNum, CShort(PL.NumFilesInPlaylist))
        Else
            txtFileName.Text = SP.VideoFileFullPath     '  No file:/// in name for version 1.xx
            If Mid(AxVLC.VersionInfo, 1, 1) <> "1" Then
                SP.CurVideoID = AxVLC.playlist.add("file:///" & txtFileName.Text)
            Else
                SP.CurVideoID = AxVLC.playlist.add(txtFileName.Text)
            End If
            Call StartVideo()
            ' Audio is muted after playback starts, and again for each later file in
            ' ProcessEndOfVideoEvent.
            Call MuteAudio()
        End If
    End Sub
    '====================================================================================================
    Private Sub UpdateVideoXofY(ByVal VideoNum As Short, ByVal NumVideos As Short)
        '====================================================================================================
        lblVideoXofY.Visible = True
        ' Str puts a leading space before positive numbers, and Trim removes it. For example, 2
        ' and 5 give "Video 2 of 5".
        lblVideoXofY.Text = "Video " & Trim(Str(VideoNum)) & " of " & Trim(Str(NumVideos))
    End Sub
    '====================================================================================================
    Private Sub StartVideo()
        '====================================================================================================
        If PL.NumFilesInPlaylist > 1 Then
            ' playItem takes the ID that playlist.add returned, not the list position. The ID is
            ' looked up through the current file number.
            AxVLC.playlist.playItem(CInt(PL.VideoID(PL.CurVideoNum)))
        Else
            AxVLC.playlist.playItem(CInt(SP.CurVideoID))
        End If
        ' Timer1_Tick and UpdateVideoStats both test this flag. It is what moves start-up on to
        ' reading the length.
        gbVideoIsPlaying = True
    End Sub
    '====================================================================================================
    Private Sub ResumeVideo()
        '====================================================================================================
        AxVLC.playlist.play()
        ' Setting the flag lets UpdateVideoStats resume tracking the clock and interval changes.
        gbVideoIsPlaying = True
    End Sub
    '====================================================================================================
    Private Sub EndVideo()
        '====================================================================================================
        Dim Cnt As Short

        ' Waits for an empty playlist so the IDs stored by InitVideoParms start afresh.
        AxVLC.playlist.items.clear()
        Do
            Cnt = CShort(AxVLC.playlist.items.count)
        Loop Until Cnt = 0
    End Sub
    '====================================================================================================
    Private Sub ResetVideo()
        '====================================================================================================
        If AxVLC.playlist.isPlaying Then
            ' togglePause acts as a pause here because isPlaying was just found True. The buttons
            ' go back to their stopped state.
            AxVLC.playlist.togglePause()
            gbVideoIsPlaying = False
            btnPlayPause.Text = "PLAY"
            btnStartStudy.Text = "Start"
            btnStartStudy.BackColor = Color.LightGreen
        End If
        ' At zero played seconds the clock shows exactly the entered start time.
        sldrVideo.Value = 0
        lblVideoTime.Text = Format(gdOrigStartTime, "HH:mm:ss")
        ' Setting position to 0# puts the player at the start of the current item.
        AxVLC.input.position = 0#
        ' The grid goes back to interval 1 only once a study has been started.
        If gbStudyStarted = True Then
            ' The first interval is highlighted and made current, and viewport top row 0 scrolls
            ' the grid back to the top.
            Call HighlightSelectedRowAndMovement(1)
            gCurIntNum = 1
            gLastIntNum = 1
            vaTurnData.SetViewportTopRow(0, 0)
        End If
    End Sub
    '====================================================================================================
    Private Sub TogglePauseVideo()
        '====================================================================================================
        AxVLC.playlist.togglePause()
    End Sub
    '====================================================================================================
    Private Sub MuteAudio()
        '====================================================================================================
        AxVLC.audio.mute = True
    End Sub
    '====================================================================================================
    Private Sub SetCurVideoPosition(ByVal NumMS As Long)
        '====================================================================================================
        AxVLC.input.time = NumMS
    End Sub
    '====================================================================================================
    Private Sub SetVideoWindowSize(ByVal VHeight As Short, ByVal VWidth As Short)
        '====================================================================================================
        ' sldZoom_Scroll passes 600 x zoom first and 800 x zoom second, as the siblings do.
        AxVLC.Height = VHeight
        AxVLC.Width = VWidth
    End Sub
    '====================================================================================================
    Private Sub SetVideoPlaybackRate(ByVal dPR As Double)
        '====================================================================================================
        AxVLC.input.rate = dPR
    End Sub
    '====================================================================================================
    Private Function fnVideoLength() As Integer
        '====================================================================================================
        fnVideoLength = CInt(AxVLC.input.length / 1000)
    End Function
    '====================================================================================================
    Private Function fnVideoTime() As Integer
        '====================================================================================================
        fnVideoTime = CInt(AxVLC.input.time / 1000)
    End Function
    '====================================================================================================
    Private Sub ProcessEndOfVideoEvent()
        '====================================================================================================
        If PL.NumFilesInPlaylist > 1 Then
            ' The file number moves on first. The test below then tells whether another file
            ' exists.
            PL.CurVideoNum += 1S
            If PL.CurVideoNum <= PL.NumFilesInPlaylist Then
                ' A short pause comes before the next item is played.
                DelayXSec(0.25)
                txtFileName.Text = PL.FileName(PL.CurVideoNum)
                AxVLC.playlist.playItem(CInt(PL.VideoID(PL.CurVideoNum)))
                Call MuteAudio()
                ' UpdateVideoStartTime reads lblVideoTime, which still shows the last second of
                ' the finished file. The new file's clock therefore carries on from there.
                Call UpdateVideoStartTime()
                Call UpdateVideoXofY(PL.CurVideoNum, CShort(PL.NumFilesInPlaylist))
                Call SetPlaybackSpeed()
                ' Leaving here skips the stop steps below, so playback goes straight on into the
                ' next file.
                Exit Sub
            End If
            ' Past the last file: stay on the last video.
            PL.CurVideoNum = CShort(PL.NumFilesInPlaylist)
        End If
        ' This point is reached for a single video, or after the last playlist file. The user
        ' hears a beep, the player is paused, and Export and Save become visible.
        Beep()
        Application.DoEvents()
        AxVLC.playlist.togglePause()
        ' Clearing the flag stops UpdateVideoStats from calling this sub again on every clock
        ' tick.
        gbVideoIsPlaying = False
        btnExport.Visible = True
        btnSave.Visible = True
        btnStartStudy.Text = "Start"
        btnStartStudy.BackColor = Color.LightGreen
        btnPlayPause.Text = "PLAY"
    End Sub
    '====================================================================================================
    Private Sub UpdateVideoStartTime()
        '====================================================================================================
        Dim LastVideoDuration As Integer
        Dim Trycount As Short

        ' The next video's clock continues one second after the last one stopped.
        gbProcessEvents = False
        ' CDate parses the "HH:mm:ss" text. For example, "10:14:59" plus one second gives
        ' 10:15:00.
        gdOrigStartTime = CDate(lblVideoTime.Text)
        gdOrigStartTime = DateAdd(DateInterval.Second, 1, gdOrigStartTime)
        ' The start boxes are refilled with the new start, so they match the running clock.
        txtStartHr.Text = fn2Places(CStr(DatePart(DateInterval.Hour, gdOrigStartTime)))
        txtStartMin.Text = fn2Places(CStr(DatePart(DateInterval.Minute, gdOrigStartTime)))
        txtStartSec.Text = fn2Places(CStr(DatePart(DateInterval.Second, gdOrigStartTime)))
        Trycount = 0S
        ' The previous file's length is saved. It is kept if the new file never reports a length.
        LastVideoDuration = SP.VideoDuration
        Do
            SP.VideoDuration = fnVideoLength()
            If SP.VideoDuration = 0 Then
                Trycount += 1S
                ' After 10 tries (about 2.5 s) the last good duration is kept.
                If Trycount = 10 Then
                    SP.VideoDuration = LastVideoDuration
                    Exit Do
                End If
            Else
                Exit Do
            End If
            Call DelayXSec(0.25)
        Loop
        ' SP.StartTime and the study length are reset for this file alone. fnVideoTime counts from
        ' the start of the current file, so the end test in UpdateVideoStats applies to each file
        ' in turn.
        SP.StartTime = gdOrigStartTime
        SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
        gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
        lblDuration.Text = fnVidDurationTime(SP.VideoDuration)
        ' The slider range also becomes this file's length in seconds.
        sldrVideo.Maximum = gNumSecsInStudy
        gbProcessEvents = True
    End Sub
    '====================================================================================================
    Private Sub UpdateVideoStats()
        '====================================================================================================
        Dim NumSecs As Integer
        Dim VideoTime As Date

        If gbVideoIsPlaying = True Then
            ' Whole seconds played in the current file, rounded from the player's milliseconds.
            NumSecs = fnVideoTime()
            '   Check to see if the end of the video has been reached
            If gNumSecsInStudy - NumSecs < 2 Then
                ' For example, with gNumSecsInStudy 3600, a reading of 3599 leaves 1 and ends the
                ' video.
                Call ProcessEndOfVideoEvent()
            ElseIf NumSecs <= sldrVideo.Maximum And NumSecs >= sldrVideo.Minimum Then
                ' The range test keeps the slider Value between its Minimum and Maximum, which a
                ' TrackBar requires.
                sldrVideo.Value = NumSecs
                ' The displayed time is the entered start time plus the seconds played.
                VideoTime = DateAdd(DateInterval.Second, NumSecs, gdOrigStartTime)
                lblVideoTime.Text = Format(VideoTime, "HH:mm:ss")
                ' CheckForNewInterval receives the clock time, not the seconds played, so interval
                ' boundaries fall on wall-clock minutes.
                If gbStudyStarted = True Then Call CheckForNewInterval(VideoTime)
            End If
        End If
    End Sub
    '====================================================================================================
    Private Sub CheckIfStartingTimeEntered()
        '====================================================================================================
        Dim bHourOK As Boolean
        Dim bMinOK As Boolean
        Dim bSecOK As Boolean
        Dim TimeStr As String

        ' And evaluates both sides, but Val of non-numeric text returns 0 rather than failing.
        ' Only the upper limits are checked.
        If IsNumeric(txtStartHr.Text) And Val(txtStartHr.Text) < 24 Then bHourOK = True
        If IsNumeric(txtStartMin.Text) And Val(txtStartMin.Text) < 60 Then bMinOK = True
        If IsNumeric(txtStartSec.Text) And Val(txtStartSec.Text) < 60 Then bSecOK = True
        If bHourOK And bMinOK And bSecOK Then
            Call ShowStatusMessage(3)
            ' Each part goes through CShort and Str, which drops leading zeros. For example, "09",
            ' "05" and "00" give "9:5:0", and CDate reads that as 09:05:00.
            TimeStr = Trim(Str(CShort(txtStartHr.Text))) & ":" & Trim(Str(CShort(txtStartMin.Text))) & ":" & Trim(Str(CShort(txtStartSec.Text)))
            ' gdOrigStartTime is the base UpdateVideoStats adds played seconds to.
            gdOrigStartTime = CDate(TimeStr)
            lblVideoTime.Text = Format(gdOrigStartTime, "HH:mm:ss")
            frVideoControls.Visible = True

            ' The key template is read once per video, so re-typing the time keeps the grid.
            If TP.bParmsLoaded = False Then
                ' DefineKeyboardMappings runs before the approach boxes read TP.bEnableSB and the
                ' others, so they see this template's settings.
                Call DefineKeyboardMappings()
                ' Approaches the template leaves out (start column -1) are not offered.
                chkSB.Visible = TP.bEnableSB
                chkWB.Visible = TP.bEnableWB
                chkNB.Visible = TP.bEnableNB
                chkEB.Visible = TP.bEnableEB
                frTurnData.Visible = True
                ' This flag stays True until Timer1_Tick clears it for a newly opened video.
                TP.bParmsLoaded = True
            End If
        End If
    End Sub
    '====================================================================================================
    Private Sub CheckIfStudyReadyToStart()
        '====================================================================================================
        Dim bDuration As Boolean
        Dim bAppr As Boolean
        Dim bInitGrid As Boolean
        Dim NewDuration As Short

        If cmbStudyInterval.Text <> "" Then
            ' The combo text must hold a number that fits in a Short, because CShort converts it
            ' directly.
            NewDuration = CShort(cmbStudyInterval.Text)
            bDuration = True
            ' A new interval length rebuilds the grid, because the rows depend on it.
            If NewDuration <> SP.Interval Then
                bInitGrid = True
                SP.Interval = NewDuration
            End If
        End If
        ' Any one ticked approach is enough.
        If chkWB.Checked Or chkNB.Checked Or chkEB.Checked Or chkSB.Checked Then bAppr = True
        If bAppr And bDuration Then
            ' On the first call the grid is still hidden, so it is built even when the interval is
            ' unchanged.
            If vaTurnData.Visible = False Then bInitGrid = True
            If bInitGrid Then
                Call InitTurnGrid()
                vaTurnData.Visible = True
                ' Counting starts on the first interval row.
                gCurIntNum = 1
            End If
            btnStartStudy.Visible = True
        End If

        ' The highlight also sets which columns are visible, so ticking or clearing an approach
        ' box updates the grid's columns on every call.
        If gCurIntNum > 0 Then Call HighlightSelectedRowAndMovement(gCurIntNum)
    End Sub
    '====================================================================================================
    Private Sub CheckForNewInterval(ByVal dTime As Date)
        '====================================================================================================
        Dim CurInt As Short

        ' For example, a grid start of 9:30, a clock of 9:52:00 and 15-minute intervals give 22 \
        ' 15 + 1 = 2, the second interval.
        CurInt = CShort((DateDiff("n", gdIntStartTime, dTime) \ CInt(cmbStudyInterval.Text)) + 1)
        ' Work is done only when the interval changes, not on every clock tick.
        If CurInt <> gCurIntNum Then
            Call HighlightSelectedRowAndMovement(CurInt)
            gCurIntNum = CurInt
            ' Keeps the previous interval's first row at the top once the grid has scrolled.
            If gCurIntNum * SP.NumBanks > 8 Then
                vaTurnData.SetViewportTopRow(0, gCurIntNum * SP.NumBanks - SP.NumBanks)
            End If
            ' When SYS.SaveTempFileAfterInterval is set, a temporary save runs at each interval
            ' change.
            If SYS.SaveTempFileAfterInterval = True Then
                Call SavePCTASStudy(True)
            End If
        End If
    End Sub
    '====================================================================================================
    Private Function fnNumIntervals(ByVal IntLen As Short) As Short
        '====================================================================================================
        Dim AdjMins As Short
        Dim NumMins As Short
        Dim GHr As Short
        Dim EDate As Date
        Dim NumSecs As Integer
        Dim NumIntervals As Short
        Dim VideoTimeDur As Integer

        ' The grid starts on the interval boundary at or before the typed start, e.g. 9:37 with
        ' 15-minute intervals starts at 9:30.
        NumMins = (60 * CShort(txtStartHr.Text)) + CShort(txtStartMin.Text)
        AdjMins = CShort((NumMins \ IntLen) * IntLen)
        GHr = CShort(AdjMins \ 60)
        gdIntStartTime = CDate(Trim(Str(GHr)) & ":" & Trim(Str(AdjMins - (GHr * 60))))
        SP.GridStartTime = gdIntStartTime

        ' Every playlist file is taken to be SP.VideoDuration long.
        VideoTimeDur = SP.VideoDuration
        If PL.NumFilesInPlaylist > 1 Then VideoTimeDur = SP.VideoDuration * PL.NumFilesInPlaylist
        ' EDate is the typed start plus the total playing time. For example, 9:37:00 plus 3600 s
        ' is 10:37:00. From 9:30 that is 4020 s, which is 4 whole 900 s intervals with 420 s left
        ' over, so 5 intervals.
        EDate = DateAdd(DateInterval.Second, VideoTimeDur, CDate(txtStartHr.Text & ":" & txtStartMin.Text & ":" & txtStartSec.Text))
        NumSecs = CInt(DateDiff(DateInterval.Second, SP.GridStartTime, EDate))
        ' Whole intervals, plus one for a partial interval left over.
        NumIntervals = CShort(NumSecs \ (60 * IntLen))
        If NumSecs Mod (60 * IntLen) > 0 Then NumIntervals += 1S
        fnNumIntervals = NumIntervals
    End Function
    '====================================================================================================
    Private Sub InitTurnGrid()
        '====================================================================================================
        Dim row As Short
        Dim col As Short
        Dim i As Short
        Dim myMinutes As Short
        Dim intNum As Short
        Dim cel As Cell
        Dim ss As FarPoint.Win.Spread.Model.DefaultSheetSpanModel
        Dim Apprs() As Short = {cSB, cWB, cNB, cEB}
        Dim ApprNames() As String = {"SB", "WB", "NB", "EB"}
        Dim MvtNames() As String = {"Right", "Thru", "Left", "UTrn", "Peds"}

        ' The bank boxes can take SP.NumBanks to 0; every interval keeps at least one row.
        If SP.NumBanks < 1 Then SP.NumBanks = 1
        ' IIf returns an Object, and a zero SP.Interval falls back to 15 minutes.
        myMinutes = IIf(SP.Interval <> 0, SP.Interval, 15)
        intNum = fnNumIntervals(myMinutes)
        If gProgramRunMode = 1 Then
            ' Demo studies cover 30 minutes; the +1 holds a partial first interval.
            intNum = CShort(30 \ myMinutes) + 1S
        End If

        With vaTurnData
            .AddViewport(0, 0)
            .SetViewportPreferredHeight(0, -1)
            .SetViewportPreferredHeight(1, 0)
            .SetViewportPreferredWidth(0, -1)
            .SetViewportPreferredWidth(1, 0)
        End With

        With vaTurnData.ActiveSheet
            ' The sheet is read-only, so typing cannot change counts. Only UpdateCountInGrid and
            ' ProcessOopsKey write them.
            .OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
            ' The time column and the bank title rows stay in place while the grid scrolls.
            .FrozenColumnCount = 1
            .FrozenRowCount = SP.NumBanks
            ' SP.NumBanks header rows, then SP.NumBanks rows per interval, as SavePCTASStudy and
            ' the export expect.
            .RowCount = (SP.NumBanks * intNum) + SP.NumBanks
            ' There are 40 columns, matching the header colouring loop over 0 to 39.
            .ColumnCount = 40

            ss = .Models.Span
            ' Old spans are cleared first, so rebuilding with fewer banks leaves no stale merged
            ' cells.
            ss.Clear(0, 0, .RowCount, .ColumnCount)
            If SP.NumBanks > 1 Then
                For row = SP.NumBanks To .RowCount - 1 Step SP.NumBanks
                    ' With more than one bank, each interval's time cell spans that interval's
                    ' rows.
                    .AddSpanCell(row, 0, SP.NumBanks, 1)
                Next row
            End If

            ' Interval k sits on row k * NumBanks and is labelled with its start time.
            For i = 1 To intNum
                cel = .Cells(i * SP.NumBanks, 0)
                cel.BackColor = Color.LightYellow
                cel.ForeColor = Color.Black
                cel.Font = gFontNormal
                ' For example, i = 3 with 15-minute intervals from 9:30 is labelled 10:00.
                cel.Text = Format(DateAdd(DateInterval.Minute, (i - 1) * myMinutes, gdIntStartTime), "HH:mm")
            Next i

            ' Bank title rows.
            For row = 0 To SP.NumBanks - 1
                cel = .Cells(row, 0)
                cel.BackColor = Color.Navy
                cel.ForeColor = Color.Yellow
                cel.Font = gFontNormal
                ' The second title row, which exists only when there are 2 banks, takes
                ' TP.sBank1Title.
                If row = 0 Then cel.Text = TP.sBank0Title Else cel.Text = TP.sBank1Title
            Next row

            For col = 0 To 39
                .ColumnHeader.Columns(col).BackColor = Color.CornflowerBlue
                .ColumnHeader.Columns(col).ForeColor = Color.White
            Next col
            ' Each approach has five columns after its template start column: R, T, L, U, Peds.
            For i = 0 To 3
                For col = 1 To 5
                    ' If an approach's start column were 10, for example, columns 11 to 15 would
                    ' be labelled "SB Right" through "SB Peds".
                    .ColumnHeader.Columns(TP.StartCol(Apprs(i)) + col).Label = ApprNames(i) & " " & MvtNames(col - 1)
                Next col
            Next i

            ' Clear the turn value cells.
            For row = SP.NumBanks To .RowCount - 1
                ' Column 0 is skipped so the interval times survive.
                For col = 1 To .ColumnCount - 1
                    cel = .Cells(row, col)
                    cel.BackColor = Color.LightCyan
                    cel.ForeColor = Color.Black
                    cel.Font = gFontNormal
                    cel.Text = ""
                Next col
            Next row
            ' Together with the gCurIntNum that CheckIfStudyReadyToStart sets, this points a new
            ' grid back at its first interval.
            gLastIntNum = 1
        End With

        frTurnData.Visible = True
    End Sub
    '====================================================================================================
    Private Sub HighlightSelectedRowAndMovement(ByVal IntNum As Short)
        '====================================================================================================
        Dim row As Short
        Dim col As Short
        Dim i As Short
        Dim StartCol As Short
        Dim Apprs() As Short = {cSB, cWB, cNB, cEB}
        Dim Chks() As CheckBox = {chkSB, chkWB, chkNB, chkEB}

        With vaTurnData.ActiveSheet
            ' Only the columns of the checked approaches are shown; U-turn and Peds follow their
            ' option boxes.
            For col = 1 To .ColumnCount - 1
                ' Hiding every column first means a cleared approach box removes that approach's
                ' columns.
                .SetColumnVisible(col, False)
            Next col
            For i = 0 To 3
                If Chks(i).Checked Then
                    StartCol = TP.StartCol(Apprs(i))
                    ' These are the same StartCol + 1 to + 5 columns that InitTurnGrid labels.
                    ' Offsets 4 and 5 are U-turn and Peds.
                    For col = StartCol + 1 To StartCol + 5
                        .SetColumnVisible(col, True)
                    Next col
                    If Not chkUTurns.Checked Then .SetColumnVisible(StartCol + 4, False)
                    If Not chkPeds.Checked Then .SetColumnVisible(StartCol + 5, False)
                End If
            Next i

            ' The current interval's rows are shown taller.
            For row = SP.NumBanks To .RowCount - 1
                ' For example, IntNum 3 with 2 banks makes rows 6 and 7 tall.
                If row >= IntNum * SP.NumBanks And row < (IntNum + 1) * SP.NumBanks Then
                    .Rows(row).Height = 30
                Else
                    .Rows(row).Height = 20
                End If
            Next row
        End With
    End Sub
    '====================================================================================================
    Private Sub ProcessOopsKey()
        '====================================================================================================
        ' One undo per counted key: the cell UpdateCountInGrid last added to loses one.
        If gLastKeyPressed = -1 Or gbLastKeyCol <= 0 Then
            Beep()
        Else
            With vaTurnData.ActiveSheet.Cells(gbLastKeyRow, gbLastKeyCol)
                ' A count is never taken below zero.
                If Val(.Text) > 0 Then
                    .Value = Val(.Text) - 1
                Else
                    .Value = 0
                End If
            End With
        End If
        ' Both markers are reset, so a second Oops without a new count beeps.
        gLastKeyPressed = -1
        gbLastKeyCol = 0
    End Sub
    '====================================================================================================
    Private Sub UpdateCountInGrid(ByVal KeyVal As Short)
        '====================================================================================================
        Dim Bank As Short
        Dim Col As Short
        Dim Row As Short

        ' Clearing the column first means a key that counts nothing leaves nothing for Oops to
        ' undo.
        gbLastKeyCol = 0

        ' Exit Mode keys (template rows with grid column -1) choose the approach being counted.
        If KeyVal = gKey(cSB + 10) Then Call HighlightCurrentAppr(cSB) : Exit Sub
        If KeyVal = gKey(cWB + 10) Then Call HighlightCurrentAppr(cWB) : Exit Sub
        If KeyVal = gKey(cNB + 10) Then Call HighlightCurrentAppr(cNB) : Exit Sub
        If KeyVal = gKey(cEB + 10) Then Call HighlightCurrentAppr(cEB) : Exit Sub

        ' A bank key pressed just before applies to this one count only.
        If gbBank1Enabled Then
            Bank = 1
        ElseIf gbBank2Enabled Then
            Bank = 2
        Else
            ' Without a bank key, the key's own bank from gArrayBank is used.
            Bank = gArrayBank(KeyVal)
        End If
        ' Both bank flags are cleared whether or not the count succeeds.
        gbBank1Enabled = False
        gbBank2Enabled = False

        ' The key's grid column (1-5: R, T, L, U, Peds) is taken within the active approach.
        Col = gArrayCol(KeyVal)
        ' A beep means the key has no grid column, no approach has been chosen, or the bank lies
        ' outside the grid's banks. With 1 bank, only bank 0 is accepted.
        If Col <= 0 Or gCurActiveAppr <= 0 Or Bank >= SP.NumBanks Then Beep() : Exit Sub
        Col = TP.StartCol(gCurActiveAppr) + Col
        ' For example, interval 3 with 2 banks and bank 1 gives row 7, inside the rows that
        ' HighlightSelectedRowAndMovement makes tall.
        Row = (gCurIntNum * SP.NumBanks) + Bank

        With vaTurnData.ActiveSheet
            ' Hidden columns, such as an unticked approach or U-turn and Peds when they are
            ' switched off, and rows past the grid beep instead of counting.
            If Row < .RowCount And .Columns(Col).Visible Then
                With .Cells(Row, Col)
                    ' Val of an empty cell is 0, so the first press shows 1.
                    .Value = Val(.Text) + 1
                End With
                ' The cell is recorded so ProcessOopsKey can take this one count back.
                gbLastKeyRow = Row
                gbLastKeyCol = Col
            Else
                Beep()
            End If
        End With
    End Sub

End Class
'======================================================================================
