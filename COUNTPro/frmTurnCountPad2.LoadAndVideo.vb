' Sets up and drives the video side of a turn-count study window around an embedded VLC control.
' Load sizes and centres the form, then starts Timer1, whose ticks run a two-pass startup: the
' first tick loads the video (and, for a saved study, first reads the study file into the SP and
' PL globals and the grid), and a later tick, once StartVideo has set gbVideoIsPlaying, reads the
' video length, sets the study end time and enables the timUpdateVideo heartbeat. The remaining
' methods wrap the control's playlist and input for play, pause, seek and rate, and step through a
' multi-file playlist when one video ends. State passes between them through shared globals such
' as SP, PL, SYS, gbVideoIsPlaying and gbProcessEvents.
Partial Public Class frmTurnCountPad2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitControls runs first because it can change the form's Width and Height, and the centring
    ''' below depends on those final sizes.
    ''' </summary>
    Private Sub frmTurnCountPad2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitControls()
        Dim iScreenHeightRes As Integer
        Dim iScreenWidthRes As Integer
        ' ***** Determine monitor's res & multi-monitor info
        Dim ms As Screen = Screen.PrimaryScreen
        iScreenWidthRes = ms.Bounds.Width
        iScreenHeightRes = ms.Bounds.Height
        Dim TopPos As Integer
        Dim LeftPos As Integer
        ' TopPos holds the horizontal offset and LeftPos the vertical one, matching their use as X
        ' and Y in the Point below; for example a 1920-wide screen with a 1880-wide form gives an
        ' X offset of (1920 - 1880) / 2 = 20.
        TopPos = (iScreenWidthRes - Width) / 2
        LeftPos = (iScreenHeightRes - Height) / 2

        ' Manual start position is needed so the Location assigned next is kept rather than
        ' replaced by the designer's start position.
        Me.StartPosition = FormStartPosition.Manual
        Location = ms.Bounds.Location + New Point(TopPos, LeftPos)
        Me.Show()

        If gProgramRunMode = 1 Then Me.Text = Me.Text & "  [Demo Mode]"

        ' Clearing the retry counter and the playing flag makes Timer1's first tick take the
        ' video-loading branch; the 1.5-second interval gives the VLC control time to load between
        ' passes.
        gLoopCounter = 0
        gbVideoIsPlaying = False
        Timer1.Interval = 1500
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim bOk As Boolean
        ' ###########################################################
        ' If PCTASStudySelected, then load existing PCTAS study
        ' ###########################################################
        If SP.PCTASStudySelected Then
            If gbVideoIsPlaying = True Then
                ' Disabling the timer here makes this second-pass setup run only once for a loaded
                ' study.
                Timer1.Enabled = False
                SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
                ' The study length in seconds equals the video duration, e.g. a start of 08:00:00
                ' and a duration of 3600 give an end of 09:00:00 and 3600 seconds; demo mode caps
                ' this at 1800.
                gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
                If gProgramRunMode = 1 And gNumSecsInStudy > 1800 Then gNumSecsInStudy = 1800
                ' Seeks to the position saved in the study file, so the slider and time label
                ' below show where counting left off.
                SetCurPosition(Format(SP.CurVideoTime, "HH:mm:ss"))
                sldrVideo.Value = fnVideoTime()
                lblVideoTime.Text = Format(SP.CurVideoTime, "HH:mm:ss")
                gbProcessEvents = True
                timUpdateVideo.Enabled = True
                InitTurn2Grid()
                CheckForNewInterval(SP.CurVideoTime) ' Fill array & turn on 1st time
                frTurnData.Visible = True
                vaTurn2Data.Visible = True
                btnStartStudy.Visible = True
                btnExport.Visible = True
                btnSave.Visible = True
                If gbEnableReports Then
                    btnReport.Visible = True
                End If
                ' DoEvents lets the control and the newly shown grid repaint before the video is
                ' paused, so a reopened study waits paused at its saved position.
                Application.DoEvents()
                If AxVLC1.playlist.isPlaying = True Then
                    AxVLC1.playlist.togglePause()
                End If
            Else
                ' First pass for a saved study: the file must be read before InitVideoParms, which
                ' builds its paths from the PL and SP values it sets.
                LoadSelectedPCTASStudy()
                InitVideoParms(bOk)
                ' Closes the form when a video file is missing. bOk is False only on that path.
                If bOk = False Then Close()
            End If
            ' ###########################################################
            ' Else start new PCTAS study
            ' ###########################################################
        Else
            If gbVideoIsPlaying = True Then
                Timer1.Enabled = False        ' 1st time thru, let timer disable itself
                ShowStatusMessage(2)
                ' A length of 0 means the control has not yet reported a duration, so the tick
                ' retries. The first zero sets gLoopCounter to 1, re-enables the timer and exits.
                ' A second zero falls back to 14400 seconds (four hours).
                SP.VideoDuration = fnVideoLength()
                If SP.VideoDuration = 0 Then
                    ' Try again some more - vlc player object not done loading it seems
                    gLoopCounter = gLoopCounter + 1
                    If gLoopCounter = 2 Then
                        SP.VideoDuration = 14400  ' Workaround for a vlc control that doesn't find length properly for dvr file
                        gLoopCounter = 0
                    Else
                        Timer1.Enabled = True
                        Exit Sub
                    End If
                End If
                SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
                gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
                If gProgramRunMode = 1 And gNumSecsInStudy > 1800 Then gNumSecsInStudy = 1800
                ' Pauses and rewinds the video so a new study starts from the beginning rather
                ' than wherever it had played to.
                ResetVideo()
                lblDuration.Text = fnVidDurationTime(SP.VideoDuration)
                sldrVideo.Minimum = 0
                If SP.VideoDuration > 0 Then
                    sldrVideo.Maximum = SP.VideoDuration
                End If

                ' Fill start date/time boxes before init grid
                frStartTime.Visible = True
                ' From here on, the heartbeat timer and event handlers process events for the
                ' whole video.
                gbProcessEvents = True  ' set gbProcessEvents = true for rest of vid duration
                timUpdateVideo.Enabled = True
            Else
                ' First pass for a new study: SP.VideoFileFullPath is expected to be set before
                ' this form loads.
                InitVideoParms(bOk)
                If bOk = False Then Close()
                ShowStatusMessage(1)
            End If
        End If

    End Sub
    Private Sub InitControls()
        ' Event processing stays off until Timer1 has finished loading the video.
        gbProcessEvents = False

        ' ##################################################################
        '  Adjust controls size based on screen resolution
        ' ##################################################################
        If SYS.ScreenWidthResolution <> 1920 Then
            ' Wide screens get 20-pixel margins, others 6; e.g. 2560x1440 gives a 2520x1350 form.
            If SYS.ScreenWidthResolution > 1800 Then
                Me.Width = SYS.ScreenWidthResolution - 40
                Me.Height = SYS.ScreenHeightResolution - 90
                Me.Top = 20
                Me.Left = 20
            Else
                Me.Width = SYS.ScreenWidthResolution - 10
                Me.Height = SYS.ScreenHeightResolution - 80
                Me.Top = 6
                Me.Left = 6
            End If

            If SYS.ScreenWidthResolution = 1280 Then
                pnlVideo.Height = 484
                pnlVideo.Width = 644
            Else
                ' The video panel takes the form height less 280, and its width follows the aspect
                ' ratio; e.g. a 688-high form gives a 408-high panel, and a ratio of 1.333 makes
                ' it 544 wide.
                pnlVideo.Height = Me.Height - 280
                pnlVideo.Width = CInt(pnlVideo.Height * SYS.VideoAspectRatio)

            End If

            ' The 4-pixel inset keeps the player inside the panel's border.
            AxVLC1.Width = pnlVideo.Width - 4    ' Height is set by aspect ratio/monitors angle
            AxVLC1.Height = pnlVideo.Height - 4

            sldrVideo.Top = pnlVideo.Top + pnlVideo.Height + 2
            sldrVideo.Width = pnlVideo.Width

            ' Each control below is placed relative to the one laid out before it, so this order
            ' of assignments must be kept.
            vaTurn2Data.Top = sldrVideo.Top + sldrVideo.Height + 4

            txtFileName.Left = pnlVideo.Left + pnlVideo.Width + 4
            lblVideoXofY.Left = txtFileName.Left + txtFileName.Width + 10

            frStartTime.Left = txtFileName.Left
            lblCurVideoStats.Left = frStartTime.Left + frStartTime.Width + 20
            frVideoControls.Left = txtFileName.Left
            frTurnData.Left = txtFileName.Left
            lblStatus.Left = txtFileName.Left

            lblStatus.Top = frTurnData.Top + frTurnData.Height + 20

            btnExit.Top = lblStatus.Top + lblStatus.Height + 20
            btnExit.Left = lblStatus.Left + lblStatus.Width - btnExit.Width
            ' Narrows the grid so its right edge stops 10 pixels short of the Exit button.
            If vaTurn2Data.Left + vaTurn2Data.Width > btnExit.Left Then
                vaTurn2Data.Width = btnExit.Left - vaTurn2Data.Left - 10
            End If

            ' Add any extra space into height of grid
            vaTurn2Data.Height = Me.Height - (pnlVideo.Height + sldrVideo.Height + 50)

        Else
            Me.Height = SYS.ScreenHeightResolution - 90
            vaTurn2Data.Height = Me.Height - (pnlVideo.Height + sldrVideo.Height + 50)
        End If

        txtStartHr.Text = ""
        txtStartMin.Text = ""
        txtStartSec.Text = ""

        lblVideoTime.Text = ""

        btnPlayPause.Text = "PLAY"
        frVideoControls.Visible = False
        frTurnData.Visible = False

        chkSB.Checked = False
        chkNB.Checked = False
        chkEB.Checked = False
        chkWB.Checked = False

        vaTurn2Data.Visible = False

        cmbStudyInterval.Text = "15"
        DateTimePicker1.Value = Now()

    End Sub

    ''' <summary>
    ''' Reads a saved study file whose layout is chosen by its first line: "1.0", "1.2", or anything
    ''' else, which is taken as the video path of a pre-release file. After the version-specific
    ''' header, all versions share a fixed sequence of one value per line, followed by one
    ''' comma-separated line per data row of the grid.
    ''' </summary>
    Private Sub LoadSelectedPCTASStudy()
        Dim SJ As Short
        Dim SK As Short
        Dim SL As Short
        Dim sLine As String
        Dim sSplitData() As String
        Dim sZoom As String
        Dim FS As System.IO.FileStream
        Dim SR As System.IO.StreamReader

        Dim sTempDir As String
        Dim sTempFile As String
        Dim Cell As FarPoint.Win.Spread.Cell
        Dim SheetView As FarPoint.Win.Spread.SheetView
        Dim iVersionCheck As String
        Dim bOrigVersionFile As Boolean
        Dim bVideoFromPlaylistFile As Boolean

        sTempDir = SYS.PCTASFilePath
        sTempFile = sTempDir & SP.PCTASFilename
        ' The file is opened before the Try, so a missing or locked file raises here and nothing
        ' is closed.
        FS = New System.IO.FileStream(sTempFile, IO.FileMode.Open)
        SR = New System.IO.StreamReader(FS)
        Try
        iVersionCheck = SR.ReadLine
        If iVersionCheck = "1.0" Then                  ' Original version
            SP.PCTVersion = iVersionCheck
            SP.VideoFileFullPath = SR.ReadLine
            SP.VideoFileName = SR.ReadLine
            PL.NumFilesInPlaylist = 1
            bOrigVersionFile = True
            bVideoFromPlaylistFile = False
        ElseIf iVersionCheck = "1.2" Then              ' Initial version w/auto path re-mapping
            SP.PCTVersion = iVersionCheck
            sTempDir = SR.ReadLine
            PL.NumFilesInPlaylist = SR.ReadLine
            ReDim PL.FileName(PL.NumFilesInPlaylist)
            ReDim PL.VideoID(PL.NumFilesInPlaylist)
            For SJ = 1 To PL.NumFilesInPlaylist
                PL.FileName(SJ) = SR.ReadLine
            Next
            PL.CurVideoNum = SR.ReadLine
            If PL.CurVideoNum > PL.NumFilesInPlaylist Then PL.CurVideoNum = PL.NumFilesInPlaylist
            ' SYS.VideoFilePath is taken from this path so that InitVideoParms can rebuild every
            ' playlist entry from the same folder.
            SP.VideoFileFullPath = sTempDir & PL.FileName(PL.CurVideoNum)
            SYS.VideoFilePath = fnPathName(SP.VideoFileFullPath)
            SP.VideoFileName = PL.FileName(1)
            ' Grid dimensions start from the current sheet here but are overwritten below, because
            ' 1.2 files also store them.
            SP.NumColsInGrid = vaTurn2Data.ActiveSheet.ColumnCount
            SP.NumRowsInGrid = vaTurn2Data.ActiveSheet.RowCount
            bOrigVersionFile = False
            bVideoFromPlaylistFile = True
        Else                                  ' Pre-release version
            SP.VideoFileFullPath = iVersionCheck
            PL.NumFilesInPlaylist = 1
            SP.VideoFileName = SR.ReadLine
            bOrigVersionFile = False
            bVideoFromPlaylistFile = False
        End If
        ' Each ReadLine is converted implicitly to the field's type, so a malformed or missing
        ' line raises an exception; the Finally block still closes the file.
        SP.StartDate = SR.ReadLine
        SP.StartTime = SR.ReadLine
        SP.VideoDuration = SR.ReadLine
        sZoom = SR.ReadLine
        ' A blank zoom line defaults to 10.
        If sZoom = "" Then
            SP.CurZoom = 10
        Else
            SP.CurZoom = CShort(sZoom)
        End If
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
        ' Version 1.0 and 1.2 files carry the extended direction, bank, approach and template
        ' fields; pre-release files have only the three flags in the Else branch.
        If bOrigVersionFile Or bVideoFromPlaylistFile Then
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
            ' Only 1.2 files store a grid start time; the others use the video's start time.
            If bVideoFromPlaylistFile = True Then
                SP.GridStartTime = SR.ReadLine
            Else
                SP.GridStartTime = SP.StartTime         ' Default to start time of video file
            End If
            SP.NumColsInGrid = SR.ReadLine
            SP.NumRowsInGrid = SR.ReadLine
            SP.NumBanks = SR.ReadLine
        Else
            SP.UTurnSelected = SR.ReadLine
            SP.BikesSelected = SR.ReadLine
            SP.PedsSelected = SR.ReadLine
            SP.NumBanks = 2                       ' Default to North/South bank
            SP.GridStartTime = SP.StartTime         ' Default to start time of video file
        End If

        ' Init necessary ops and calc values normally assigned in the study start up form
        ' ********************************************************************************
        SheetView = vaTurn2Data.ActiveSheet
        ' Rows are intervals times banks plus one header row per bank; e.g. 8 intervals and 2
        ' banks give 18 rows, with rows 0-1 left as headers and rows 2-17 read from the file.
        SheetView.RowCount = SP.NumIntervals * SP.NumBanks + SP.NumBanks
        ' The split array is sized to ColumnCount, so it has indices 1 to ColumnCount - 1 for the
        ' data columns; index 0 and column 0 are not filled.
        ReDim sSplitData(SheetView.ColumnCount)
        For SK = SP.NumBanks To SheetView.RowCount - 1
            sLine = SR.ReadLine
            GridRowData(sLine, sSplitData)          ' Split data on commas for current row
            For SL = 1 To SheetView.ColumnCount - 1
                Cell = SheetView.Cells(SK, SL)      ' Put current item in next col
                Cell.Text = sSplitData(SL)
            Next
        Next
        SheetView = Nothing
        Finally
        ' Runs whether or not reading fails, releasing the reader and the stream.
        SR.Close()
        FS.Close()

        SR.Dispose()
        FS.Dispose()
        End Try

        txtFileName.Text = SP.VideoFileFullPath
        DateTimePicker1.Value = SP.StartDate     ' Fill in Study Start Date
        gdOrigStartTime = SP.StartTime     ' Save original start time
        txtStartHr.Text = DatePart("h", gdOrigStartTime)         ' Time val for the Hours textbox
        txtStartMin.Text = DatePart("n", gdOrigStartTime)   ' Time val for the Minutes textbox
        txtStartSec.Text = fn2Places(DatePart("s", gdOrigStartTime))   ' Time val for the Seconds textbox

        lblDuration.Text = fnVidDurationTime(SP.VideoDuration)

        ' A zoom of 0 is not used as a slider value; the slider's minimum is used instead.
        If SP.CurZoom = 0 Then
            sldrZoom.Value = sldrZoom.Minimum
        Else
            sldrZoom.Value = SP.CurZoom
        End If
        sldrVideo.Minimum = 1                ' To avoid error you can't set 0
        sldrVideo.Maximum = SP.VideoDuration

        ' The speed slider stores twice the playback speed, e.g. a speed of 2.5 sets position 5.
        sldrPlaybackSpeed.Value = SP.PlaybackSpeed * 2 ' Pos 2.5 to pos 5
        txtPlaybackSpeed.Text = SP.PlaybackSpeed              ' make sure nothing wrong w/txt from .ini file
        lblVideoTime.Text = Format(SP.CurVideoTime, "HH:mm:ss")
        SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
        cmbStudyInterval.Text = SP.Interval
        gsOtherMovementTitle = SP.OtherTitle

        chkNB.Checked = SP.NBSelected
        chkSB.Checked = SP.SBSelected
        chkEB.Checked = SP.EBSelected
        chkWB.Checked = SP.WBSelected
        chkBikes.Checked = SP.BikesSelected
        chkPeds.Checked = SP.PedsSelected
        chkUTurns.Checked = SP.UTurnSelected
        chkBank34.Checked = SP.Bank1Selected

        frStartTime.Visible = True
        frVideoControls.Visible = True
    End Sub

    ''' <summary>
    ''' Splits a line on commas into sRowDta starting at index 1, with no handling of quotes. A
    ''' field is stored only when a comma follows it, so "a,b,c," fills indices 1-3 while "a,b,c"
    ''' fills only 1-2. The array must have more slots than the line has commas.
    ''' </summary>
    Private Sub GridRowData(ByVal sLine As String, ByRef sRowDta() As String)

        Dim iLenCurLine As Short
        Dim TestPos As Short
        Dim CurColNum As Short
        Dim sPrevChar As String
        Dim sCurLetter As String

        sPrevChar = ""
        sCurLetter = ""

        iLenCurLine = Len(sLine)
        TestPos = 1
        CurColNum = 1
        Do

            sCurLetter = Mid(sLine, TestPos, 1)
            If sCurLetter = "," Then
                sRowDta(CurColNum) = sPrevChar
                CurColNum = CurColNum + 1
                sPrevChar = ""
            Else
                sPrevChar = sPrevChar & sCurLetter
            End If

            TestPos = TestPos + 1
        Loop Until TestPos > iLenCurLine
    End Sub

    Private Sub timUpdateVideo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timUpdateVideo.Tick
        ' #######################################################
        ' A heartbeat timer to check data & events
        ' - Update current video stat label
        ' #######################################################
        UpdateVideoStats()

    End Sub

    ''' <summary>
    ''' EndVideo empties the playlist first so items from an earlier load do not build up. A missing
    ''' file sets bOk False, stops Timer1 and shows a message; on success StartVideo sets
    ''' gbVideoIsPlaying, which sends Timer1's next tick into its second pass.
    ''' </summary>
    Private Sub InitVideoParms(ByRef bOk As Boolean)
        EndVideo()
        Dim i As Short
        Dim sVideoFilePath As String
        Dim VersionCheck As String
        If PL.NumFilesInPlaylist > 1 Then
            For i = 1 To PL.NumFilesInPlaylist
                sVideoFilePath = SYS.VideoFilePath & PL.FileName(i)
                If System.IO.File.Exists(sVideoFilePath) Then
                    ' Each returned item ID is stored by playlist position so StartVideo and
                    ' ProcessEndOfVideoEvent can play a given file by index.
                    PL.VideoID(i) = AxVLC1.playlist.add("file:///" & sVideoFilePath)
                    bOk = True
                Else
                    gbVideoIsPlaying = False
                    Timer1.Enabled = False
                    MsgBox("Cannot find video file. Please check Videos folder.")
                    bOk = False
                    Exit Sub
                End If
            Next
            txtFileName.Text = PL.FileName(PL.CurVideoNum)
            StartVideo()
            MuteAudio()
            UpdateVideoXofY(PL.CurVideoNum, PL.NumFilesInPlaylist)
        Else
            If System.IO.File.Exists(SP.VideoFileFullPath) Then
                txtFileName.Text = fnFileName(SP.VideoFileFullPath)
                SP.VideoFileName = txtFileName.Text
                VersionCheck = AxVLC1.VersionInfo
                If Not Mid(VersionCheck, 1, 1) = "1" Then
                    sVideoFilePath = "file:///" & SP.VideoFileFullPath
                    SP.CurVideoID = AxVLC1.playlist.add(sVideoFilePath)
                Else
                    SP.CurVideoID = AxVLC1.playlist.add(SP.VideoFileFullPath)
                End If
                StartVideo()
                MuteAudio()
                bOk = True   ' All is well
            Else
                gbVideoIsPlaying = False
                Timer1.Enabled = False
                MsgBox("Cannot find video file. Please check Videos folder.")
                bOk = False
            End If
        End If

    End Sub
    Private Sub UpdateVideoXofY(ByVal VideoNum As Short, ByVal NumVideos As Short)

        Dim sVidNumInfo As String
        Dim sVidInPlaylist As String
        Dim sVidNum As String
        ' Str puts a leading space before a positive number, which Trim removes; e.g. 2 and 5 give
        ' "Video 2 of 5".
        sVidNum = Trim(Str(VideoNum))
        sVidInPlaylist = Trim(Str(NumVideos))

        sVidNumInfo = "Video " & sVidNum & " of " & sVidInPlaylist
        lblVideoXofY.Visible = True
        lblVideoXofY.Text = sVidNumInfo

    End Sub

    ''' <summary>
    ''' Plays the item whose ID InitVideoParms recorded, using PL's current index for a playlist and
    ''' SP.CurVideoID for a single file.
    ''' </summary>
    Private Sub StartVideo()

        If PL.NumFilesInPlaylist > 1 Then
            AxVLC1.playlist.playItem(PL.VideoID(PL.CurVideoNum))
        Else
            AxVLC1.playlist.playItem(SP.CurVideoID)
        End If
        gbVideoIsPlaying = True
    End Sub
    Private Sub ResumeVideo()

        AxVLC1.playlist.play()
        gbVideoIsPlaying = True
        ' Turns the heartbeat back on in case it had been switched off, so the stats keep updating
        ' after a resume.
        If timUpdateVideo.Enabled = False Then
            timUpdateVideo.Enabled = True
        End If
    End Sub

    Private Sub StopVideo()

        AxVLC1.playlist.stop()
        gbVideoIsPlaying = False
    End Sub
    ''' <summary>
    ''' Blocks until the control reports an empty playlist, so items added afterwards never mix with
    ''' the cleared ones.
    ''' </summary>
    Private Sub EndVideo()
        AxVLC1.playlist.items.clear()
        Dim Ctr As Short
        Do
            Ctr = AxVLC1.playlist.items.count
        Loop Until Ctr = 0
    End Sub
    Private Sub ResetVideo()
        ' togglePause is called only while playing, because calling it on a paused video would
        ' start playback instead.
        If AxVLC1.playlist.isPlaying = True Then   ' It can be playing before pause click
            AxVLC1.playlist.togglePause()
            DelayXSec(0.5)
            gbVideoIsPlaying = False
            btnPlayPause.Text = "PLAY"
            btnStartStudy.Text = "Start"
        End If
        sldrVideo.Value = 0
        lblVideoTime.Text = Format(gdOrigStartTime, "HH:mm:ss")
        ' input.position is a fraction of the length, so 0 rewinds to the start.
        AxVLC1.input.position = 0
        ' A rewind after counting has begun also returns the grid highlight and viewport to the
        ' first interval.
        If gbStudyStarted = True Then
            HighlightSelectedRowAndMovement(1)
            gbStudyStarted = False
            gLastIntNum = 1
            vaTurn2Data.SetViewportTopRow(0, 0)
        End If

    End Sub
    Private Sub TogglePauseVideo()
        AxVLC1.playlist.togglePause()
    End Sub
    Private Sub MuteAudio()
    End Sub


    ''' <summary>
    ''' The control's input time is in milliseconds, so callers pass milliseconds rather than
    ''' seconds.
    ''' </summary>
    Private Sub SetCurVideoPosition(ByVal NumMS As Long)
        AxVLC1.input.time = NumMS
    End Sub
    Private Sub SetVideoWindowSize(ByVal VHeight As Short, ByVal VWidth As Short)
        AxVLC1.Height = VHeight
        AxVLC1.Width = VWidth
    End Sub
    Private Sub SetVideoPlaybackRate(ByVal dPR As Double)
        ' Sets the rate as a multiplier of normal speed, e.g. 2.0 plays twice as fast.
        AxVLC1.input.rate = dPR
    End Sub

    Private Function fnVideoLength() As Integer
        ' The control reports milliseconds; dividing by 1000 gives seconds, and 0 means no length
        ' is known yet, which Timer1 checks for.
        fnVideoLength = AxVLC1.input.length / 1000

    End Function

    Private Function fnVideoTime() As Integer

        ' Converts milliseconds to whole seconds for the slider, e.g. 125400 becomes 125.
        fnVideoTime = CInt(AxVLC1.input.time / 1000)
    End Function


    ''' <summary>
    ''' Moves to the next playlist file, resetting its start time, file label and speed to 1. After
    ''' the last file, or for a single video, it beeps, pauses and shows the export, save and report
    ''' buttons so the study can be saved.
    ''' </summary>
    Private Sub ProcessEndOfVideoEvent()

        If PL.NumFilesInPlaylist > 1 Then
            PL.CurVideoNum = PL.CurVideoNum + 1
            If PL.CurVideoNum <= PL.NumFilesInPlaylist Then
                ' A quarter-second pause comes before switching items, because playback between
                ' playlist files is not always seamless.
                DelayXSec(0.25)    ' Unknown why I need this, but playlist vid not always seamless
                txtFileName.Text = PL.FileName(PL.CurVideoNum)
                AxVLC1.playlist.playItem(PL.VideoID(PL.CurVideoNum))
                MuteAudio()
                UpdateVideoStartTime()
                UpdateVideoXofY(PL.CurVideoNum, PL.NumFilesInPlaylist)
                SP.PlaybackSpeed = 1
                SetPlaybackSpeed()
            Else

                ' Keeps the index at the last file so later code still has a valid entry to look
                ' up.
                PL.CurVideoNum = PL.NumFilesInPlaylist  ' keep it at last video in playlist
                Beep()
                Application.DoEvents()
                AxVLC1.playlist.togglePause()
                gbVideoIsPlaying = False
                btnExport.Visible = True
                If gbEnableReports Then
                    btnReport.Visible = True
                End If
                btnSave.Visible = True
                btnStartStudy.Text = "Start"
                btnPlayPause.Text = "PLAY"
            End If
        Else
            Beep()
            Application.DoEvents()
            AxVLC1.playlist.togglePause()
            gbVideoIsPlaying = False
            btnExport.Visible = True
            If gbEnableReports Then
                btnReport.Visible = True
            End If
            btnSave.Visible = True
            btnStartStudy.Text = "Start"
            btnPlayPause.Text = "PLAY"
        End If

    End Sub

End Class
