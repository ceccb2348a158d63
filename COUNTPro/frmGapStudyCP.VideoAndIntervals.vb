' Runs an embedded VLC player for a gap study and keeps a grid of intervals in step with the video
' clock. InitVideoParms loads either a multi-file playlist (PL) or a single file (SP) into the
' player and starts it. UpdateVideoStats, called while playing, reads the current second, moves
' the slider and time label, and passes the clock time to CheckForNewInterval, which highlights
' and scrolls grid rows. Near the end of a file, ProcessEndOfVideoEvent either moves to the next
' playlist file, re-basing the start time through UpdateVideoStartTime, or pauses and shows the
' save and export buttons. The grid keeps four header rows (NB, EB, SB, WB) and then four rows per
' interval, so interval k begins at row k * NumBanks; HighlightSelectedRow, ShowSelectedApproach
' and ProcessOopsKey all rely on that layout, with shared state held in globals such as
' gdOrigStartTime, gdIntStartTime, gCurIntNum and gbVideoIsPlaying.
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.TipAppearance
Imports COUNTPro.modMain
Imports System.Data.OleDb

Partial Public Class frmGapStudyCP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' bOk tells the caller whether a video was loaded and started. Each failure path also disables
    ''' Timer1 and shows a message. EndVideo runs first so the player list is empty before new items
    ''' are added.
    ''' </summary>
    Private Sub InitVideoParms(ByRef bOk As Boolean)

        'Init video, reset status indicators, etc

        EndVideo()

        Dim vidPath As String, vidFullPath As String

        Dim vidVerFromSystem As String = AxVLC1.VersionInfo
        Me.lblVLCVersion.Text = vidVerFromSystem

        ' A version string beginning with "1" is refused before anything is added to the player.
        If Mid(vidVerFromSystem, 1, 1) = "1" Then
            Timer1.Enabled = False
            MsgBox("You appear to be running the incorrect version of VLC. Please contact Tallyline Support for more details")
            bOk = False
            Exit Sub
        End If

        ' Playlist mode: every file must exist under SYS.VideoFilePath. One missing file stops the
        ' whole load, and files already added stay in the player list.
        If PL.NumFilesInPlaylist > 1 Then

            Dim k As Int16 = 1
            Do While k <= PL.NumFilesInPlaylist
                vidPath = SYS.VideoFilePath & PL.FileName(k)
                If File.Exists(vidPath) Then
                    ' The player ID is stored per playlist index so StartVideo and
                    ' ProcessEndOfVideoEvent can play a file by its number.
                    PL.VideoID(k) = AxVLC1.playlist.add("file:///" & vidPath)
                Else
                    gbVideoIsPlaying = False
                    Timer1.Enabled = False
                    MsgBox("Cannot find video file. Please check Videos folder.")
                    bOk = False
                    Exit Sub
                End If
                k += 1
            Loop

            ' The name shown is file 1, but StartVideo plays whichever index PL.CurVideoNum holds.
            Me.txtFileName.Text = PL.FileName(1)
            SP.VideoFileName = PL.FileName(1)
            StartVideo()
            MuteAudio()
            UpdateVideoXofY(PL.CurVideoNum, PL.NumFilesInPlaylist)
            bOk = True
            Exit Sub
        End If

        ' Single-file mode takes the full path from SP and keeps the player ID in SP.CurVideoID.
        If File.Exists(SP.VideoFileFullPath) Then
            'PCTAS study
            Me.txtFileName.Text = SP.VideoFileFullPath
            SP.VideoFileName = fnFileName(Me.txtFileName.Text)
            If Not (Mid(vidVerFromSystem, 1, 1) = "1") Then
                vidFullPath = "file:///" & Me.txtFileName.Text
                SP.CurVideoID = AxVLC1.playlist.add(vidFullPath)
            Else
                SP.CurVideoID = AxVLC1.playlist.add(Me.txtFileName.Text)
            End If
            StartVideo()
            MuteAudio()
            bOk = True
            Exit Sub
        End If

        gbVideoIsPlaying = False
        Timer1.Enabled = False
        MsgBox("Cannot find video file. Please check Videos folder.")
        bOk = False
        Exit Sub

    End Sub

    ''' <summary>
    ''' Str puts a leading space before positive numbers, which Trim removes, e.g. 2 and 5 give
    ''' "Video 2 of 5".
    ''' </summary>
    Private Sub UpdateVideoXofY(ByVal VideoNum As Int16, ByVal NumVideos As Int16)

        Dim strNumDisplay As String, strNumVideos As String
        strNumDisplay = Trim(Str(VideoNum))
        strNumVideos = Trim(Str(NumVideos))
        Me.lblVideoXofY.Visible = True
        Me.lblVideoXofY.Text = "Video " & strNumDisplay & " of " & strNumVideos

    End Sub

    ''' <summary>
    ''' The item ID comes from PL in playlist mode and from SP otherwise. gbVideoIsPlaying is set
    ''' whether or not playback actually begins.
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

    End Sub

    Private Sub StopVideo()

        AxVLC1.playlist.stop()
        gbVideoIsPlaying = False

    End Sub

    ''' <summary>
    ''' Clears the player list and then polls the item count until it reads zero, so later adds
    ''' start from an empty list.
    ''' </summary>
    Private Sub EndVideo()

        Dim i As Int16
        AxVLC1.playlist.items.clear()

        Do
            i = AxVLC1.playlist.items.count
        Loop Until i = 0

    End Sub

    ''' <summary>
    ''' Pauses only if the player is playing, then rewinds to position 0 and restores the slider and
    ''' clock label. If a study had started, it returns the grid highlight and scroll to interval 1.
    ''' </summary>
    Private Sub ResetVideo()

        If AxVLC1.playlist.isPlaying Then
            AxVLC1.playlist.togglePause()
            DelayXSec(0.5)
            gbVideoIsPlaying = False
            Me.btnPlayPause.Text = "PLAY"
            Me.btnStartStudy.Text = "Start"
        End If

        Me.sldrVideo.Value = 0
        Me.lblVideoTime.Text = Format(gdOrigStartTime, "HH:mm:ss")

        AxVLC1.input.position = 0

        If gbStudyStarted Then
            HighlightSelectedRow(1)
            gbStudyStarted = False
            gLastIntNum = 1
            Me.vaGapData.SetViewportTopRow(0, 0)
        End If

    End Sub

    Private Sub TogglePauseVideo()

        AxVLC1.playlist.togglePause()

    End Sub

    Private Sub MuteAudio()


    End Sub

    ''' <summary>
    ''' NumMS is the target time in milliseconds.
    ''' </summary>
    Private Sub SetCurVideoPosition(ByVal NumMS As Int64)

        AxVLC1.input.time = NumMS

    End Sub

    Private Sub SetVideoWindowSize(ByVal VHeight As Int16, ByVal VWidth As Int16)

        Me.AxVLC1.Height = VHeight
        Me.AxVLC1.Width = VWidth

    End Sub

    ''' <summary>
    ''' dPR is a rate multiplier, where 1 is normal speed.
    ''' </summary>
    Private Sub SetVideoPlaybackRate(ByVal dPR As Double)

        AxVLC1.input.rate = dPR

    End Sub

    ''' <summary>
    ''' The player reports milliseconds. Assigning the quotient to Int32 rounds it, e.g. 90600 ms
    ''' gives 91. A length that is not yet known comes back as 0, which the duration loops below
    ''' retry on.
    ''' </summary>
    Private Function fnVideoLength() As Int32

        Return (AxVLC1.input.length / 1000)

    End Function

    Private Function fnVideoTime() As Int32

        Return (AxVLC1.input.time / 1000)

    End Function

    ''' <summary>
    ''' Called when UpdateVideoStats finds fewer than 3 seconds left in the current file.
    ''' </summary>
    Private Sub ProcessEndOfVideoEvent()
        '
        'End of video event occurred
        '
        '   1. Called when video is on last second (ticks down 1 sec at a time)
        '   2. Could also be called if tracking time and 1 sec before VideoLength

        If PL.NumFilesInPlaylist > 1 Then
            ' Moves to the next file. Going past the last file clamps the index back to it and
            ' falls through to the end-of-study steps.
            PL.CurVideoNum += 1
            If PL.CurVideoNum <= PL.NumFilesInPlaylist Then
                DelayXSec(0.25)
                Me.txtFileName.Text = PL.FileName(PL.CurVideoNum)
                AxVLC1.playlist.playItem(PL.VideoID(PL.CurVideoNum))
                ' UpdateVideoStartTime reads lblVideoTime, which still shows the last second of
                ' the file that just ended, so it must run before the label is refreshed.
                UpdateVideoStartTime()
                UpdateVideoXofY(PL.CurVideoNum, PL.NumFilesInPlaylist)
                ' Speed is reset to 1 so a fast-forward rate does not carry over into the new
                ' file.
                SP.PlaybackSpeed = 1
                SetPlaybackSpeed()
                MuteAudio()
                Exit Sub
            Else
                PL.CurVideoNum = PL.NumFilesInPlaylist
            End If
        End If

        ' DoEvents lets pending UI work run before the pause is toggled and the finish buttons
        ' appear.
        Beep()
        Application.DoEvents()
        AxVLC1.playlist.togglePause()


        gbVideoIsPlaying = False
        btnExport.Visible = True
        If gbEnableReports Then btnReport.Visible = True
        btnSave.Visible = True
        btnStartStudy.Text = "Start"
        btnPlayPause.Text = "PLAY"

    End Sub

    ''' <summary>
    ''' The next file starts one second after the last time shown, e.g. a label of "08:14:59" gives
    ''' 08:15:00 and start boxes "08", "15", "00". gbProcessEvents is False for the whole update and
    ''' restored to True at the end.
    ''' </summary>
    Private Sub UpdateVideoStartTime()

        'Start the video time from the start of the next video in the playlist
        gbProcessEvents = False


        gdOrigStartTime = Me.lblVideoTime.Text
        gdOrigStartTime = DateAdd(DateInterval.Second, 1, gdOrigStartTime)
        txtStartHr.Text = fn2Places(DatePart(DateInterval.Hour, gdOrigStartTime))
        txtStartMin.Text = fn2Places(DatePart(DateInterval.Minute, gdOrigStartTime))
        txtStartSec.Text = fn2Places(DatePart(DateInterval.Second, gdOrigStartTime))

        Dim cErr As Int16
        ' The previous duration is kept as a fallback in case the new file's length never becomes
        ' known.
        Dim lvDur As Int64 = SP.VideoDuration
        Do
            SP.VideoDuration = fnVideoLength()
            If SP.VideoDuration = 0 Then
                cErr = cErr + 1
                ' Up to 10 reads spaced 0.25 s apart, about 2.5 s, before falling back to the old
                ' duration.
                If cErr = 10 Then '2.5 sec before video sets to new start were stopping the reports function
                    SP.VideoDuration = lvDur
                    Exit Do
                End If
            Else
                Exit Do
            End If
            DelayXSec(0.25)
        Loop

        SP.StartTime = gdOrigStartTime
        ' EndTime is StartTime plus this file's duration. gNumSecsInStudy is therefore per file,
        ' and it is what UpdateVideoStats counts down against.
        SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
        gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
        Me.lblDuration.Text = fnVidDurationTime(SP.VideoDuration)
        Me.sldrVideo.Maximum = gNumSecsInStudy

        gbProcessEvents = True

    End Sub

    ''' <summary>
    ''' Reads the length up to four times with three 0.25 s waits between reads. bOk is False only
    ''' if every read returned 0.
    ''' </summary>
    Private Sub FindVideoDuration(ByRef bOk As Boolean)

        'Find video duration (need to loop if start time is < 0 - can be caused
        'if another video under different player has just been played)
        Dim cErr As Int16

        Do
            SP.VideoDuration = fnVideoLength()
            If SP.VideoDuration = 0 Then
                cErr = cErr + 1
                If cErr = 4 Then
                    bOk = False
                    Exit Do
                End If
            Else
                bOk = True
                Exit Do
            End If
            DelayXSec(0.25)
        Loop

    End Sub

    Private Sub UpdateVideoStats()

        If gbVideoIsPlaying Then
            ' nsecs is the second within the current file. With gNumSecsInStudy = 600, a reading
            ' of 598 leaves 2 and ends the file, while readings from 593 to 597 halve any speed
            ' above 1.
            Dim nsecs As Int32 = fnVideoTime()

            'Study ending check
            If (gNumSecsInStudy - nsecs) < 3 Then
                ProcessEndOfVideoEvent()
                Exit Sub
            ElseIf (gNumSecsInStudy - nsecs) < 8 Then
                If SP.PlaybackSpeed > 1 Then
                    ' Integer halving steps the speed down on successive ticks, e.g. 8 to 4 to 2
                    ' to 1, and 3 to 1.
                    SP.PlaybackSpeed = Fix(SP.PlaybackSpeed \ 2)
                    SetPlaybackSpeed()
                End If
            End If

            If (nsecs > Me.sldrVideo.Maximum) Or (nsecs < Me.sldrVideo.Minimum) Then
                'This should never occur
                Stop
            Else
                Me.sldrVideo.Value = nsecs
                ' The clock time is the file's start time plus elapsed seconds, e.g. 07:00:00 plus
                ' 125 gives 07:02:05. Interval changes are checked only once the study has
                ' started.
                Dim dTime As Date = DateAdd(DateInterval.Second, nsecs, gdOrigStartTime)
                Me.lblVideoTime.Text = Format(dTime, "HH:mm:ss")
                If gbStudyStarted Then
                    CheckForNewInterval(dTime)
                End If
            End If

        End If

    End Sub

    Private Sub CheckIfStartingTimeEntered()

        Dim bOk1 As Boolean
        Dim bOk2 As Boolean
        Dim bOk3 As Boolean
        Dim iHr As Int16
        Dim iMin As Int16
        Dim iSec As Int16

        ' Each box must hold a number below 24 hours, 60 minutes or 60 seconds before the grid
        ' frame is shown.
        If IsNumeric(txtStartHr.Text) And Val(txtStartHr.Text) < 24 Then bOk1 = True
        If IsNumeric(txtStartMin.Text) And Val(txtStartMin.Text) < 60 Then bOk2 = True
        If IsNumeric(txtStartSec.Text) And Val(txtStartSec.Text) < 60 Then bOk3 = True

        If bOk1 And bOk2 And bOk3 Then

            ShowStatusMessage(3)
            Me.frGapData.Visible = True
            iHr = CShort(txtStartHr.Text)
            iMin = CShort(txtStartMin.Text)
            iSec = CShort(txtStartSec.Text)
            ' Builds an "H:M:S" string that is converted to a Date, e.g. 7, 5 and 0 give "7:5:0",
            ' which is 07:05:00.
            gdOrigStartTime = Trim(Str(iHr)) & ":" & Trim(Str(iMin)) & ":" & Trim(Str(iSec))
            SP.StartTime = gdOrigStartTime
            Me.lblVideoTime.Text = Format(gdOrigStartTime, "HH:mm:ss")
            Me.frVideoControls.Visible = True

        End If

    End Sub

    Private Sub CheckIfStudyReadyToStart()

        Dim bIntervalSelected As Boolean
        Dim bApproachSelected As Boolean
        Dim iInt As Int16, bOk As Boolean

        If Not cmbStudyInterval.Text = "" Then
            ' The interval is in minutes, as CheckForNewInterval divides elapsed minutes by it.
            iInt = CInt(cmbStudyInterval.Text)
            bIntervalSelected = True
            If Not iInt = SP.Interval Then
                bOk = True
                SP.Interval = iInt
            End If
        End If

        If chkWB.Checked Or _
            chkNB.Checked Or _
            chkEB.Checked Or _
            chkSB.Checked Then bApproachSelected = True

        If bApproachSelected And bIntervalSelected Then

            ' The grid is built only while it is still hidden, so a later change of interval
            ' updates SP.Interval but does not rebuild the rows.
            If Not vaGapData.Visible Then
                InitGapGridNew()
                HighlightSelectedRow(1)
            End If

            Me.vaGapData.Visible = True
            Me.frGapStatus.Visible = True

            Dim iApproach As Int16

            'Init gap flags (indicates whether counting or not counting)
            For iApproach = 0 To 3
                gbGapEnabled(iApproach) = False
            Next

            gCurIntNum = 1

            Me.btnStartStudy.Visible = True

        End If

        ' These steps run on every call, even when the study is not ready, so visible rows and
        ' status frames follow the checkboxes.
        HideAllRows()
        ShowSelectedApproaches()
        UpdateGapStatusFrames()

    End Sub

    ''' <summary>
    ''' Every status frame is hidden first so that unchecking an approach removes its frame.
    ''' </summary>
    Private Sub UpdateGapStatusFrames()

        Me.frGapStatusNB.Visible = False
        Me.frGapStatusEB.Visible = False
        Me.frGapStatusSB.Visible = False
        Me.frGapStatusWB.Visible = False

        If Me.chkNB.Checked Then Me.frGapStatusNB.Visible = True
        If Me.chkEB.Checked Then Me.frGapStatusEB.Visible = True
        If Me.chkSB.Checked Then Me.frGapStatusSB.Visible = True
        If Me.chkWB.Checked Then Me.frGapStatusWB.Visible = True

    End Sub

    ''' <summary>
    ''' For each checked approach, shows its header row and then its rows in every interval block.
    ''' The Bank flags are only ever set to True here.
    ''' </summary>
    Private Sub ShowSelectedApproaches()

        If Me.chkNB.Checked Then
            SP.Bank1Selected = Me.chkNB.Checked
            Me.vaGapData.ActiveSheet.SetRowVisible(cNB, True)
            ShowSelectedApproach(cNB)
        End If

        If Me.chkEB.Checked Then
            SP.Bank2Selected = True
            Me.vaGapData.ActiveSheet.SetRowVisible(cEB, True)
            ShowSelectedApproach(cEB)
        End If

        If Me.chkSB.Checked Then
            SP.Bank3Selected = True
            Me.vaGapData.ActiveSheet.SetRowVisible(cSB, True)
            ShowSelectedApproach(cSB)
        End If

        If Me.chkWB.Checked Then
            SP.Bank4Selected = True
            Me.vaGapData.ActiveSheet.SetRowVisible(cWB, True)
            ShowSelectedApproach(cWB)
        End If

    End Sub

    ''' <summary>
    ''' Shows row Appr and every fourth row after it, e.g. Appr 1 with 12 rows shows rows 1, 5 and
    ''' 9, which puts one approach in each block.
    ''' </summary>
    Private Sub ShowSelectedApproach(ByVal Appr As Int16)

        Dim i As Int16, j As Int32

        With vaGapData.ActiveSheet

            i = .RowCount

            For j = Appr To .RowCount - 1 Step 4
                If j < .RowCount Then
                    .SetRowVisible(j, True)
                End If
            Next

        End With

    End Sub

    Private Sub InitGapGridNew()

        Dim FarCell As FpSpread
        Dim NumIntervals As Int16

        Dim IntLen As Int16 = SP.Interval

        'Calculate the num of rows needed for each bank and team
        NumIntervals = fnNumIntervals(IntLen)
        SP.NumBanks = 4

        ' In run mode 1 the count is fixed near 30 minutes. The division is floating-point and is
        ' rounded on assignment, e.g. IntLen 15 gives 3 and IntLen 7 gives 5.
        If gProgramRunMode = 1 Then
            NumIntervals = (30 / IntLen) + 1
        End If

        'Add two viewports
        FarCell = Me.vaGapData
        FarCell.AddViewport(0, 0)

        FarCell.SetViewportPreferredHeight(0, -1)
        FarCell.SetViewportPreferredHeight(1, 0)

        FarCell.SetViewportPreferredWidth(0, -1)
        FarCell.SetViewportPreferredWidth(1, 0)
        FarCell = Nothing

        'Fill the grid
        Dim i As Int16, j As Int16
        Dim dCycleTime As Date
        Dim MyCell As Cell, I3 As Int16
        Dim MySheetView As SheetView, I4 As Int16
        Dim iApprNum As Int16, iNumApproaches As Int16

        MySheetView = vaGapData.ActiveSheet

        If gbEditMode Then
            MySheetView.OperationMode = OperationMode.Normal
        Else
            MySheetView.OperationMode = OperationMode.ReadOnly
        End If

        MySheetView.FrozenColumnCount = 1
        iNumApproaches = 0

        If chkEB.Checked = True Then
            iNumApproaches = iNumApproaches + 1
        End If

        If chkNB.Checked = True Then
            iNumApproaches = iNumApproaches + 1
        End If

        If chkWB.Checked = True Then
            iNumApproaches = iNumApproaches + 1
        End If

        If chkSB.Checked = True Then
            iNumApproaches = iNumApproaches + 1
        End If

        ' The frozen rows keep the approach header rows in view while the interval rows scroll.
        MySheetView.FrozenRowCount = iNumApproaches

        'Set up grid
        MySheetView.RowCount = (SP.NumBanks * NumIntervals) + SP.NumBanks
        MySheetView.ColumnCount = gNumGapGridCols

        'Single span cells in Column 0
        j = 0
        For i = 0 To MySheetView.RowCount
            MySheetView.AddSpanCell(i, j, 1, 1)
        Next

        'Blank Col 0
        For i = 0 To MySheetView.RowCount - 1
            MyCell = MySheetView.Cells(i, j)
            MyCell.Text = ""
        Next

        'Add array headers and cells for each period
        'Col 0
        j = 0

        ' Column 0 of each interval block is merged into one four-row cell, e.g. rows 4 to 7 and
        ' rows 8 to 11.
        For I3 = SP.NumBanks To (MySheetView.RowCount - 1) Step SP.NumBanks
            MySheetView.AddSpanCell(I3, j, SP.NumBanks, 1)
        Next

        'Col 0 holds the actual approach name (NB, EB, SB, WB)
        i = 0
        j = 0
        MyCell = MySheetView.Cells(i, j)
        MyCell.Text = "NB"

        i = 1
        j = 0
        MyCell = MySheetView.Cells(i, j)
        MyCell.Text = "EB"

        i = 2
        j = 0
        MyCell = MySheetView.Cells(i, j)
        MyCell.Text = "SB"

        i = 3
        j = 0
        MyCell = MySheetView.Cells(i, j)
        MyCell.Text = "WB"

        'Col 0 also holds the start time of each interval
        j = 0
        iApprNum = 0
        ' Interval k's label sits at row 4k and reads gdIntStartTime plus (k - 1) * IntLen
        ' minutes, e.g. with a 07:00 start and 15-minute intervals, row 4 reads 07:00 and row 8
        ' reads 07:15.
        For I4 = SP.NumBanks To ((SP.NumBanks * NumIntervals)) Step SP.NumBanks
            'Calc cycle time
            iApprNum = iApprNum + 1
            dCycleTime = DateAdd(DateInterval.Minute, ((iApprNum - 1) * IntLen), gdIntStartTime)
            Dim sIntTimeText As String = Format(dCycleTime, "HH:mm")
            MyCell = MySheetView.Cells(I4, j)
            MyCell.Text = sIntTimeText
        Next

        'Column header color and labels
        MySheetView.ColumnHeader.Columns(0).BackColor = Color.Black
        MySheetView.ColumnHeader.Columns(0).ForeColor = Color.White

        For j = 0 To MySheetView.ColumnCount - 1

            MySheetView.ColumnHeader.Columns(j).BackColor = Color.Black
            MySheetView.ColumnHeader.Columns(j).ForeColor = Color.LightCyan

            ' The last column is labelled "32+", columns from 3 up take ranges from fnGapHeader,
            ' and columns 1 and 2 keep their default labels.
            If j = MySheetView.ColumnCount - 1 Then
                MySheetView.ColumnHeader.Columns(j).Label = "32+"
            ElseIf j > 2 Then
                MySheetView.ColumnHeader.Columns(j).Label = fnGapHeader(j)
            End If

        Next

        'Clear all cells - startup only
        'Note: Not deleting the cycle nums, col headings etc. Blank these cells if required
        If SP.PCTASStudySelected = False Then

            ' Data cells are blanked only for a new study. A PCTAS study keeps its loaded values.
            For i = 1 To MySheetView.RowCount - 1
                For j = 1 To MySheetView.ColumnCount - 1
                    MyCell = MySheetView.Cells(i, j)
                    MyCell.Text = ""
                Next
            Next

            gLastIntNum = 1

            'Hide all rows
            HideAllRows()

        End If

        MySheetView = Nothing

    End Sub

    Private Sub CheckForNewInterval(ByVal dTime As Date)

        'Checks time to see if the interval has changed
        '   If yes, update the current interval
        '   Then, highlight interval bar and scroll if necessary

        Dim iIntNum As Int16
        ' DateDiff counts whole minute boundaries crossed. With gdIntStartTime 07:00, a 15-minute
        ' interval and dTime 07:31:10, iMins is 31 and the interval is 31 \ 15 + 1 = 3.
        Dim iMins As Int16 = DateDiff(DateInterval.Minute, gdIntStartTime, dTime)
        If Not SP.Interval = 0 Then
            iIntNum = iMins \ SP.Interval + 1
        Else
            Stop
        End If

        If Not iIntNum = gCurIntNum Then
            'Currently in new interval...highlight it
            HighlightSelectedRow(iIntNum)
            gCurIntNum = iIntNum

            ' Once the current block starts below row 8, the view scrolls so the previous
            ' interval's first row is at the top, e.g. interval 3 puts row 8 at the top.
            If (gCurIntNum * SP.NumBanks) > 8 Then
                Me.vaGapData.SetViewportTopRow(0, gCurIntNum * SP.NumBanks - SP.NumBanks)
            End If

            'Save temp file if setup option enabled
            If SYS.SaveTempFileAfterInterval Then SavePCTASStudy(True)

        End If

    End Sub

    ''' <summary>
    ''' Column 3 gives "2 - 4" and column 4 gives "4 - 6". Each column covers a span of 2 starting
    ''' at (Col - 2) * 2.
    ''' </summary>
    Private Function fnGapHeader(ByVal Col As Int16) As String

        Dim StartNum As Int16, StopNum As Int16

        StartNum = (Col - 2) * 2
        StopNum = StartNum + 2

        Return (CStr(StartNum) & " - " & CStr(StopNum))

    End Function

    ''' <summary>
    ''' For a new study the grid start is rounded down to an interval boundary, e.g. 07:22:30 with
    ''' IntLen 15 gives 442 minutes, then 435, so 07:15. In playlist mode every file is taken to be
    ''' as long as SP.VideoDuration.
    ''' </summary>
    Private Function fnNumIntervals(ByVal IntLen As Int16) As Int16

        Dim sStartHr As Int16, sStartMin As Int16, sStartSec As Int16
        Dim iStartStudyMins As Int16, iIntToUseForStartTime As Int16, iStudyDuration As Int32
        Dim iStartTime As Date, iStopTime As Date
        Dim iEndTime As Int32
        Dim dNumIntervals As Single, iNumIntervals As Int32


        If SP.PCTASStudySelected Then
            gdIntStartTime = SP.GridStartTime
            iStartTime = SP.StartTime
        Else
            iStartTime = txtStartHr.Text & ":" & txtStartMin.Text & ": " & txtStartSec.Text
            sStartHr = CShort(txtStartHr.Text)
            sStartMin = CShort(txtStartMin.Text)
            sStartSec = CShort(txtStartSec.Text)
            iStartStudyMins = (sStartHr * 60) + sStartMin
            iIntToUseForStartTime = (iStartStudyMins \ IntLen) * IntLen
            sStartHr = iIntToUseForStartTime \ 60
            sStartMin = iIntToUseForStartTime - (sStartHr * 60)
            gdIntStartTime = Trim(Str(sStartHr)) & ":" & Trim(Str(sStartMin))
            SP.GridStartTime = gdIntStartTime
        End If

        If PL.NumFilesInPlaylist > 1 Then
            iStudyDuration = SP.VideoDuration * PL.NumFilesInPlaylist
        Else
            iStudyDuration = SP.VideoDuration
        End If
        iStopTime = DateAdd(DateInterval.Second, iStudyDuration, iStartTime)
        iEndTime = DateDiff(DateInterval.Second, SP.GridStartTime, iStopTime)

        ' The Int32 assignment rounds, so it is compared with the Single value and bumped when it
        ' rounded down, which gives a ceiling. For example, 2100 s with IntLen 15 is 2.33, which
        ' rounds to 2 and becomes 3, while 2400 s is 2.67, which rounds to 3 and stays 3.
        iNumIntervals = iEndTime / 60 / IntLen
        dNumIntervals = iEndTime / 60 / IntLen

        If dNumIntervals > iNumIntervals Then
            iNumIntervals = iNumIntervals + 1
        End If

        Return (iNumIntervals)

    End Function

    ''' <summary>
    ''' Resets every data cell to the normal font and every row after row 0 to height 20. It then
    ''' sets the active font on the four rows from IntNum * NumBanks, e.g. IntNum 2 marks rows 8 to
    ''' 11. IntNum 0 highlights nothing because r is not above 1.
    ''' </summary>
    Private Sub HighlightSelectedRow(ByVal IntNum As Int16)

        Dim i As Int16, j As Int16, r As Int16
        Dim MySheetView As SheetView, MyCell As Cell, bLayover As Boolean

        bLayover = True

        MySheetView = vaGapData.ActiveSheet

        'Clear all rows
        For j = 1 To gNumGapGridCols - 1
            For i = 0 To MySheetView.RowCount - 1
                MyCell = MySheetView.Cells(i, j)
                MyCell.Font = gFontNormal
            Next
        Next

        For r = 1 To MySheetView.RowCount - 1
            MySheetView.Rows(r).Height = 20
        Next

        'First row of the selected interval
        r = IntNum * SP.NumBanks

        'Reset the four rows above the selected interval
        For j = 1 To gNumGapGridCols - 1

            If r > 1 Then
                MyCell = MySheetView.Cells(r - 1, j) : MyCell.Font = gFontNormal
                MyCell = MySheetView.Cells(r - 2, j) : MyCell.Font = gFontNormal
                MyCell = MySheetView.Cells(r - 3, j) : MyCell.Font = gFontNormal
                MyCell = MySheetView.Cells(r - 4, j) : MyCell.Font = gFontNormal
            End If

        Next

        'Highlight the four rows of the selected interval
        For j = 1 To gNumGapGridCols - 1

            If r > 1 Then
                MyCell = MySheetView.Cells(r, j) : MyCell.Font = gFontActive
                MyCell = MySheetView.Cells(r + 1, j) : MyCell.Font = gFontActive
                MyCell = MySheetView.Cells(r + 2, j) : MyCell.Font = gFontActive
                MyCell = MySheetView.Cells(r + 3, j) : MyCell.Font = gFontActive
            End If

        Next

        MySheetView = Nothing

    End Sub

    ''' <summary>
    ''' Undoes the last counted key by lowering its cell by one, never below zero. gLastKeyPressed
    ''' is -1 when there is nothing to undo, which gives a beep.
    ''' </summary>
    Private Sub ProcessOopsKey()

        Dim iRow As Int16, iCol As Int16, I As Int16, MyCell As Cell
        Dim MySheetView As SheetView

        If gLastKeyPressed = -1 Then
            Beep()
            Exit Sub
        End If

        MySheetView = vaGapData.ActiveSheet

        GridRowCol(gLastKeyPressed, iRow, iCol)

        ' GridRowCol turns the key into an approach offset and a column. The row is the current
        ' interval's block plus that offset, e.g. interval 2 with offset 1 gives row 9.
        I = (gCurIntNum * SP.NumBanks) + iRow

        ' Column 0 holds labels and times, so only count columns are changed.
        If iCol > 0 Then
            MyCell = MySheetView.Cells(I, iCol)
            If MyCell.Value > 0 Then
                MyCell.Value = MyCell.Value - 1
            Else
                MyCell.Value = 0
            End If
        End If

        MySheetView = Nothing
        ' Clearing the key means a second undo press beeps rather than lowering the cell again.
        gLastKeyPressed = -1
        gbLastKeyWasBanked = False

    End Sub

End Class
