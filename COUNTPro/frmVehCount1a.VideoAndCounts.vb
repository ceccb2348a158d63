' Drives an embedded VLC player for counting vehicles from video, and turns the video clock into
' interval rows of a FarPoint Spread count grid. Timer1_Tick waits until StartVideo has set
' gbVideoIsPlaying, then fixes the study length, rewinds the video and enables timUpdateVideo.
' UpdateVideoStats turns playback seconds into clock time from gdOrigStartTime and, once a study
' is started, lets CheckForNewInterval add grid rows as the clock crosses each interval measured
' from gdIntStartTime. Key presses pass through GridRowCol: a class key arms a class, and a column
' key then adds one to the cell in that class's row of the current interval. State is shared
' through global g-prefixed variables, and gbProcessEvents is cleared while the code writes the
' start-time textboxes itself.
Imports VB = Microsoft.VisualBasic

Partial Public Class frmVehCount1a
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tick checks gbVideoIsPlaying, which only StartVideo and ResumeVideo set. On the first
    ''' tick playback has not begun, so the Else branches load the video and start it; a later tick
    ''' finds it playing and finishes setup. The PCTASStudySelected branch reopens a saved study,
    ''' whose duration and position are already known; the other branch reads the duration from the
    ''' player.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim nMin As Short
        If SP.PCTASStudySelected = True Then
            If gbVideoIsPlaying Then
                Timer1.Enabled = False
                ResetVideo(True)
                ' The end time is the start plus the duration in seconds; for example 3600 s from
                ' 07:00:00 gives 08:00:00 and gNumSecsInStudy of 3600.
                SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
                gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
                ' UpdateVideoStats ends the video when fewer than 2 seconds of gNumSecsInStudy
                ' remain, so this cap also stops playback at 1800 s.
                If gProgramRunMode = 1 And gNumSecsInStudy > 60 * 30 Then gNumSecsInStudy = 60 * 30 'Limit run time to 30 minutes to save CPU resources
                SetCurPosition(VB.Format(SP.CurVideoTime, "HH:mm:ss"))
                sldrVideo.Value = fnVideoTime()
                lblVideoTime.Text = VB.Format(SP.CurVideoTime, "HH:mm:ss")
                gbProcessEvents = True
                timUpdateVideo.Enabled = True
                nMin = DateDiff(DateInterval.Minute, gdIntStartTime, SP.CurVideoTime)
                ' Minutes since the grid start, whole-divided by the interval length, plus one.
                ' For example, a 07:00 grid start, a 07:37 video time and 15-minute intervals give
                ' 37 \ 15 + 1 = 3.
                gCurIntNum = CShort(nMin \ SP.Interval) + 1
                HighlightSelectedIntervalAndClasses(gCurIntNum)
                ' Counting stays off until the user presses Start, even though the grid and
                ' buttons are shown.
                gbStudyStarted = False
                gLastIntNum = 1
                vaVehCountData.SetViewportTopRow(0, 0)
                vaVehCountData.Visible = True
                btnStartStudy.Visible = True
                btnExport.Visible = True
                btnSave.Visible = True
                ShowStatusMessage(4)
            Else
                ' Clearing bParmsLoaded makes CheckIfStartingTimeEntered load the template
                ' parameters again for this study.
                TP.bParmsLoaded = False
                LoadSelectedPCTASStudy()
                InitVideoParms()
            End If
        Else
            If gbVideoIsPlaying Then
                Timer1.Enabled = False
                ShowStatusMessage(2)
                ' fnVideoLength returns 0 while the player has not yet reported a length. The
                ' first zero reading re-enables the timer and waits one more tick; a second zero
                ' reading forces a 3600 s study.
                SP.VideoDuration = fnVideoLength()
                If SP.VideoDuration = 0 Then
                    gLoopCounter = gLoopCounter + 1
                    If gLoopCounter = 2 Then 'Allow loop to be executed twice
                        SP.VideoDuration = 60 * 60 'Force a 1 hour study
                        gLoopCounter = 0
                    Else
                        Timer1.Enabled = True 'Turn on timer and allow to loop again
                        Exit Sub
                    End If
                End If
                SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
                gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
                If gProgramRunMode = 1 And gNumSecsInStudy > 60 * 30 Then gNumSecsInStudy = 60 * 30 'Limit run time to 30 minutes to save CPU resources
                ResetVideo(True)
                lblDuration.Text = fnVidDurationTime(SP.VideoDuration)
                sldrVideo.Minimum = 0
                ' The slider maximum is set only for a positive duration, so a zero value cannot
                ' collapse the slider range.
                If SP.VideoDuration > 0 Then sldrVideo.Maximum = SP.VideoDuration
                ' Showing the start-time frame prompts the user to type the clock time of the
                ' first frame, which CheckIfStartingTimeEntered then checks.
                frStartTime.Visible = True
                gbProcessEvents = True
                timUpdateVideo.Enabled = True
            Else
                TP.bParmsLoaded = False
                InitVideoParms()
                ShowStatusMessage(1)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Sizes the form from the screen resolution: screens wider than 1800 get a 20-pixel margin,
    ''' smaller ones get 6. The video panel height comes from the form height and its width from
    ''' SYS.VideoAspectRatio, and the player control sits 4 pixels inside the panel.
    ''' </summary>
    Private Sub InitControls()
        gbProcessEvents = False
        If SYS.ScreenWidthResolution > 1800 Then
            Me.Width = SYS.ScreenWidthResolution - 40
            Me.Height = SYS.ScreenHeightResolution - 80
            Me.Top = 20
            Me.Left = 20
        Else
            Me.Width = SYS.ScreenWidthResolution - 10
            Me.Height = SYS.ScreenHeightResolution - 10
            Me.Top = 6
            Me.Left = 6
        End If
        frStartTime.Top = Me.Height - (frStartTime.Height + 40)
        frVideoControls.Top = frStartTime.Top
        pnlVideo.Height = (Me.Height - 230) - 15
        pnlVideo.Width = pnlVideo.Height * SYS.VideoAspectRatio
        AxVLC.Width = pnlVideo.Width - 4
        AxVLC.Height = pnlVideo.Height - 4
        sldrVideo.Top = pnlVideo.Top + pnlVideo.Height + 2
        sldrVideo.Width = pnlVideo.Width
        frVehCountData.Left = (Me.Width - frVehCountData.Width) - 20
        frVehCountData.Height = txtFileName.Height + pnlVideo.Height + sldrVideo.Height + 6
        pnlButtons.Top = (frVehCountData.Height - pnlButtons.Height) - 8
        vaVehCountData.Height = (frVehCountData.Height - 270)
        btnExit.Top = (Me.Height - btnExit.Height) - 40
        btnExit.Left = (Me.Width - btnExit.Width) - 20
        lblStatus.Top = btnExit.Top
        lblStatus.Left = frVehCountData.Left
        ' When the video panel would run under the count-data frame on the right, the width is
        ' reduced and the height derived again from the aspect ratio so the picture keeps its
        ' shape.
        If (pnlVideo.Left + pnlVideo.Width) > frVehCountData.Left Then
            pnlVideo.Width = pnlVideo.Width - ((pnlVideo.Width - frVehCountData.Left) + 4)
            pnlVideo.Height = pnlVideo.Width / SYS.VideoAspectRatio
            AxVLC.Width = pnlVideo.Width - 4
            AxVLC.Height = pnlVideo.Height - 4
            sldrVideo.Width = pnlVideo.Width
        End If
        ' The status label is pushed right of the video controls first, and then trimmed so it
        ' ends 4 pixels before the Exit button.
        If (frVideoControls.Left + frVideoControls.Width) > lblStatus.Left Then
            lblStatus.Left = (frVideoControls.Left + frVideoControls.Width) + 4
        End If
        If (lblStatus.Left + lblStatus.Width) > btnExit.Left Then lblStatus.Width = lblStatus.Width - ((lblStatus.Left + lblStatus.Width - btnExit.Left) + 4)
        txtStartHr.Text = ""
        txtStartMin.Text = ""
        txtStartSec.Text = ""
        lblVideoTime.Text = ""
        btnPlayPause.Text = "PLAY"
        frVideoControls.Visible = False
        ' Only keyboard input mode shows the keyboard assignment table; every other mode shows the
        ' template name.
        If SYS.DataInputMode = cCOUNTpadInput Then
            lblCurrentTemplate.Text = SYS.CurrentTemplateName
        ElseIf SYS.DataInputMode = cKeyboardInput Then
            lblCurrentTemplate.Text = SYS.CurrentKBAssigmentTable
        Else
            lblCurrentTemplate.Text = SYS.CurrentTemplateName
        End If
        vaVehCountData.Visible = False
        cmbStudyInterval.Text = "15"
        DateTimePicker1.Value = Now
    End Sub

    Private Sub InitVideoParms()
        ' The playlist is cleared first, so item ids stored from an earlier load are not mixed
        ' with the new ones.
        EndVideo()
        If PL.NumFilesInPlaylist > 1 Then
            ' Each file is added in order, and the id the player returns is kept in PL.VideoID
            ' under the same 1-based index. StartVideo and ProcessEndOfVideoEvent jump to files
            ' through these ids.
            For nVideoNum As Short = 1 To PL.NumFilesInPlaylist
                Dim sFilePath As String = "file:///" & SYS.VideoFilePath & PL.FileName(nVideoNum)
                PL.VideoID(nVideoNum) = AxVLC.playlist.add(sFilePath)
            Next
            txtFileName.Text = PL.FileName(PL.CurVideoNum)
            StartVideo()
            MuteAudio()
            UpdateVideoXofY(PL.CurVideoNum, PL.NumFilesInPlaylist)
        Else
            txtFileName.Text = SP.VideoFileFullPath
            Dim version As String = AxVLC.VersionInfo
            If VB.Mid(version, 1, 1) <> "1" Then
                Dim sFilePath As String = "file:///" & txtFileName.Text
                SP.CurVideoID = AxVLC.playlist.add(sFilePath)
            Else
                SP.CurVideoID = AxVLC.playlist.add(txtFileName.Text)
            End If

            StartVideo()
            MuteAudio()
        End If
    End Sub

    Private Sub UpdateVideoXofY(ByVal VideoNum As Short, ByVal NumVideos As Short)
        Dim sTemp1 As String
        Dim sTemp2 As String
        Dim sDisplayStr As String
        ' Str puts a leading space before positive numbers, so Trim removes it; 2 and 5 give
        ' "Video 2 of 5".
        sTemp1 = VB.Trim(VB.Str(VideoNum))
        sTemp2 = VB.Trim(VB.Str(NumVideos))
        sDisplayStr = "Video " & sTemp1 & " of " & sTemp2
        lblVideoXofY.Visible = True
        lblVideoXofY.Text = sDisplayStr
    End Sub

    ''' <summary>
    ''' Plays by stored item id: the current playlist entry when there are several files, otherwise
    ''' the single file's id. Timer1_Tick waits for the flag set here.
    ''' </summary>
    Private Sub StartVideo()
        If PL.NumFilesInPlaylist > 1 Then
            AxVLC.playlist.playItem(CInt(PL.VideoID(PL.CurVideoNum)))
        Else
            AxVLC.playlist.playItem(SP.CurVideoID)
        End If
        gbVideoIsPlaying = True 'Used to make sure it doesn't try to play before it can.
    End Sub

    ''' <summary>
    ''' Continues whatever item the player holds, without choosing one, so it resumes after a pause
    ''' at the same spot.
    ''' </summary>
    Private Sub ResumeVideo()
        AxVLC.playlist.play()
        gbVideoIsPlaying = True 'Used to make sure it doesn't try to play before it can.
    End Sub

    Private Sub StopVideo()
        AxVLC.playlist.stop()
        gbVideoIsPlaying = False
    End Sub

    Private Sub EndVideo()
        Dim nTemp As Short
        ' The loop keeps reading the item count until it reports zero, so InitVideoParms adds
        ' items only to an empty playlist.
        AxVLC.playlist.items.clear()
        Do
            nTemp = AxVLC.playlist.items.count
        Loop While nTemp
    End Sub

    Private Sub ResetVideo(ByVal bVideoOnly As Boolean)
        ' Pauses only if playing, because togglePause on a paused player would start it instead.
        If AxVLC.playlist.isPlaying = True Then
            AxVLC.playlist.togglePause()
            gbVideoIsPlaying = False
            btnPlayPause.Text = "PLAY"
            btnStartStudy.Text = "Start"
            btnStartStudy.BackColor = Color.LightGreen
        End If
        sldrVideo.Value = 0
        lblVideoTime.Text = VB.Format(gdOrigStartTime, "HH:mm:ss")
        ' input.position is a fraction of the length, so 0 is the first frame. The slider and
        ' clock label are reset to match.
        AxVLC.input.position = 0 'Go back to the beginning
        ' With bVideoOnly False the grid also returns to interval 1 and scrolls to its top row;
        ' Timer1_Tick passes True so the interval state it sets is kept.
        If bVideoOnly = False Then
            HighlightSelectedIntervalAndClasses(1)
            gCurIntNum = 1
            gLastIntNum = 1
            vaVehCountData.SetViewportTopRow(0, 0)
        End If
    End Sub

    Private Sub TogglePauseVideo()
        AxVLC.playlist.togglePause()
    End Sub

    Private Sub MuteAudio()
        AxVLC.audio.mute = True
    End Sub

    Private Sub SetCurVideoPosition(ByVal NumMS As Long)
        ' input.time is in milliseconds, so 90 seconds is 90000.
        AxVLC.input.time = NumMS
    End Sub

    Private Sub SetVideoWindowSize(ByVal VHeight As Short, ByVal VWidth As Short)
        AxVLC.Height = VHeight
        AxVLC.Width = VWidth
    End Sub

    Private Sub SetVideoPlaybackRate(ByVal dPR As Double)
        ' A rate of 1 is normal speed; SetPlaybackSpeed, SlowVideo and SpeedVideo pass values from
        ' 0.5 to 20.
        AxVLC.input.rate = dPR
    End Sub

    Private Function fnVideoLength() As Short
        Dim nL As Short
        ' Milliseconds are divided by 1000 and rounded into a Short, so 3,599,600 ms gives 3600 s,
        ' and the result cannot exceed 32,767 seconds.
        nL = AxVLC.input.length() / 1000
        fnVideoLength = nL
    End Function

    Private Function fnVideoTime() As Integer
        Dim nT As Integer
        ' Same millisecond-to-second conversion as fnVideoLength, but into an Integer for the
        ' slider and the clock.
        nT = AxVLC.input.time() / 1000
        fnVideoTime = nT
    End Function

    Private Sub AxVLC_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AxVLC_MediaPlayerPlaying(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AxVLC_MediaPlayerTimeChanged(ByVal sender As Object, ByVal e As AxAXVLC.DVLCEvents_MediaPlayerTimeChangedEvent)

    End Sub

    Private Sub AxVLC_MediaPlayerPositionChanged(ByVal sender As Object, ByVal e As AxAXVLC.DVLCEvents_MediaPlayerPositionChangedEvent)

    End Sub

    Private Sub AxVLC_MediaPlayerEndReached(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ProcessEndOfVideoEvent()
        'Used to process the end of a video.  For playlists with them, start the next video
        'For single files or playlists that are complete, stop playing the videos
        If PL.NumFilesInPlaylist > 1 Then
            ' Advances to the next file; if one remains, it plays by its stored id, and the clock
            ' restarts from the last shown time. Mute and playback rate are applied again to the
            ' newly started item.
            PL.CurVideoNum = PL.CurVideoNum + 1
            If PL.CurVideoNum <= PL.NumFilesInPlaylist Then
                txtFileName.Text = PL.FileName(PL.CurVideoNum)
                AxVLC.playlist.playItem(CInt(PL.VideoID(PL.CurVideoNum)))
                UpdateVideoStartTime()
                UpdateVideoXofY(PL.CurVideoNum, PL.NumFilesInPlaylist)
                MuteAudio()
                SetPlaybackSpeed()
                Exit Sub
            End If
            ' Past the last file the index is held at the last file, and the code falls through to
            ' the stop steps below.
            PL.CurVideoNum = PL.NumFilesInPlaylist  ' keep it at last video in playlist
        End If
        Beep()
        Application.DoEvents()
        ' togglePause is used because the player is still playing at this point, so it pauses and
        ' keeps the last frame.
        AxVLC.playlist.togglePause()
        gbVideoIsPlaying = False
        btnExport.Visible = True
        btnSave.Visible = True
        btnStartStudy.Text = "Start"
        btnStartStudy.BackColor = Color.LightGreen
        btnPlayPause.Text = "PLAY"
    End Sub

    Private Sub UpdateVideoStartTime() 'Used to update the video starting time
        gbProcessEvents = False 'Block the textbox_changed events from springing to life
        ' The next file's clock carries on one second after the time shown for the previous file;
        ' 08:00:00 on the label gives 08:00:01 in the start boxes.
        gdOrigStartTime = CDate(lblVideoTime.Text)
        gdOrigStartTime = DateAdd(DateInterval.Second, 1, gdOrigStartTime)
        txtStartHr.Text = fn2Places(DatePart(DateInterval.Hour, gdOrigStartTime))
        txtStartMin.Text = fn2Places(DatePart(DateInterval.Minute, gdOrigStartTime))
        txtStartSec.Text = fn2Places(DatePart(DateInterval.Second, gdOrigStartTime))
        gbProcessEvents = True 'Unblock the textbox_changed events from springing to life
    End Sub


    ''' <summary>
    ''' Converts the current playback second into slider position and wall-clock time; for example,
    ''' a 07:08:00 start and 125 s give 07:10:05.
    ''' </summary>
    Private Sub UpdateVideoStats()
        Dim nCurVideoTime As Integer
        Dim dVideoTime As Date
        If gbVideoIsPlaying Then
            nCurVideoTime = fnVideoTime()
            ' Ending is based on gNumSecsInStudy rather than the player's own end, so a capped
            ' study stops at its cap.
            If (gNumSecsInStudy - nCurVideoTime) < 2 Then 'If video has only 2 seconds more
                ProcessEndOfVideoEvent()
                Exit Sub
            End If
            If nCurVideoTime > sldrVideo.Maximum Or nCurVideoTime < sldrVideo.Minimum Then
                Debugger.Break()
            Else
                sldrVideo.Value = nCurVideoTime
                dVideoTime = DateAdd(DateInterval.Second, nCurVideoTime, gdOrigStartTime)
                lblVideoTime.Text = VB.Format(dVideoTime, "HH:mm:ss")
                ' Interval rows are added only while a study is started, so the user can move
                ' around the video before pressing Start without adding rows.
                If gbStudyStarted Then CheckForNewInterval(dVideoTime) 'See if a new interval has started
            End If
        End If
    End Sub

    Private Sub CheckIfStartingTimeEntered()
        Dim bH As Boolean
        Dim bM As Boolean
        Dim bS As Boolean
        Dim nH As Short
        Dim nM As Short
        Dim nS As Short
        Dim ArSDate(4) As String
        ' Each box must be numeric and below 24, 60 and 60 respectively before anything happens;
        ' until then the method returns without change.
        If IsNumeric(txtStartHr.Text) And Val(txtStartHr.Text) < 24 Then bH = True
        If IsNumeric(txtStartMin.Text) And Val(txtStartMin.Text) < 60 Then bM = True
        If IsNumeric(txtStartSec.Text) And Val(txtStartSec.Text) < 60 Then bS = True
        If bH And bM And bS Then
            ShowStatusMessage(3) 'Processing Data
            nH = txtStartHr.Text
            nM = txtStartMin.Text
            nS = txtStartSec.Text
            ArSDate(0) = VB.Trim(VB.Str(nH))
            ArSDate(1) = ":"
            ArSDate(2) = VB.Trim(VB.Str(nM))
            ArSDate(3) = ":"
            ArSDate(4) = VB.Trim(VB.Str(nS))
            ' The parts are joined without zero padding (7, 8, 0 gives "7:8:0"), and the string is
            ' converted to a Date on assignment.
            gdOrigStartTime = String.Concat(ArSDate)
            lblVideoTime.Text = VB.Format(gdOrigStartTime, "HH:mm:ss")
            frVideoControls.Visible = True
            ' Template parameters, the grid and the class list are built only once per loaded
            ' video; Timer1_Tick clears bParmsLoaded to force a rebuild.
            If TP.bParmsLoaded = False Then
                LoadTemplateParms()
                InitVehCountGrid(False)
                InitClassTitleListBox()
                frVehCountData.Visible = True
                TP.bParmsLoaded = True
            End If
        End If
    End Sub

    Private Sub CheckIfStudyReadyToStart()
        Dim bTemp1 As Boolean
        Dim bTemp2 As Boolean = False
        Dim bTemp3 As Boolean = False
        Dim bTemp4 As Boolean = False
        Dim bTemp5 As Boolean = False
        Dim nInt As Short
        Dim nClassNum As Short

        ' Three conditions must all hold: an interval is chosen (bTemp3), an approach other than
        ' "None" is selected (bTemp2), and at least one class is active (bTemp5). bTemp4 records
        ' that the grid must be rebuilt because the interval changed.
        If cmbStudyInterval.Text <> "" Then
            nInt = CInt(cmbStudyInterval.Text)
            bTemp3 = True
            If nInt <> SP.Interval Then
                bTemp4 = True
                SP.Interval = nInt
            End If
        End If
        If cmbAppr1.Text <> "None" Then bTemp2 = True
        'Store the selected classes in the TP.sClassTitle array
        If TP.NumVehClasses = 1 Then
            lstVehClasses.SelectedIndex = 0 'Select the only item in the list
            bTemp5 = True
        Else
            nClassNum = 0
            For nIndex As Short = 0 To lstVehClasses.SelectedItems.Count - 1
                Dim sTemp As String = lstVehClasses.SelectedItems(nIndex)
                nClassNum = nClassNum + 1
                SP.NumActiveVehClasses = nClassNum
                TP.sClassTitle(nClassNum) = sTemp
            Next
            If nClassNum > 0 Then bTemp5 = True
        End If

        If bTemp2 And bTemp3 And bTemp5 Then bTemp1 = True
        If bTemp1 Then 'Update the vehicle count grid
            ' A grid that was never shown is built even if the interval did not change.
            If Not vaVehCountData.Visible Then bTemp4 = True
            If bTemp4 Then
                InitVehCountGrid(bTemp4)
                vaVehCountData.Visible = True
                gCurIntNum = 1
            End If
            btnStartStudy.Visible = True
        End If
        ' Runs whether or not the study is ready, so the highlight follows the choices as they are
        ' made.
        HighlightSelectedIntervalAndClasses(gCurIntNum)
        'A video count can be started.
    End Sub

    Private Sub CheckForNewInterval(ByVal dTime As Date)
        Dim nMin As Short
        Dim nInt As Short
        Dim bSaveFile As Boolean
        ' Interval number from the minutes since the grid start; for example, a 07:00 start, a
        ' 07:31 clock and 15-minute intervals give 31 \ 15 + 1 = 3.
        nMin = DateDiff(DateInterval.Minute, gdIntStartTime, dTime)
        nInt = nMin \ CInt(cmbStudyInterval.Text) + 1 'Get the current interval that we are in during the study
        If nInt <> gCurIntNum Then 'We are in a new interval
            ' Each interval takes one grid row per vehicle class, so a new interval adds
            ' NumVehClasses rows.
            vaVehCountData.ActiveSheet.RowCount = vaVehCountData.ActiveSheet.RowCount + TP.NumVehClasses
            HighlightSelectedIntervalAndClasses(nInt)
            gCurIntNum = nInt
            ' After interval 10 the view is scrolled so the current rows stay visible; interval 11
            ' with 4 classes puts row 26 at the top.
            If gCurIntNum > 10 Then vaVehCountData.SetViewportTopRow(0, (gCurIntNum * TP.NumVehClasses) - 18) 'Move to current row
            If SYS.SaveTempFileAfterInterval Then
                bSaveFile = True
                SavePCTASStudy(bSaveFile)
            End If
        End If
    End Sub

    Private Function fnNumIntervals(ByVal IntLen As Short) As Short
        Dim NumInts As Integer
        Dim dSDStrTime As Date 'Video start time in date format
        Dim nStSec As Short
        Dim nStMin As Short
        Dim nStHr As Short
        Dim nStM As Short
        Dim nStSH As Short
        Dim nStSM As Short
        Dim nVidLen As Integer
        Dim nEndSec As Integer
        Dim dEndTime As Date
        Dim ArSDate(4) As String

        ' A reopened study keeps its saved grid start. A new one takes the entered hour and
        ' minute, rounded down to a multiple of the interval and without seconds; for example,
        ' 07:08 with 15 minutes gives 428 \ 15 * 15 = 420 minutes, which is 07:00.
        If SP.PCTASStudySelected Then
            gdIntStartTime = SP.GridStartTime
        Else
            nStHr = txtStartHr.Text
            nStMin = txtStartMin.Text
            nStSec = txtStartSec.Text
            nStM = (nStHr * 60) + (nStMin)
            nStM = (nStM \ IntLen) * IntLen 'Start time must be modulo the interval length
            nStSH = nStM \ 60
            nStSM = nStM - (nStSH * 60)
            gdIntStartTime = CDate(VB.Trim(VB.Str(nStSH)) & ":" & VB.Trim(VB.Str(nStSM)))
            SP.GridStartTime = gdIntStartTime
        End If
        nVidLen = SP.VideoDuration
        ' A playlist's length is taken as SP.VideoDuration times the number of files, so 3 files
        ' at 1200 s count as 3600 s.
        If PL.NumFilesInPlaylist > 1 Then nVidLen = SP.VideoDuration * PL.NumFilesInPlaylist Else nVidLen = SP.VideoDuration
        ArSDate(0) = txtStartHr.Text
        ArSDate(1) = ":"
        ArSDate(2) = txtStartMin.Text
        ArSDate(3) = ":"
        ArSDate(4) = txtStartSec.Text
        dSDStrTime = CDate(String.Concat(ArSDate))
        dEndTime = DateAdd(DateInterval.Second, nVidLen, dSDStrTime)
        nEndSec = DateDiff(DateInterval.Second, SP.GridStartTime, dEndTime)
        ' Whole intervals, plus one for a partial interval left over. For example, a 07:08:00
        ' start with 3600 s ends at 08:08:00, which is 4080 s after 07:00: 4 whole 15-minute
        ' intervals and a partial one, 5.
        NumInts = nEndSec \ (60 * IntLen)
        If nEndSec Mod (60 * IntLen) <> 0 Then NumInts = NumInts + 1
        fnNumIntervals = NumInts
    End Function

    Private Sub ProcessOopsKey()
        Dim nClass As Short
        Dim nCol As Short
        Dim nRow As Short
        Dim MySheet As FarPoint.Win.Spread.SheetView
        Dim Ar As FarPoint.Win.Spread.Cell

        ' gLastKeyPressed of -1 means there is nothing to undo, so a second oops press only beeps.
        If gLastKeyPressed = -1 Then
            Beep()
        Else
            MySheet = vaVehCountData.ActiveSheet
            GridRowCol(gLastKeyPressed, nClass, nCol)
            If nClass = 0 Then
                ' The row uses gLastClassNum rather than gClassKeyEnabled, because
                ' UpdateCountInGrid clears gClassKeyEnabled after each count while gLastClassNum
                ' keeps the class.
                nRow = (gCurIntNum * TP.NumVehClasses) + gLastClassNum
                If nCol > 0 Then
                    Ar = MySheet.Cells(nRow, nCol)
                    ' Undo lowers the cell by one but never below zero. Class-key presses (class
                    ' not 0) have no cell to undo.
                    If Ar.Value > 0 Then
                        Ar.Value = Ar.Value - 1
                    Else
                        Ar.Value = 0
                    End If
                End If
            End If
            MySheet = Nothing
            gLastKeyPressed = -1
        End If
    End Sub

    Private Sub GridRowCol(ByVal K As Short, ByRef ClassNum As Short, ByRef Col As Short)
        Dim bFound As Boolean
        Dim nClass As Short
        ' Searches the class keys from 1 upward; the first match wins. A class key always maps to
        ' column 1 and is remembered in gLastClassNum.
        For nClass = 1 To TP.NumVehClasses
            If K = TP.ClassKey(nClass) Then
                bFound = True
                Exit For
            End If
        Next
        If bFound Then
            ClassNum = nClass
            Col = 1
            gLastClassNum = ClassNum
        Else
            ' Any other key is a count-column key, and its column comes from gArrayCol, so K must
            ' be within that array's bounds; a column of 0 marks an unmapped key.
            ClassNum = 0
            Col = gArrayCol(K)
        End If
    End Sub

    Private Sub UpdateCountInGrid(ByVal KeyVal As Short)
        Dim nClassNum As Short
        Dim nCol As Short
        Dim nRow As Short
        Dim MySheet As FarPoint.Win.Spread.SheetView
        Dim Ar As FarPoint.Win.Spread.Cell
        MySheet = vaVehCountData.ActiveSheet
        ' Counting takes two keys: a class key arms a class, then a column key adds one. The row
        ' is the interval times the class count plus the class, so interval 2 with 4 classes and
        ' class 3 is row 11.
        GridRowCol(KeyVal, nClassNum, nCol)
        If nCol > 0 Then
            If nClassNum > 0 Then
                gClassKeyEnabled = nClassNum
                lblKeyCode.Text = nClassNum
                lblKeyCode.Visible = True
            Else
                ' Without a prior class key the template's default class is used, and it is also
                ' recorded for the oops key.
                If gClassKeyEnabled = 0 Then
                    gClassKeyEnabled = TP.DefaultClass
                    gLastClassNum = TP.DefaultClass
                End If
                nRow = (gCurIntNum * TP.NumVehClasses) + gClassKeyEnabled
                If MySheet.Columns(nCol).Visible Then
                    Ar = MySheet.Cells(nRow, nCol)
                    ' Only cells that already hold text are incremented, so blank cells stay
                    ' blank. After a count the class is disarmed, but after a beep on a hidden
                    ' column it stays armed for another try.
                    If Ar.Text <> "" Then Ar.Value = Ar.Value + 1
                    gClassKeyEnabled = 0
                Else
                    Beep() 'If the column is not visible for this class then wrong class is selected
                    lblKeyCode.Text = nCol
                End If
            End If
        Else
            ' An unmapped key beeps and shows its column value in lblKeyCode.
            Beep()
            lblKeyCode.Text = nCol
        End If
        MySheet = Nothing
    End Sub

    Private Function fnApprNum(ByVal Col As Short) As Short
        Dim nAppr As Short
        ' Only column -9 maps to approach 1; any other value returns 0.
        Select Case Col
            Case -9
                nAppr = 1
        End Select
        fnApprNum = nAppr
    End Function

    Private Sub SetPlaybackSpeed()
        Dim dTemp As Double
        Dim dPS As Double = sldrPlaybackSpeed.Value
        ' The slider holds twice the rate, so a slider value of 3 plays at 1.5x. Calling this
        ' after a playlist advance applies the slider's rate to the new item.
        dTemp = dPS / 2
        'Textbox must start with 0.5x. Increase by .5x
        SetVideoPlaybackRate(dTemp)
        sldrPlaybackSpeed.Value = dPS
        txtPlaybackSpeed.Text = VB.Trim(VB.Str(dTemp)) & "x"
    End Sub

    Private Sub SlowVideo()
        Dim dTemp As Double
        Dim dPS As Double = sldrPlaybackSpeed.Value
        dPS = dPS - 1
        ' The slider floor of 1 makes 0.5x the slowest rate.
        If dPS <= 1 Then dPS = 1
        'Textbox must start with 0.5x. Increase by .5x
        dTemp = dPS / 2
        SetVideoPlaybackRate(dTemp)
        sldrPlaybackSpeed.Value = dPS
        txtPlaybackSpeed.Text = VB.Trim(VB.Str(dTemp)) & "x"
    End Sub

    Private Sub SpeedVideo()
        Dim dTemp As Double
        Dim dPS As Double = sldrPlaybackSpeed.Value
        dPS = dPS + 1
        ' The ceiling of 40 makes 20x the fastest rate.
        If dPS >= 40 Then dPS = 40
        'Textbox must start with 0.5x. Increase by .5x
        dTemp = dPS / 2
        SetVideoPlaybackRate(dTemp)
        sldrPlaybackSpeed.Value = dPS
        txtPlaybackSpeed.Text = VB.Trim(VB.Str(dTemp)) & "x"
    End Sub

    Private Sub UpdateStartStopStatus()
        ShowStatusMessage(0)
        ' Starting hides Export and Save while counting runs and sets gbStudyStarted, which lets
        ' UpdateVideoStats check for new intervals.
        If Not gbStudyStarted Then
            btnExport.Visible = False
            btnSave.Visible = False
            btnStartStudy.Text = "Stop"
            btnStartStudy.BackColor = Color.LightPink
            btnPlayPause.Text = "PAUSE"
            gbStudyStarted = True
            ResumeVideo()
        Else
            ' Pauses only if playing, since togglePause would otherwise start a paused video; the
            ' study is then saved through SavePCTASStudy(True).
            If AxVLC.playlist.isPlaying Then TogglePauseVideo()
            btnExport.Visible = True
            btnSave.Visible = True
            btnStartStudy.Text = "Start"
            btnStartStudy.BackColor = Color.LightGreen
            btnPlayPause.Text = "PLAY"
            gbStudyStarted = False
            gbVideoIsPlaying = False
            SavePCTASStudy(True)
        End If
    End Sub

End Class
