Option Strict Off
Option Explicit On

Imports System.IO

'======================================================================================
' Start-up (new or continued study), video clock and video helpers of the 14-class turn
' count, written after the sibling forms (frmTurnDX1Template, frmVehCount1a, frmTurnCountPad2).
'======================================================================================
Partial Public Class frmTurnCountCPClassifier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sizes and lays out the controls, centres the form, marks demo mode and arms Timer1. Each
    ''' tick of Timer1 then performs one stage of the start-up.
    ''' </summary>
    Private Sub frmTurnCountCPClassifier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ScreenInfo As System.Windows.Forms.Screen
        Dim StartLeft As Integer
        Dim StartTop As Integer

        Call InitControls()

        ' Centres the form on the primary screen once InitControls has fixed its size.
        ScreenInfo = System.Windows.Forms.Screen.PrimaryScreen
        ' For example, a 1920 px screen with the 1880 px form that InitControls sets gives
        ' StartLeft = (1920 - 1880) / 2 = 20.
        StartLeft = CInt((ScreenInfo.Bounds.Width - Me.Width) / 2)
        StartTop = CInt((ScreenInfo.Bounds.Height - Me.Height) / 2)
        Me.Show()
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = ScreenInfo.Bounds.Location + New Point(StartLeft, StartTop)
        Me.Show()

        If gProgramRunMode = 1 Then
            Me.Text = Me.Text & "  [Demo Mode]"
        End If
        ' gLoopCounter counts the zero-length retries in Timer1_Tick. gbVideoIsPlaying False makes
        ' the first tick take the loading branch rather than the finishing one.
        gLoopCounter = 0
        gbVideoIsPlaying = False
        ' Timer1 drives a two-step start: one tick opens the video, the next finishes the setup.
        Timer1.Interval = 1500
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' On a tick where gbVideoIsPlaying is False, this loads the study or video, and StartVideo
    ''' sets the flag True. The next tick, 1.5 s later, finds the flag set, finishes the setup and
    ''' stops the timer. A saved study and a new video each follow this pattern.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If SP.PCTASStudySelected Then        '  Continuing a saved study
            If gbVideoIsPlaying Then
                Timer1.Enabled = False
                ' The end time is the start plus the video length, and gNumSecsInStudy is the gap
                ' between them. For example, a 07:00:00 start with a 5400 s video gives 08:30:00
                ' and 5400 s. Demo mode caps this at 1800, and UpdateVideoStats uses the figure to
                ' detect the end of the video.
                SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
                gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
                If gProgramRunMode = 1 And gNumSecsInStudy > 1800 Then gNumSecsInStudy = 1800 '  Demo Mode size = 30 mins
                ' The grid keeps the loaded counts (SP.PCTASStudySelected) and takes its start from
                ' SP.GridStartTime; SetCurPosition below needs that start to scroll the grid.
                InitTurnClassGrid()
                vaTurnClassData.Visible = True
                ' The saved video time, as HH:mm:ss text, positions the grid on the matching row.
                SetCurPosition(Format(SP.CurVideoTime, "HH:mm:ss"))
                lblVideoTime.Text = Format(SP.CurVideoTime, "HH:mm:ss")
                gbProcessEvents = True
                timUpdateVideo.Enabled = True      '  Enable the video clock
                ' gCurIntNum 0 makes CheckForNewInterval highlight the saved time's interval.
                gCurIntNum = 0
                CheckForNewInterval(SP.CurVideoTime)
                ' Counting goes on only after Start is clicked again.
                gbStudyStarted = False
                gLastIntNum = 1
                frTurnData.Visible = True
                btnStartStudy.Visible = True
                btnExport.Visible = True
                btnSave.Visible = True
                ' The reopened study is left paused at its restored position.
                Application.DoEvents()
                ' DoEvents gives the control a chance to report that it is playing before the
                ' pause toggle is tested.
                If AxVLC.playlist.isPlaying Then AxVLC.playlist.togglePause()
                gbVideoIsPlaying = False
            Else
                ' This fills PL and SP from the file first, because InitVideoParms builds the
                ' playlist from those values.
                LoadSelectedPCTASStudy()
                InitVideoParms()
            End If
        Else        ' A new video to count
            If gbVideoIsPlaying Then
                Timer1.Enabled = False
                ShowStatusMessage(2)
                ' The length is read only after the video has started, since the control needs the
                ' media open to report it. The value is in whole seconds.
                SP.VideoDuration = fnVideoLength()
                If SP.VideoDuration = 0 Then
                    ' A zero length is retried once more; the second time it falls back to 4 hours.
                    gLoopCounter = gLoopCounter + 1
                    If gLoopCounter = 2 Then
                        SP.VideoDuration = 4 * 3600
                        gLoopCounter = 0
                    Else
                        Timer1.Enabled = True
                        Exit Sub
                    End If
                End If
                SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
                gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
                If gProgramRunMode = 1 And gNumSecsInStudy > 1800 Then gNumSecsInStudy = 1800 '  Demo Mode size = 30 mins
                ' Pauses and rewinds the video so that counting is measured from second 0 against
                ' the entered start time.
                ResetVideo()
                lblDuration.Text = fnVidDurationTime(SP.VideoDuration)
                sldrVideo.Minimum = 0
                If SP.VideoDuration > 0 Then sldrVideo.Maximum = SP.VideoDuration
                frStartTime.Visible = True
                gbProcessEvents = True
                timUpdateVideo.Enabled = True      '  Enable the video clock
            Else
                ' The video is opened here and a status message is shown; the following tick
                ' finishes the setup.
                InitVideoParms()
                ShowStatusMessage(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enabled only after Timer1 has finished the setup, so the clock never runs against an
    ''' unloaded video.
    ''' </summary>
    Private Sub timUpdateVideo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timUpdateVideo.Tick
        UpdateVideoStats()
    End Sub

    ''' <summary>
    ''' Sets the form size and control layout from the screen resolution and clears the counting
    ''' state. gbProcessEvents stays False until Timer1_Tick or UpdateVideoStartTime sets it again.
    ''' </summary>
    Private Sub InitControls()
        gbProcessEvents = False

        ' Wide screens get a 20 px margin; anything 1800 px or narrower gets 6 px.
        If SYS.ScreenWidthResolution > 1800 Then
            ' Example: a 1920x1080 screen gives a 1880x1000 form placed at (20, 20).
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
        ' The start-time frame and the video controls sit 40 px above the bottom of the form.
        frStartTime.Top = Me.Height - (frStartTime.Height + 40)
        frVideoControls.Top = frStartTime.Top
        ' 245 px of height is kept for the rows outside the video panel, and the width follows
        ' from the aspect ratio. For example, a 1000 px form gives a 755 px panel, and a ratio of
        ' 1.5 would make it 1132 px wide.
        pnlVideo.Height = Me.Height - 230 - 15
        pnlVideo.Width = pnlVideo.Height * SYS.VideoAspectRatio
        ' The player sits 4 px smaller than its panel so that the panel's border stays visible.
        AxVLC.Width = pnlVideo.Width - 4
        AxVLC.Height = pnlVideo.Height - 4
        sldrVideo.Top = pnlVideo.Top + pnlVideo.Height + 2
        sldrVideo.Width = pnlVideo.Width
        frTurnData.Left = Me.Width - (frTurnData.Width + 20)
        ' The turn data frame spans the file name box, the video panel and the slider, so the
        ' bottom of the grid lines up with the slider.
        frTurnData.Height = txtFileName.Height + pnlVideo.Height + sldrVideo.Height + 6
        pnlButtons.Top = frTurnData.Height - (pnlButtons.Height + 8)
        vaTurnClassData.Height = frTurnData.Height - 270
        btnExit.Top = Me.Height - (btnExit.Height + 40)
        btnExit.Left = Me.Width - (btnExit.Width + 20)
        lblStatus.Top = btnExit.Top
        lblStatus.Left = frTurnData.Left
        ' On overlap the video narrows to end before the turn data frame and keeps its shape.
        If pnlVideo.Left + pnlVideo.Width > frTurnData.Left Then
            ' The new width works out to frTurnData.Left - 4; for example, a frame at 1200 gives a
            ' 1196 px panel. The height is then recomputed from the aspect ratio.
            pnlVideo.Width = pnlVideo.Width - (pnlVideo.Width - frTurnData.Left + 4)
            pnlVideo.Height = pnlVideo.Width / SYS.VideoAspectRatio
            AxVLC.Width = pnlVideo.Width - 4
            AxVLC.Height = pnlVideo.Height - 4
            sldrVideo.Width = pnlVideo.Width
        End If
        If frVideoControls.Left + frVideoControls.Width > lblStatus.Left Then
            lblStatus.Left = frVideoControls.Left + frVideoControls.Width + 4
        End If
        If lblStatus.Left + lblStatus.Width > btnExit.Left Then
            ' The label is trimmed so that its right edge stops 4 px before btnExit. For example,
            ' a label spanning 900 to 1500 with btnExit at 1400 shrinks to 496 px.
            lblStatus.Width = lblStatus.Width - (lblStatus.Left + lblStatus.Width - btnExit.Left + 4)
        End If

        txtStartHr.Text = ""
        txtStartMin.Text = ""
        txtStartSec.Text = ""
        lblVideoTime.Text = ""
        btnPlayPause.Text = "PLAY"
        frVideoControls.Visible = False
        frTurnData.Visible = False
        lblBankNum.Visible = False

        chkSB.Checked = False
        chkNB.Checked = False
        chkEB.Checked = False
        chkWB.Checked = False

        ' gCurIntNum 0 lets the first CheckForNewInterval call highlight the current interval.
        gCurIntNum = 0
        gLastKeyPressed = -1
        gLastBankKey = 0
        gBankKeyEnabled = 0

        vaTurnClassData.Visible = False
        cmbStudyInterval.Text = "15"
        DateTimePicker1.Value = Now
    End Sub

    ''' <summary>
    ''' Reads a study written by SavePCTASStudy (version 1.2 layout) back into SP, the playlist,
    ''' the form's boxes and the grid. The grid rows were saved from row 0, so they are read back
    ''' from row 0.
    ''' </summary>
    Private Sub LoadSelectedPCTASStudy()
        Dim SJ As Short
        Dim SK As Short
        Dim SL As Short
        Dim sDir As String
        Dim sZoom As String
        Dim sSplitData() As String
        Dim FS As FileStream
        Dim SR As StreamReader

        ' The folder and file name are joined directly, so SYS.PCTASFilePath must end with a
        ' separator. A missing file throws here, before the Try block.
        FS = New FileStream(SYS.PCTASFilePath & SP.PCTASFilename, FileMode.Open)
        SR = New StreamReader(FS)
        Try
        ' Each field is read in the exact order it was written. One missing or extra line shifts
        ' every later field, including the grid rows.
        SP.PCTVersion = SR.ReadLine
        sDir = SR.ReadLine
        ' Playlist: count, names, current index (a single file is count 1, its name, 1).
        PL.NumFilesInPlaylist = CInt(SR.ReadLine)
        ' The arrays hold one slot beyond the count, so the file names occupy 1 to
        ' NumFilesInPlaylist.
        ReDim PL.FileName(PL.NumFilesInPlaylist)
        ReDim PL.VideoID(PL.NumFilesInPlaylist)
        For SJ = 1 To PL.NumFilesInPlaylist
            PL.FileName(SJ) = SR.ReadLine
        Next
        PL.CurVideoNum = CShort(SR.ReadLine)
        ' An index past the end is pulled back; for example, a saved 5 with 3 files becomes 3.
        If PL.CurVideoNum > PL.NumFilesInPlaylist Then PL.CurVideoNum = PL.NumFilesInPlaylist
        SP.VideoFileFullPath = sDir & PL.FileName(PL.CurVideoNum)
        SYS.VideoFilePath = fnPathName(SP.VideoFileFullPath)
        SP.VideoFileName = PL.FileName(PL.CurVideoNum)

        SP.StartDate = SR.ReadLine
        SP.StartTime = SR.ReadLine
        SP.VideoDuration = Val(SR.ReadLine)     ' written blank when 0
        sZoom = SR.ReadLine
        ' A blank zoom line falls back to 10.
        If sZoom = "" Then SP.CurZoom = 10 Else SP.CurZoom = CSng(sZoom)
        SP.PlaybackSpeed = SR.ReadLine
        SP.CurVideoTime = SR.ReadLine
        SP.StudyType = SR.ReadLine
        SP.Interval = SR.ReadLine
        SP.NumIntervals = SR.ReadLine
        SP.OtherTitle = SR.ReadLine
        SP.NBSelected = SR.ReadLine
        SP.SBSelected = SR.ReadLine
        SP.EBSelected = SR.ReadLine
        SP.WBSelected = SR.ReadLine
        SP.NWBSelected = SR.ReadLine
        SP.SWBSelected = SR.ReadLine
        SP.NEBSelected = SR.ReadLine
        SP.SEBSelected = SR.ReadLine
        SP.Bank1Selected = SR.ReadLine
        SP.Bank2Selected = SR.ReadLine
        SP.Bank3Selected = SR.ReadLine
        SP.Bank4Selected = SR.ReadLine
        SP.ApprOpt1Selected = SR.ReadLine
        SP.ApprOpt2Selected = SR.ReadLine
        SP.ApprOpt3Selected = SR.ReadLine
        SP.ApprOpt4Selected = SR.ReadLine
        SP.CurrentTemplate = SR.ReadLine
        SP.UTurnSelected = SR.ReadLine
        SP.BikesSelected = SR.ReadLine
        SP.PedsSelected = SR.ReadLine
        SP.GridStartTime = SR.ReadLine
        SP.NumColsInGrid = SR.ReadLine
        SP.NumRowsInGrid = SR.ReadLine
        SP.NumBanks = SR.ReadLine

        With vaTurnClassData.ActiveSheet
            ' The row count comes from the file; the column count is left as the grid already has
            ' it.
            .RowCount = SP.NumRowsInGrid
            ' Each saved cell is followed by a comma; column 0 (labels) was not saved.
            For SK = 0 To .RowCount - 1
                ' Appending "" turns Nothing at the end of the file into an empty line. For
                ' example, "12,3," splits into "12", "3", "", so columns 1 and 2 get 12 and 3.
                ' Cells beyond the split data keep their old text.
                sSplitData = Split(SR.ReadLine & "", ",")
                For SL = 1 To .ColumnCount - 1
                    If SL - 1 <= UBound(sSplitData) Then .Cells(SK, SL).Text = sSplitData(SL - 1)
                Next
            Next
        End With
        Finally
        ' The reader and stream are closed even when a read or conversion fails, but the exception
        ' still propagates to the caller.
        SR.Close()
        FS.Close()
        SR.Dispose()
        FS.Dispose()
        End Try

        txtFileName.Text = SP.VideoFileFullPath
        DateTimePicker1.Value = SP.StartDate
        gdOrigStartTime = SP.StartTime
        txtStartHr.Text = fn2Places(CStr(DatePart(DateInterval.Hour, gdOrigStartTime)))
        txtStartMin.Text = fn2Places(CStr(DatePart(DateInterval.Minute, gdOrigStartTime)))
        txtStartSec.Text = fn2Places(CStr(DatePart(DateInterval.Second, gdOrigStartTime)))
        lblDuration.Text = fnVidDurationTime(SP.VideoDuration)

        ' A zoom outside the slider's range leaves the slider unchanged while SP.CurZoom keeps the
        ' saved value.
        If SP.CurZoom >= sldrZoom.Minimum And SP.CurZoom <= sldrZoom.Maximum Then sldrZoom.Value = SP.CurZoom
        sldrVideo.Minimum = 0
        If SP.VideoDuration > 0 Then sldrVideo.Maximum = SP.VideoDuration
        ' The file holds the rate; the slider holds twice the rate.
        If SP.PlaybackSpeed > 0 And SP.PlaybackSpeed * 2 <= sldrPlaybackSpeed.Maximum Then sldrPlaybackSpeed.Value = SP.PlaybackSpeed * 2
        txtPlaybackSpeed.Text = Trim(Str(sldrPlaybackSpeed.Value / 2)) & "x"
        lblVideoTime.Text = Format(SP.CurVideoTime, "HH:mm:ss")
        cmbStudyInterval.Text = SP.Interval
        gsOtherMovementTitle = SP.OtherTitle

        ' Only the four main approaches, pedestrians and U-turns have check boxes here; the other
        ' saved selections stay in SP.
        chkNB.Checked = SP.NBSelected
        chkSB.Checked = SP.SBSelected
        chkEB.Checked = SP.EBSelected
        chkWB.Checked = SP.WBSelected
        chkPeds.Checked = SP.PedsSelected
        chkUTurns.Checked = SP.UTurnSelected

        frStartTime.Visible = True
        frVideoControls.Visible = True
    End Sub

    ''' <summary>
    ''' Empties the player and adds either every playlist file or the single study file. The
    ''' resulting IDs go to PL.VideoID or SP.CurVideoID, and StartVideo plays from them. The current
    ''' video then starts muted.
    ''' </summary>
    Private Sub InitVideoParms()
        Dim i As Short
        Dim VideoURL As String

        EndVideo()     '   Remove existing videos from the list
        If PL.NumFilesInPlaylist > 1 Then
            For i = 1 To PL.NumFilesInPlaylist
                VideoURL = "file:///" & SYS.VideoFilePath & PL.FileName(i)
                PL.VideoID(i) = AxVLC.playlist.add(VideoURL)
            Next
            txtFileName.Text = PL.FileName(PL.CurVideoNum)
            StartVideo()
            MuteAudio()
            ' The "X of Y" label is shown only for a playlist.
            UpdateVideoXofY(PL.CurVideoNum, PL.NumFilesInPlaylist)
        Else
            txtFileName.Text = SP.VideoFileFullPath     '  No file:/// in name for version 1.xx
            If Mid(AxVLC.VersionInfo, 1, 1) <> "1" Then
                SP.CurVideoID = AxVLC.playlist.add("file:///" & txtFileName.Text)
            Else
                SP.CurVideoID = AxVLC.playlist.add(txtFileName.Text)
            End If
            StartVideo()
            MuteAudio()
        End If
    End Sub

    ''' <summary>
    ''' Example: 2 and 5 give "Video 2 of 5".
    ''' </summary>
    Private Sub UpdateVideoXofY(ByVal VideoNum As Short, ByVal NumVideos As Short)
        lblVideoXofY.Visible = True
        lblVideoXofY.Text = "Video " & Trim(Str(VideoNum)) & " of " & Trim(Str(NumVideos))
    End Sub

    ''' <summary>
    ''' Plays the stored ID of the current item. Setting gbVideoIsPlaying is what moves Timer1_Tick
    ''' to its second stage and lets UpdateVideoStats run.
    ''' </summary>
    Private Sub StartVideo()
        If PL.NumFilesInPlaylist > 1 Then
            AxVLC.playlist.playItem(CInt(PL.VideoID(PL.CurVideoNum)))
        Else
            AxVLC.playlist.playItem(CInt(SP.CurVideoID))
        End If
        gbVideoIsPlaying = True
    End Sub

    ''' <summary>
    ''' Continues the current item without selecting one by ID.
    ''' </summary>
    Private Sub ResumeVideo()
        AxVLC.playlist.play()
        gbVideoIsPlaying = True
    End Sub

    Private Sub EndVideo()
        Dim Cnt As Short

        ' Waits for an empty playlist so the IDs stored by InitVideoParms start afresh.
        AxVLC.playlist.items.clear()
        Do
            Cnt = AxVLC.playlist.items.count
        Loop Until Cnt = 0
    End Sub

    ''' <summary>
    ''' Pauses if playing, then returns the slider, clock label and player position to the start of
    ''' the video, with the buttons back in their stopped state.
    ''' </summary>
    Private Sub ResetVideo()
        If AxVLC.playlist.isPlaying Then
            AxVLC.playlist.togglePause()
            gbVideoIsPlaying = False
            btnPlayPause.Text = "PLAY"
            btnStartStudy.Text = "Start"
        End If
        sldrVideo.Value = 0
        lblVideoTime.Text = Format(gdOrigStartTime, "HH:mm:ss")
        AxVLC.input.position = 0
        ' The grid goes back to interval 1 only once a study has been started.
        If gbStudyStarted Then
            ' The first interval is highlighted before gCurIntNum is set to 1, so the grid marks
            ' row 1.
            HighlightSelectedRowAndMovement(1)
            gCurIntNum = 1
            gLastIntNum = 1
            vaTurnClassData.SetViewportTopRow(0, 0)
        End If
    End Sub

    Private Sub TogglePauseVideo()
        AxVLC.playlist.togglePause()
    End Sub

    Private Sub MuteAudio()
        AxVLC.audio.mute = True
    End Sub

    ''' <summary>
    ''' NumMS is in milliseconds, the unit the control's time uses.
    ''' </summary>
    Private Sub SetCurVideoPosition(ByVal NumMS As Long)
        AxVLC.input.time = NumMS
    End Sub

    Private Sub SetVideoWindowSize(ByVal VHeight As Short, ByVal VWidth As Short)
        AxVLC.Height = VHeight
        AxVLC.Width = VWidth
    End Sub

    Private Sub SetVideoPlaybackRate(ByVal dPR As Double)
        AxVLC.input.rate = dPR
    End Sub

    ''' <summary>
    ''' Milliseconds are converted to seconds with CInt, which rounds to even: 90500 ms gives 90 and
    ''' 91500 ms gives 92. Callers treat 0 as a length not yet known.
    ''' </summary>
    Private Function fnVideoLength() As Integer
        fnVideoLength = CInt(AxVLC.input.length / 1000)
    End Function

    ''' <summary>
    ''' Current position in seconds, with the same conversion as fnVideoLength.
    ''' </summary>
    Private Function fnVideoTime() As Integer
        fnVideoTime = CInt(AxVLC.input.time / 1000)
    End Function

    ''' <summary>
    ''' Applies the slider's rate to the player. ProcessEndOfVideoEvent calls this after switching
    ''' files, so the next file plays at the chosen rate.
    ''' </summary>
    Private Sub SetPlaybackSpeed()
        Dim sFrameRate As Double
        Dim dMultiplier As Double

        ' The slider holds twice the rate, so slider 3 plays at 1.5x.
        sFrameRate = sldrPlaybackSpeed.Value
        dMultiplier = sFrameRate / 2
        SetVideoPlaybackRate(dMultiplier)
        sldrPlaybackSpeed.Value = sFrameRate
        txtPlaybackSpeed.Text = Trim(Str(dMultiplier)) & "x"
    End Sub

    ''' <summary>
    ''' Advances a playlist to its next file, or stops at the end. Example: with 3 files, current 2
    ''' moves to 3. At 3, the index reaches 4, is put back to 3, and the video beeps and pauses.
    ''' </summary>
    Private Sub ProcessEndOfVideoEvent()
        If PL.NumFilesInPlaylist > 1 Then
            PL.CurVideoNum = PL.CurVideoNum + 1
            If PL.CurVideoNum <= PL.NumFilesInPlaylist Then
                DelayXSec(0.25)
                txtFileName.Text = PL.FileName(PL.CurVideoNum)
                AxVLC.playlist.playItem(CInt(PL.VideoID(PL.CurVideoNum)))
                MuteAudio()
                ' This reads lblVideoTime, so it must run while the label still shows the last
                ' time of the finished file.
                UpdateVideoStartTime()
                UpdateVideoXofY(PL.CurVideoNum, PL.NumFilesInPlaylist)
                SetPlaybackSpeed()
                Exit Sub
            End If
            ' Past the last file: stay on the last video.
            PL.CurVideoNum = PL.NumFilesInPlaylist
        End If
        Beep()
        Application.DoEvents()
        AxVLC.playlist.togglePause()
        gbVideoIsPlaying = False
        btnExport.Visible = True
        btnSave.Visible = True
        btnStartStudy.Text = "Start"
        btnPlayPause.Text = "PLAY"
    End Sub

    ''' <summary>
    ''' Carries the clock across files. For example, a last shown time of 08:14:59 makes the next
    ''' file start at 08:15:00. It then re-reads the duration, retrying every 0.25 s while the
    ''' player reports 0.
    ''' </summary>
    Private Sub UpdateVideoStartTime()
        Dim iTries As Short
        Dim lngLastVidDur As Integer

        ' The next video's clock continues one second after the last one stopped.
        gbProcessEvents = False
        ' Only the hour, minute and second of the parsed label are used.
        gdOrigStartTime = CDate(lblVideoTime.Text)
        gdOrigStartTime = DateAdd(DateInterval.Second, 1, gdOrigStartTime)
        txtStartHr.Text = fn2Places(CStr(DatePart(DateInterval.Hour, gdOrigStartTime)))
        txtStartMin.Text = fn2Places(CStr(DatePart(DateInterval.Minute, gdOrigStartTime)))
        txtStartSec.Text = fn2Places(CStr(DatePart(DateInterval.Second, gdOrigStartTime)))
        lngLastVidDur = SP.VideoDuration
        Do
            SP.VideoDuration = fnVideoLength()
            If SP.VideoDuration = 0 Then
                iTries += 1
                ' After 10 tries (about 2.5 s) the last good duration is kept.
                If iTries = 10 Then
                    SP.VideoDuration = lngLastVidDur
                    Exit Do
                End If
            Else
                Exit Do
            End If
            DelayXSec(0.25)
        Loop
        SP.StartTime = gdOrigStartTime
        SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
        gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
        lblDuration.Text = fnVidDurationTime(SP.VideoDuration)
        ' The slider range now matches the new file's length in seconds.
        sldrVideo.Maximum = gNumSecsInStudy
        gbProcessEvents = True
    End Sub

    ''' <summary>
    ''' Runs on each clock tick while playing. It reads the position, handles the end of the video,
    ''' and moves the slider and time label.
    ''' </summary>
    Private Sub UpdateVideoStats()
        Dim iSecsSinceStart As Integer
        Dim dTime As Date

        If gbVideoIsPlaying Then
            iSecsSinceStart = fnVideoTime()
            '   Check to see if the end of the video has been reached
            If gNumSecsInStudy - iSecsSinceStart < 2 Then
                ProcessEndOfVideoEvent()
            ElseIf iSecsSinceStart <= sldrVideo.Maximum And iSecsSinceStart >= sldrVideo.Minimum Then
                sldrVideo.Value = iSecsSinceStart
                ' The displayed time is the entered start time plus the seconds played.
                dTime = DateAdd(DateInterval.Second, iSecsSinceStart, gdOrigStartTime)
                lblVideoTime.Text = Format(dTime, "HH:mm:ss")
                ' Interval tracking runs only after Start has been clicked.
                If gbStudyStarted Then CheckForNewInterval(dTime)
            End If
        End If
    End Sub

End Class
'======================================================================================
