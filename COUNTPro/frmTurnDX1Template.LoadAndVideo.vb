' Drives video playback for a turn-count study form: the load handler centres the window and
' starts Timer1, and each Timer1 tick moves through setup, either reloading a saved study or
' opening a new video. Once the video plays, the duration and study length are read, and the
' slider and time labels are prepared. UpdateVideoStats then advances the clock and detects the
' end of each video. ProcessEndOfVideoEvent either starts the next playlist file, re-basing the
' start time through UpdateVideoStartTime, or pauses. The time-entry and readiness checks feed
' fnNumIntervals and CheckForNewInterval, which map video time to fixed-length counting intervals.
' All these steps share the global flags gbVideoIsPlaying, gbProcessEvents and gbStudyStarted.
Option Explicit On

'======================================================================================
Partial Public Class frmTurnDX1Template
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Centres the form on the primary screen and arms Timer1, which then opens the video in steps.
    ''' For example, a 1920x1080 screen with a 1000x700 form gives StartLeft 460 and StartTop 190.
    ''' </summary>
    Private Sub frmTurnDX1Template_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ScreenWidth As Integer
        Dim ScreenHeight As Integer
        Dim StartLeft As Integer
        Dim StartTop As Integer
        Dim ScreenInfo As System.Windows.Forms.Screen

        ' Controls are initialised before the form is sized and shown, so Me.Width and Me.Height
        ' below reflect their final layout.
        Call InitControls()

        ScreenInfo = System.Windows.Forms.Screen.PrimaryScreen
        ScreenWidth = ScreenInfo.Bounds.Width
        ScreenHeight = ScreenInfo.Bounds.Height
        ' Offsets are relative to the primary screen's bounds and are added to its Location below.
        ' CInt rounds any half pixel from an odd difference.
        StartLeft = CInt((ScreenWidth - Me.Width) / 2)
        StartTop = CInt((ScreenHeight - Me.Height) / 2)
        Me.Show()
        ' A Manual start position keeps the explicit Location from being overridden by the default
        ' placement.
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = ScreenInfo.Bounds.Location + New Point(StartLeft, StartTop)
        Me.Show()

        ' Run mode 1 is demo mode, which also caps the study at 1800 seconds in Timer1_Tick.
        If gProgramRunMode = 1 Then
            Me.Text = Me.Text & "  [Demo Mode]"
        End If
        ' No video is open yet, so the first tick takes the open-file branch rather than the
        ' duration branch.
        gbVideoIsPlaying = False
        SP.TechTimer = 0
        ' The 1.5 second interval gives the player time to begin playing between ticks, because
        ' the duration is read only on a tick after StartVideo has set gbVideoIsPlaying.
        Timer1.Interval = 1500
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' A two-tick state machine. The first tick opens the video, either from a saved study or from
    ''' the current selection, and StartVideo sets gbVideoIsPlaying. A later tick sees that flag,
    ''' stops the timer, sizes the study from the video length and hands further updates to
    ''' timUpdateVideo.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim bOK As Boolean
        Dim CurInt As Short

        If SP.PCTASStudySelected = True Then        '  Loading an existing, saved PCTAS study
            ' The video is already playing from the previous tick, so the saved study's position
            ' and interval can now be restored.
            If gbVideoIsPlaying = True Then
                Timer1.Enabled = False
                Call ResetVideo()
                ' The study length is derived from the stored duration. For example, StartTime
                ' 09:30:00 with 3600 seconds gives an EndTime of 10:30:00 and 3600
                ' gNumSecsInStudy.
                SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
                gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
                If gProgramRunMode = 1 And gNumSecsInStudy > 1800 Then       '  Set Demo Mode size = 30 mins
                    gNumSecsInStudy = 1800
                End If
                ' Seeks to the saved video time, then syncs the slider to the player's reported
                ' seconds, so both agree before the video clock starts.
                Call SetCurPosition(Format(SP.CurVideoTime, "HH:mm:ss"))
                sldrVideo.Value = fnVideoTime()
                lblVideoTime.Text = Format(SP.CurVideoTime, "HH:mm:ss")
                '  Video currently playing:
                '    Get the time for displaying, calculate the current interval number, highlight the
                '    applicable row of the spread, and show the study interface to the user.
                gbProcessEvents = True
                timUpdateVideo.Enabled = True      '  Enable the video clock
                ' The interval number uses whole minutes from the grid start. For example, grid
                ' start 09:30 and a current time of 09:52 with a 15-minute interval give 22 \ 15 +
                ' 1 = interval 2.
                CurInt = DateDiff("n", gdIntStartTime, SP.CurVideoTime)
                gCurIntNum = CShort((CurInt \ SP.Interval) + 1)
                Call HighlightSelectedRowAndMovement(gCurIntNum)
                ' The study is shown as not started, so the user must press Start again before
                ' interval tracking resumes in UpdateVideoStats.
                gbStudyStarted = False
                gLastIntNum = 1
                vaTurn2Data.SetViewportTopRow(0, 0)
                frTurnData.Visible = True
                vaTurn2Data.Visible = True
                btnStartStudy.Visible = True
                btnExport.Visible = True
                btnSave.Visible = True
            Else
                ' Clearing the flag makes CheckIfStartingTimeEntered reload template parameters
                ' for this study. If the load fails, the timer stops and the form stays in its
                ' setup state.
                TP.bParmsLoaded = False
                Call LoadSelectedPCTASStudy(bOK)
                If bOK Then
                    Call InitVideoParms()
                Else
                    Timer1.Enabled = False
                End If
            End If
        Else        ' Selecting a new video to start logging data
            ' A new video has reached the playing state, so its length can be queried to size the
            ' slider and study.
            If gbVideoIsPlaying = True Then
                Timer1.Enabled = False
                Call ShowStatusMessage(2)
                SP.VideoDuration = fnVideoLength()
                ' The player may report a length of 0 before the media is parsed. The tick then
                ' re-arms the timer and tries again 1.5 seconds later.
                If SP.VideoDuration = 0 Then
                    gLoopCounter += 1S
                    ' The counter starts at 0, so the first zero reading retries and the second
                    ' falls back to a fixed duration and resets the counter for the next video.
                    If gLoopCounter <> 2 Then       '  Don't recursively endlessly loop here; check to see if 2 loops have been done
                        Timer1.Enabled = True
                        Exit Sub
                    Else
                        ' The fallback is 14400 seconds, which still fits the Short returned by
                        ' fnVideoLength.
                        SP.VideoDuration = 4 * 3600         '  Set duration time to maximum of 4 hours
                        gLoopCounter = 0
                    End If
                End If
                SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
                gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
                If gProgramRunMode = 1 And gNumSecsInStudy > 1800 Then       '  Set Demo Mode size = 30 mins
                    gNumSecsInStudy = 1800
                End If
                ' Rewinds to position 0 and pauses if playing, so the user enters the start time
                ' before playback begins at the top of the slider.
                Call ResetVideo()
                lblDuration.Text = fnVidDurationTime(SP.VideoDuration)
                sldrVideo.Minimum = 0
                ' The maximum is left unchanged for a non-positive duration, which keeps the
                ' slider range valid.
                If SP.VideoDuration > 0 Then sldrVideo.Maximum = CInt(SP.VideoDuration)
                frStartTime.Visible = True
                gbProcessEvents = True
                timUpdateVideo.Enabled = True      '  Enable the video clock
            Else        '  Timer enabled & NOT gbVideoIsPlaying=True, so we're trying to open the video file
                ' Always reached when no video is playing yet. Opening the video through
                ' InitVideoParms sets gbVideoIsPlaying through StartVideo, so the next tick takes
                ' the branch above.
                TP.bParmsLoaded = False     '  Force the reloading of the template parameters
                Call InitVideoParms()
                Call ShowStatusMessage(1)
            End If
        End If
    End Sub
    '====================================================================================================
    Private Sub InitVideoParms()
        '====================================================================================================
        Dim NumVideos As Short
        Dim i As Short
        Dim VideoURL As String
        Dim VLCVersion As String

        ' Clearing the list first ensures that the IDs stored below refer to the only items in the
        ' player's playlist.
        Call EndVideo()     '   Remove existing videos from this list

        ' Multi-file playlists store each item ID by its 1-based index, so StartVideo and
        ' ProcessEndOfVideoEvent can play a file by PL.CurVideoNum.
        If PL.NumFilesInPlaylist > 1 Then
            NumVideos = CShort(PL.NumFilesInPlaylist)
            For i = 1S To NumVideos
                VideoURL = "file:///" & SYS.VideoFilePath & PL.FileName(i)
                PL.VideoID(i) = AxVLC.playlist.add(VideoURL)
            Next i
            ' Playback starts at PL.CurVideoNum, which need not be the first file.
            txtFileName.Text = PL.FileName(PL.CurVideoNum)
            Call StartVideo()
            Call MuteAudio()
            Call UpdateVideoXofY(PL.CurVideoNum, CShort(PL.NumFilesInPlaylist))
        Else
            txtFileName.Text = SP.VideoFileFullPath     '  No file:/// in name for version 1.xx
            VLCVersion = AxVLC.VersionInfo
            If Mid(VLCVersion, 1, 1) <> "1" Then
                VideoURL = "file:///" & txtFileName.Text
                SP.CurVideoID = AxVLC.playlist.add(VideoURL)
            Else
                SP.CurVideoID = AxVLC.playlist.add(txtFileName.Text)
            End If
            ' Audio is muted after playback starts, so the mute applies to the active media.
            Call StartVideo()
            Call MuteAudio()
        End If
    End Sub
    '====================================================================================================
    Private Sub UpdateVideoXofY(ByVal VideoNum As Short, ByVal NumVideos As Short)
        '====================================================================================================
        Dim VideoStr As String
        Dim NumVidStr As String
        Dim VideoXofYStr As String

        ' Str adds a leading space for non-negative numbers, which Trim removes. For example, 2 of
        ' 5 shows as "Video 2 of 5".
        VideoStr = Trim(Str(VideoNum))
        NumVidStr = Trim(Str(NumVideos))
        VideoXofYStr = "Video " & VideoStr & " of " & NumVidStr
        lblVideoXofY.Visible = True
        lblVideoXofY.Text = VideoXofYStr
    End Sub
    '====================================================================================================
    Private Sub StartVideo()
        '====================================================================================================
        If PL.NumFilesInPlaylist > 1 Then
            ' The item ID is chosen from the playlist array for multi-file studies, or from the
            ' single stored ID otherwise.
            AxVLC.playlist.playItem(CInt(PL.VideoID(PL.CurVideoNum)))
        Else
            AxVLC.playlist.playItem(CInt(SP.CurVideoID))
        End If
        ' The 16:9 aspect is forced only when this licence flag is set, and is reapplied each time
        ' a new item starts.
        If gbLicensedToNORLAVEXAtlanta = True Then Call SetVideoTo16x9()
        ' Setting this flag is what lets the next Timer1 tick and UpdateVideoStats treat the video
        ' as running.
        gbVideoIsPlaying = True
    End Sub
    '====================================================================================================
    Private Sub ResumeVideo()
        '====================================================================================================
        AxVLC.playlist.play()
        ' Resumes the current item without choosing one, in contrast to StartVideo, which plays a
        ' specific item ID.
        gbVideoIsPlaying = True
    End Sub
    '====================================================================================================
    Private Sub StopVideo()
        '====================================================================================================
        AxVLC.playlist.stop()
        ' Clearing the flag stops UpdateVideoStats from advancing the slider or the interval.
        gbVideoIsPlaying = False
    End Sub
    '====================================================================================================
    Private Sub EndVideo()
        '====================================================================================================
        Dim Cnt As Short

        ' Clears the playlist, then polls until the player reports zero items, so that add calls
        ' made afterwards start from an empty list.
        AxVLC.playlist.items.clear()
        Do
            Cnt = CShort(AxVLC.playlist.items.count)
        Loop Until Cnt = 0
    End Sub
    '====================================================================================================
    Private Sub ResetVideo()
        '====================================================================================================
        If AxVLC.playlist.isPlaying Then
            ' togglePause pauses only here, because the call is guarded by isPlaying; the button
            ' captions return to their idle state.
            AxVLC.playlist.togglePause()
            gbVideoIsPlaying = False
            btnPlayPause.Text = "PLAY"
            btnStartStudy.Text = "Start"
            btnStartStudy.BackColor = Color.LightGreen
        End If
        ' The slider and time label go back to the entered start time, which matches input
        ' position 0.
        sldrVideo.Value = 0
        lblVideoTime.Text = Format(gdOrigStartTime, "HH:mm:ss")
        ' The position is a fraction of the media length, so 0 is the start.
        AxVLC.input.position = 0#
        ' A running study also returns to interval 1 and scrolls the grid to the top, keeping the
        ' highlight consistent with the rewound video.
        If gbStudyStarted = True Then
            Call HighlightSelectedRowAndMovement(1)
            gCurIntNum = 1
            gLastIntNum = 1
            vaTurn2Data.SetViewportTopRow(0, 0)
        End If
    End Sub
    '====================================================================================================
    Private Sub TogglePauseVideo()
        '====================================================================================================

        AxVLC.playlist.togglePause()

    End Sub
    '====================================================================================================
    Private Sub SetVideoTo16x9()
        '====================================================================================================

        AxVLC.video.aspectRatio = "16:9"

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

        AxVLC.Height = VHeight
        ' Sets the player control's size in pixels, with height and width given in that order.
        AxVLC.Width = VWidth

    End Sub
    '====================================================================================================
    Private Sub SetVideoPlaybackRate(ByVal dPR As Double)
        '====================================================================================================

        AxVLC.input.rate = dPR

    End Sub
    '====================================================================================================
    Private Function fnVideoLength() As Short
        '====================================================================================================

        fnVideoLength = CShort(AxVLC.input.length / 1000)

    End Function
    '====================================================================================================
    Private Function fnVideoTime() As Integer
        '====================================================================================================

        fnVideoTime = CInt(AxVLC.input.time / 1000)

    End Function
    '====================================================================================================
    Private Sub AxVLC_Enter(sender As Object, e As EventArgs)
        '====================================================================================================

    End Sub
    '====================================================================================================
    Private Sub AxVLC_MediaPlayerPlaying(sender As Object, e As EventArgs)
        '====================================================================================================

    End Sub
    '====================================================================================================
    Private Sub AxVLC_MediaPlayerTimeChanged(sender As Object, e As AxAXVLC.DVLCEvents_MediaPlayerTimeChangedEvent)
        '====================================================================================================

    End Sub
    '====================================================================================================
    Private Sub AxVLC_MediaPlayerPositionChanged(sender As Object, e As AxAXVLC.DVLCEvents_MediaPlayerPositionChangedEvent)
        '====================================================================================================

    End Sub
    '====================================================================================================
    Private Sub AxVLC_MediaPlayerEndReached(ByVal sender As System.Object, e As System.EventArgs)
        '====================================================================================================

    End Sub
    '====================================================================================================
    Private Sub ProcessEndOfVideoEvent()
        '====================================================================================================

        If PL.NumFilesInPlaylist > 1 Then
            ' Advances to the next playlist file. Past the last file, the count is clamped and
            ' playback pauses below.
            PL.CurVideoNum += 1S
            ' Starts the next item by its stored ID, reapplying aspect and mute because these are
            ' set per item here.
            If PL.CurVideoNum <= PL.NumFilesInPlaylist Then
                txtFileName.Text = PL.FileName(PL.CurVideoNum)
                AxVLC.playlist.playItem(CInt(PL.VideoID(PL.CurVideoNum)))
                If gbLicensedToNORLAVEXAtlanta = True Then Call SetVideoTo16x9()
                Call MuteAudio()

                ' The short delay gives the new item time to start before its length is read in
                ' UpdateVideoStartTime.
                Call DelayXSec(0.25)
                ' The next file's clock continues from where the previous file ended, and the
                ' speed is set again for the new item.
                Call UpdateVideoStartTime()
                Call UpdateVideoXofY(PL.CurVideoNum, CShort(PL.NumFilesInPlaylist))
                Call SetPlaybackSpeed()

                Exit Sub
            End If
            ' Keeps PL.CurVideoNum a valid index, so later lookups into PL.FileName and PL.VideoID
            ' stay in range.
            If PL.CurVideoNum > PL.NumFilesInPlaylist Then PL.CurVideoNum = CShort(PL.NumFilesInPlaylist)
        End If
        ' Beeps, flushes pending UI events, then pauses, so the user sees and hears that the last
        ' video ended.
        Beep()
        Application.DoEvents()
        ' togglePause pauses the still-playing item, and the buttons return to PLAY and Start,
        ' with Export and Save shown.
        AxVLC.playlist.togglePause()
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
        Dim LastVideoDuration As Long
        Dim Trycount As Short

        ' The video clock ignores ticks while the start time and duration are being replaced.
        gbProcessEvents = False
        ' The new start time is one second after the last displayed time. For example, a label of
        ' 10:29:59 gives 10:30:00 for the next file.
        gdOrigStartTime = CDate(lblVideoTime.Text)
        gdOrigStartTime = DateAdd(DateInterval.Second, 1, gdOrigStartTime)
        txtStartHr.Text = fn2Places(CStr(DatePart(DateInterval.Hour, gdOrigStartTime)))
        txtStartMin.Text = fn2Places(CStr(DatePart(DateInterval.Minute, gdOrigStartTime)))
        txtStartSec.Text = fn2Places(CStr(DatePart(DateInterval.Second, gdOrigStartTime)))
        Trycount = 0S
        ' The previous duration is kept as a fallback in case the new file's length cannot be
        ' read.
        LastVideoDuration = SP.VideoDuration
        ' Polls the length every 0.25 seconds, up to 10 attempts. A pink label marks the fallback
        ' duration and a cyan label marks a length that was read.
        Do
            SP.VideoDuration = fnVideoLength()
            If SP.VideoDuration = 0 Then
                Trycount += 1S
                If Trycount = 10 Then   '   Try 10 times (2.5 seconds)
                    SP.VideoDuration = CInt(LastVideoDuration)        '   Back to the last good duration 
                    lblDuration.BackColor = Color.LightPink
                    Exit Do
                End If
            Else
                lblDuration.BackColor = Color.LightCyan
                Exit Do
            End If
            Call DelayXSec(0.25)
        Loop
        ' The study window is rebuilt from the new start time and duration, and the slider range
        ' follows gNumSecsInStudy.
        SP.StartTime = gdOrigStartTime
        SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
        gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
        lblDuration.Text = fnVidDurationTime(SP.VideoDuration)
        sldrVideo.Maximum = gNumSecsInStudy
        ' Re-enables the tick processing that was paused at the start of this method.
        gbProcessEvents = True
    End Sub
    '====================================================================================================
    Private Sub UpdateVideoStats()
        '====================================================================================================
        Dim NumSecs As Integer
        Dim VideoTime As Date

        ' Runs only while the video plays, so paused ticks leave the slider and interval
        ' untouched.
        If gbVideoIsPlaying = True Then
            ' Counts processed ticks. The count is shown only when running in the IDE.
            SP.TechTimer += 1  '  Keep track of TOTAL # of TICK events processed here
            If gbRunningInIDE = True Then lblTechTime.Text = SP.TechTimer
            ' Whole seconds elapsed in the current video drive the slider, clock and interval.
            NumSecs = fnVideoTime()
            '   Check to see if the end of the video has been reached
            If gNumSecsInStudy - NumSecs < 2 Then
                ' The end is declared with under 2 seconds left. For example, 1799 of 1800 seconds
                ' triggers it, so the demo cap also ends playback.
                Call ProcessEndOfVideoEvent()
            Else
                '6/9/2011 - Add fix to prevent endless Crash Into Debugger issue, check limits before setting VALUE property
                If NumSecs > sldrVideo.Maximum Or NumSecs < sldrVideo.Minimum Then
                    Stop
                Else
                    ' The displayed time is the entered start time plus elapsed seconds. For
                    ' example, 09:37:00 plus 125 seconds gives 09:39:05.
                    sldrVideo.Value = NumSecs
                    VideoTime = DateAdd(DateInterval.Second, NumSecs, gdOrigStartTime)
                    lblVideoTime.Text = Format(VideoTime, "HH:mm:ss")
                    ' Intervals advance only after the user starts the study.
                    If gbStudyStarted = True Then Call CheckForNewInterval(VideoTime)
                End If
            End If
        End If

    End Sub
    '====================================================================================================
    Private Sub CheckIfStartingTimeEntered()
        '====================================================================================================
        Dim bHourOK As Boolean
        Dim bMinOK As Boolean
        Dim bSecOK As Boolean
        Dim bTimeOK As Boolean
        Dim HourNum As Short
        Dim MinNum As Short
        Dim SecNum As Short
        Dim TimeStr As String

        ' Each field must be a number and in range. Val reads only the leading number, so the
        ' whole text is checked as numeric before the CShort conversions.
        If IsNumeric(txtStartHr.Text) And Val(txtStartHr.Text) < 24 Then bHourOK = True
        If IsNumeric(txtStartMin.Text) And Val(txtStartMin.Text) < 60 Then bMinOK = True
        If IsNumeric(txtStartSec.Text) And Val(txtStartSec.Text) < 60 Then bSecOK = True
        ' All three fields must pass, otherwise nothing changes and the user can keep typing.
        bTimeOK = bHourOK And bMinOK And bSecOK
        If bTimeOK = True Then
            Call ShowStatusMessage(3)
            ' The fields are known to be numeric here, so the conversions are expected to succeed.
            HourNum = CShort(txtStartHr.Text)
            MinNum = CShort(txtStartMin.Text)
            SecNum = CShort(txtStartSec.Text)
            ' The parts are joined without zero padding, for example "9:5:0", which CDate parses
            ' as a time of day.
            TimeStr = Trim(Str(HourNum)) & ":" & Trim(Str(MinNum)) & ":" & Trim(Str(SecNum))
            gdOrigStartTime = CDate(TimeStr)
            lblVideoTime.Text = Format(gdOrigStartTime, "HH:mm:ss")
            frVideoControls.Visible = True
            btnPlaylistInfo.Visible = True

            '   only set new template parameters when entering study for the first time, so time won't be reset.
            If TP.bParmsLoaded = False Then
                ' Template parameters load once per video. Timer1_Tick clears TP.bParmsLoaded when
                ' a video is opened, so editing the time later keeps the loaded setup.
                Call LoadTemplateParms()
                frTurnData.Visible = True
                TP.bParmsLoaded = True
            End If
        End If
    End Sub
    '====================================================================================================
    Private Sub CheckIfStudyReadyToStart()
        '====================================================================================================
        Dim bDuration As Boolean
        Dim bBanks As Boolean
        Dim bInitGrid As Boolean
        Dim bReadyToStart As Boolean
        Dim NewDuration As Short

        ' The study needs an interval length and at least one of the eight approach checkboxes
        ' before Start appears.
        If cmbStudyInterval.Text <> "" Then
            ' The combo text is converted to a Short, so it must hold a whole number.
            NewDuration = CShort(cmbStudyInterval.Text)
            bDuration = True
            ' A changed interval length means the grid rows no longer match, so the grid is
            ' rebuilt.
            If NewDuration <> SP.Interval Then
                bInitGrid = True
                SP.Interval = NewDuration
            End If
        End If
        If chkWB.Checked = True Or chkNB.Checked = True Or chkEB.Checked = True Or chkSB.Checked = True Then bBanks = True
        If chkSEB.Checked = True Or chkSWB.Checked = True Or chkNEB.Checked = True Or chkNWB.Checked = True Then bBanks = True
        If bBanks = True And bDuration = True Then bReadyToStart = True
        If bReadyToStart = True Then
            ' The first time the study becomes ready, the hidden grid forces a build and the row
            ' highlight is reset to interval 1.
            If vaTurn2Data.Visible = False Then bInitGrid = True
            If bInitGrid = True Then
                Call InitTurnGrid(bInitGrid)
                vaTurn2Data.Visible = True
                gCurIntNum = 1
            End If
            btnStartStudy.Visible = True
        End If

        ' Highlighting runs even when not ready, keeping the current row visible while settings
        ' change.
        Call HighlightSelectedRowAndMovement(gCurIntNum)
    End Sub
    '====================================================================================================
    Private Sub CheckForNewInterval(ByVal dTime As Date)
        '====================================================================================================
        Dim bSave As Boolean
        Dim CurInt As Short
        Dim NumMins As Short

        ' DateDiff counts minute boundaries from the grid start, so seconds are ignored. For
        ' example, 09:30 to 09:52:10 is 22 minutes.
        NumMins = CShort(DateDiff("n", gdIntStartTime, dTime))
        ' With a 15-minute interval, 22 minutes gives 22 \ 15 + 1 = interval 2. Intervals are
        ' 1-based.
        CurInt = CShort((NumMins \ CInt(cmbStudyInterval.Text)) + 1)
        If CurInt <> gCurIntNum Then
            '   New Interval starting-
            Call HighlightSelectedRowAndMovement(CurInt)
            gCurIntNum = CurInt
            If gCurIntNum > 10 Then     '  Add a 2 interval "safety margin" before scrolling starts
                ' Each interval occupies TP.NumBanks rows. For example, interval 11 with 4 banks
                ' scrolls the top row to 44 - 18 = 26.
                vaTurn2Data.SetViewportTopRow(0, (gCurIntNum * TP.NumBanks) - 18)
            End If
            ' The study is optionally saved at each interval change.
            If SYS.SaveTempFileAfterInterval = True Then
                bSave = True
                Call SavePCTASStudy(bSave)
            End If
        End If
    End Sub
    '====================================================================================================
    Private Function fnNumIntervals(ByVal IntLen As Short) As Short
        '   This algorithm assumes that all 60 minutes need to be shown in a given hour (9:30-10:30)
        '====================================================================================================
        Dim AdjMins As Short
        Dim BDate As Date
        Dim EDate As Date
        Dim FullTime As String
        Dim GHr As Short
        Dim GMin As Short
        Dim GSec As Short
        Dim HourStr As String
        Dim MinStr As String
        Dim SecStr As String
        Dim NumMins As Short
        Dim NumIntervals As Integer
        Dim Rem1 As Single
        Dim NumSecs As Integer
        Dim VideoTimeDur As Integer

        If SP.PCTASStudySelected = True Then    '  Used for just opened, SAVED turn angle study 
            gdIntStartTime = SP.GridStartTime
        Else
            ' For a new study, the grid start is the entered time rounded down to a multiple of
            ' the interval. For example, 09:37 with a 15-minute interval gives 577 minutes, 38 *
            ' 15 = 570 minutes, and a start of 09:30.
            GHr = CShort(txtStartHr.Text)
            GMin = CShort(txtStartMin.Text)
            GSec = CShort(txtStartSec.Text)
            NumMins = (60 * GHr) + GMin
            AdjMins = CShort((NumMins \ IntLen) * IntLen)
            GHr = CShort(AdjMins \ 60)
            GMin = AdjMins - (GHr * 60)
            FullTime = Trim(Str(GHr)) & ":" & Trim(Str(GMin))
            ' The grid start is stored in SP, so a saved study restores the same interval
            ' boundaries.
            gdIntStartTime = CDate(FullTime)
            SP.GridStartTime = gdIntStartTime       '5/18/2011
        End If

        VideoTimeDur = SP.VideoDuration
        ' The total span assumes every playlist file has SP.VideoDuration seconds.
        If PL.NumFilesInPlaylist > 1 Then
            VideoTimeDur = SP.VideoDuration * PL.NumFilesInPlaylist
        Else
            VideoTimeDur = SP.VideoDuration
        End If
        HourStr = txtStartHr.Text
        MinStr = txtStartMin.Text
        SecStr = txtStartSec.Text
        ' The video's end time is the entered start plus the total duration, measured from the
        ' rounded grid start.
        FullTime = HourStr & ":" & MinStr & ":" & SecStr
        BDate = CDate(FullTime)
        EDate = DateAdd(DateInterval.Second, VideoTimeDur, BDate)
        NumSecs = CInt(DateDiff(DateInterval.Second, SP.GridStartTime, EDate))
        ' CInt rounds to the nearest value, and the check below raises it when it rounded down,
        ' giving a ceiling. For example, 5500 seconds with 15 minutes gives 6.11, then 6, then 7.
        NumIntervals = CInt(NumSecs / 60 / IntLen)
        Rem1 = CSng(NumSecs / 60 / IntLen)
        ' An exact fit such as 5400 seconds gives 6 intervals, and 6000 seconds rounds to 7 and
        ' stays at 7.
        If Rem1 > NumIntervals Then NumIntervals = NumIntervals + 1
        fnNumIntervals = CShort(NumIntervals)

    End Function

End Class
'======================================================================================
