' Runs a gap study in this form, either for a video the student picks or for a saved study file,
' and drives it with two timers. The Load handler centres the form and checks the COUNTpad 2
' device. Only if both checks pass does it start Timer1. Timer1 polls gbVideoIsPlaying: until that
' flag is set, it keeps initializing the video, and it reloads the saved study first when one was
' chosen. Once the flag is set, Timer1 stops itself, works out the study's end time and length,
' and enables timUpdateVideo. The study reader fills the shared modMain.SP and modMain.PL records
' and the gap grid. timUpdateVideo then refreshes the gap indicators every third tick and the
' video stats on every tick.
Imports C1.Win.C1Chart
Imports C1.Win.C1Preview
Imports COUNTPro.modMain
Imports System.IO

Partial Public Class frmGapStudyCP
    Inherits System.Windows.Forms.Form

    Private Sub frmGapStudyCP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim bSuccess As Boolean
        Dim intWidth As Integer
        Dim intHeight As Integer

        InitControls()

        intWidth = Screen.PrimaryScreen.Bounds.Width
        intHeight = Screen.PrimaryScreen.Bounds.Height

        ' The / operator gives a Double, which VB rounds to Integer. A 1920-pixel screen and a
        ' 1000-pixel form give a left offset of 460.
        Dim iLeft As Integer = (intWidth - Me.Width) / 2
        Dim iTop As Integer = (intHeight - Me.Height) / 2

        Me.StartPosition = FormStartPosition.Manual
        ' The offset is added to the primary screen's own origin, so the form is centred on that
        ' screen even when its bounds do not start at 0,0.
        Me.Location = Screen.PrimaryScreen.Bounds.Location + New Point(iLeft, iTop)

        ' Showing the form here makes it visible before any device message box below appears.
        Me.Show()

        If gProgramRunMode = 1 Then
            Me.Text = Me.Text & "  [Demo Mode]"
        End If

        'enumerate XK-80
        Enumerate()
        ' If enumeration fails, Timer1 is never enabled, so no study or video setup runs for this
        ' form.
        If Not EnumerationSuccess Then
            MsgBox("Problem Initializing COUNTpad 2.", MsgBoxStyle.OkOnly)
        Else
            Call CheckXK80Dongle(bSuccess)
            If Not bSuccess Then
                MsgBox("Problem Checking COUNTpad 2.", MsgBoxStyle.OkOnly)
                ' Leaving here also leaves Timer1 disabled, so the study cannot start after a
                ' failed device check.
                Exit Sub
            End If

            Call SetCallback()

            ' The counter and the playing flag are reset before the timer starts, because
            ' Timer1_Tick branches on gbVideoIsPlaying.
            gLoopCounter = 0
            gbVideoIsPlaying = False

            Call ShowStatusMessage(0)

            ' Timer1 fires every 1.5 seconds and keeps firing until one of its branches turns it
            ' off after the video is playing.
            Timer1.Interval = 1500
            Timer1.Enabled = True
        End If
        Exit Sub

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim bSuccess As Boolean

        ' Branches on whether a saved study or a new video was chosen. Each branch first waits for
        ' gbVideoIsPlaying and then finishes setup once.
        If modMain.SP.PCTASStudySelected Then
            If gbVideoIsPlaying Then
                ' The timer is stopped first, so the one-time setup below runs only once.
                Timer1.Enabled = False

                Call ResetVideo()

                ' End time is start time plus duration in seconds. A start of 08:00:00 with 3600
                ' seconds gives 09:00:00 and 3600 study seconds.
                modMain.SP.EndTime = DateAdd("s", modMain.SP.VideoDuration, modMain.SP.StartTime)

                gNumSecsInStudy = DateDiff("s", modMain.SP.StartTime, modMain.SP.EndTime)

                ' In demo mode the study length is capped at 1800 seconds. A 3600-second video
                ' therefore gives 1800.
                If (modMain.gProgramRunMode = 1 And gNumSecsInStudy > 1800) Then
                    gNumSecsInStudy = 1800
                End If

                ' Seeks to the saved current video time so the resumed study continues where the
                ' file left off.
                Call SetCurPosition(Format(modMain.SP.CurVideoTime, "HH:mm:ss"))

                sldrVideo.Value = fnVideoTime()
                lblVideoTime.Text = Format(modMain.SP.CurVideoTime, "HH:mm:ss")

                gbProcessEvents = True

                timUpdateVideo.Enabled = True

                ' Rebuilds the grid layout and interval labels after the saved cell values were
                ' loaded into it.
                Call InitGapGridContinue()

                'check to see if need to change interval
                Call CheckForNewInterval(modMain.SP.CurVideoTime)

                frGapData.Visible = True
                vaGapData.Visible = True
                frGapStatus.Visible = True

                UpdateGapStatusFrames()

                btnStartStudy.Visible = True
                btnExport.Visible = True
                btnSave.Visible = True

                If modMain.gbEnableReports Then
                    btnReport.Visible = True
                End If

                Application.DoEvents()

                ' The video is left paused at the restored position once setup is complete.
                If AxVLC1.playlist.isPlaying Then
                    AxVLC1.playlist.togglePause()
                End If

            Else
                'need to load pctas data again
                Call LoadSelectedPCTASStudy()

                Call InitVideoParms(bSuccess)

                If Not bSuccess Then
                    Close()
                End If

            End If

        Else    'student selected a video
            If gbVideoIsPlaying Then
                Timer1.Enabled = False

                'show message to user
                Call ShowStatusMessage(2)

                'get duration of video
                modMain.SP.VideoDuration = fnGetDuration(modMain.SP.VideoFileFullPath)
                ' A result of -1 means the duration could not be read, so the fallback lookup is
                ' tried before giving up.
                If modMain.SP.VideoDuration = -1 Then
                    'Unable to find video duration
                    Call FindVideoDuration(bSuccess)
                    If Not bSuccess Then
                        Call StopVideo()
                        MsgBox("Can't find length of video. Can't proceed. Contact Tech Support.")
                        Close()
                        ' Exit Sub skips the remaining setup after the form has been asked to
                        ' close.
                        Exit Sub
                    End If
                End If

                modMain.SP.EndTime = DateAdd("s", modMain.SP.VideoDuration, modMain.SP.StartTime)
                gNumSecsInStudy = DateDiff("s", modMain.SP.StartTime, modMain.SP.EndTime)

                If (modMain.gProgramRunMode = 1 And gNumSecsInStudy > 1800) Then
                    gNumSecsInStudy = 1800
                End If

                Call ResetVideo()

                'mute audio
                Call MuteAudio()

                lblDuration.Text = fnVidDurationTime(modMain.SP.VideoDuration)

                sldrVideo.Minimum = 0

                'Target machine (Dell E7400) freezes when value is set to "0"
                If modMain.SP.VideoDuration > 0 Then
                    sldrVideo.Maximum = modMain.SP.VideoDuration
                End If
                ' A new study always starts at normal speed.
                modMain.SP.PlaybackSpeed = 1
                frStartTime.Visible = True

                gbProcessEvents = True

                ' Enabling this timer starts the periodic gap and video-time updates in
                ' timUpdateVideo_Tick.
                timUpdateVideo.Enabled = True


            Else

                'Called when student selects a video

                Call InitVideoParms(bSuccess)

                ' Like the other branch, Timer1 keeps running here, so InitVideoParms is repeated
                ' until playback is reported.
                If Not bSuccess Then
                    Close()
                End If

                'show message to user
                Call ShowStatusMessage(1)
            End If
        End If
        Exit Sub

    End Sub

    Private Sub LoadSelectedPCTASStudy()
        Dim FS As FileStream
        Dim SR As StreamReader
        Dim sTemp As String
        Dim c As Short
        Dim lCurLine As Short
        Dim lNumLines As Short
        Dim sRowArr() As String
        Dim sCurFilePath As String
        Dim sPCTASFile As String
        Dim bMultFilesInPlayList As Boolean
        Dim curCell As FarPoint.Win.Spread.Cell
        Dim lRow As Short
        Dim lCol As Short
        Dim sTemp1 As String
        Dim sv_GridData As FarPoint.Win.Spread.SheetView
        Dim i As Short
        Dim j As Short
        Dim j1 As Short
        Dim bCustomPlaylist As Boolean

        sCurFilePath = modMain.SYS.PCTASFilePath
        ' The study file is opened from the configured study folder joined directly to the stored
        ' file name, so the folder path must end with a separator.
        sPCTASFile = sCurFilePath & modMain.SP.PCTASFilename
        FS = New FileStream(sPCTASFile, FileMode.Open)
        SR = New StreamReader(FS)
        ' The Finally block closes the reader and stream even when a read or type conversion below
        ' throws.
        Try

        sTemp = SR.ReadLine
        ' The first line selects the file layout. "1.0" holds a full path and a name. "1.2" holds
        ' a playlist. Any other value is taken as the video's full path.
        If sTemp = "1.0" Then
            modMain.SP.PCTVersion = sTemp
            modMain.SP.VideoFileFullPath = SR.ReadLine
            modMain.SP.VideoFileName = SR.ReadLine
            modMain.PL.NumFilesInPlaylist = 1
            bMultFilesInPlayList = True
            bCustomPlaylist = False
        ElseIf sTemp = "1.2" Then
            modMain.SP.PCTVersion = sTemp
            sCurFilePath = SR.ReadLine
            modMain.PL.NumFilesInPlaylist = SR.ReadLine
            ' Arrays are sized to the count, so index 0 exists but entries are read into indexes 1
            ' through NumFilesInPlaylist.
            ReDim modMain.PL.FileName(modMain.PL.NumFilesInPlaylist)
            ReDim modMain.PL.VideoID(modMain.PL.NumFilesInPlaylist)
            For c = 1 To modMain.PL.NumFilesInPlaylist
                modMain.PL.FileName(c) = SR.ReadLine
            Next c
            modMain.PL.CurVideoNum = SR.ReadLine
            If modMain.PL.CurVideoNum > modMain.PL.NumFilesInPlaylist Then
                'student must have deleted a file from the playlist
                modMain.PL.CurVideoNum = modMain.PL.NumFilesInPlaylist
            End If
            ' The played file is the current playlist entry joined to the stored folder, while the
            ' name field below is always the first entry.
            modMain.SP.VideoFileFullPath = sCurFilePath & modMain.PL.FileName(modMain.PL.CurVideoNum)
            modMain.SYS.VideoFilePath = modMain.fnPathName(modMain.SP.VideoFileFullPath)
            modMain.SP.VideoFileName = modMain.PL.FileName(1)
            bMultFilesInPlayList = False
            bCustomPlaylist = True
        Else
            modMain.SP.VideoFileFullPath = sTemp
            modMain.PL.NumFilesInPlaylist = 1
            modMain.SP.VideoFileName = SR.ReadLine
            bMultFilesInPlayList = False
            bCustomPlaylist = False
        End If

        ' The remaining header fields are read strictly in this order, one per line. The file must
        ' list them in the same sequence, or values shift into the wrong fields.
        modMain.SP.StartDate = SR.ReadLine
        modMain.SP.StartTime = SR.ReadLine
        modMain.SP.VideoDuration = SR.ReadLine
        sTemp1 = SR.ReadLine()
        ' A blank zoom line defaults to 10.
        If sTemp1 = "" Then
            modMain.SP.CurZoom = 10
        Else
            modMain.SP.CurZoom = CShort(sTemp1)
        End If
        modMain.SP.PlaybackSpeed = SR.ReadLine
        modMain.SP.CurVideoTime = SR.ReadLine
        modMain.SP.StudyType = SR.ReadLine
        modMain.SP.Interval = SR.ReadLine
        modMain.SP.NumIntervals = SR.ReadLine
        modMain.SP.OtherTitle = SR.ReadLine
        modMain.SP.NBSelected = SR.ReadLine
        modMain.SP.SBSelected = SR.ReadLine
        modMain.SP.EBSelected = SR.ReadLine
        modMain.SP.WBSelected = SR.ReadLine
        modMain.SP.NWBSelected = SR.ReadLine
        modMain.SP.SWBSelected = SR.ReadLine
        modMain.SP.NEBSelected = SR.ReadLine
        modMain.SP.SEBSelected = SR.ReadLine
        modMain.SP.Bank1Selected = SR.ReadLine
        modMain.SP.Bank2Selected = SR.ReadLine
        modMain.SP.Bank3Selected = SR.ReadLine
        modMain.SP.Bank4Selected = SR.ReadLine
        modMain.SP.ApprOpt1Selected = SR.ReadLine
        modMain.SP.ApprOpt2Selected = SR.ReadLine
        modMain.SP.ApprOpt3Selected = SR.ReadLine
        modMain.SP.ApprOpt4Selected = SR.ReadLine
        modMain.SP.CurrentTemplate = SR.ReadLine
        modMain.SP.UTurnSelected = SR.ReadLine
        modMain.SP.BikesSelected = SR.ReadLine
        modMain.SP.PedsSelected = SR.ReadLine
        modMain.SP.GridStartTime = SR.ReadLine
        modMain.SP.NumColsInGrid = SR.ReadLine
        modMain.SP.NumRowsInGrid = SR.ReadLine
        modMain.SP.NumBanks = SR.ReadLine

        sv_GridData = vaGapData.ActiveSheet()
        ' One block of rows per interval plus one extra block. Twelve intervals with four banks
        ' give 52 rows.
        sv_GridData.RowCount = (modMain.SP.NumIntervals * modMain.SP.NumBanks) + modMain.SP.NumBanks

        'start data for row at row 4
        lNumLines = sv_GridData.RowCount
        ReDim sRowArr(40)

        ' Rows 0 to 3 are direction header rows, so saved data starts at row 4. With 52 rows, this
        ' reads 48 lines from the file.
        For i = 4 To lNumLines - 1
            sTemp = SR.ReadLine()
            Call GridRowData(sTemp, sRowArr)
            ' Column 0 holds labels, so only columns 1 onward are filled, each from the parsed
            ' field with the same index.
            For j = 1 To sv_GridData.ColumnCount - 1
                curCell = sv_GridData.Cells(i, j)
                curCell.Text = sRowArr(j)
            Next
        Next

        sv_GridData = Nothing

        Finally
        SR.Close()
        FS.Close()
        SR.Dispose()
        FS.Dispose()
        End Try

        txtFileName.Text = modMain.SP.VideoFileFullPath

        DateTimePicker1.Value = modMain.SP.StartDate

        modMain.gdOrigStartTime = modMain.SP.StartTime

        txtStartHr.Text = DatePart("h", modMain.gdOrigStartTime)

        txtStartMin.Text = DatePart("n", modMain.gdOrigStartTime)
        txtStartSec.Text = fn2Places(DatePart("s", modMain.gdOrigStartTime))

        lblDuration.Text = fnVidDurationTime(modMain.SP.VideoDuration)

        ' A stored zoom of 0 is mapped to the slider's minimum instead of being used as the value.
        If modMain.SP.CurZoom = 0 Then
            sldrZoom.Value = sldrZoom.Minimum
        Else
            sldrZoom.Value = modMain.SP.CurZoom
        End If

        sldrVideo.Minimum = 0
        sldrVideo.Maximum = modMain.SP.VideoDuration

        ' A stored speed of 0 is treated as normal speed before it sets the slider.
        If modMain.SP.PlaybackSpeed = 0 Then modMain.SP.PlaybackSpeed = 1

        ' The slider works in half-speed steps, so 1.5x sets it to 3. Str puts a leading space
        ' before positive numbers, which Trim removes.
        sldrPlaybackSpeed.Value = modMain.SP.PlaybackSpeed * 2
        txtPlaybackSpeed.Text = Trim(Str(modMain.SP.PlaybackSpeed)) & "x"

        lblVideoTime.Text = Format(modMain.SP.CurVideoTime, "HH:mm:ss")
        modMain.SP.EndTime = DateAdd("s", modMain.SP.VideoDuration, modMain.SP.StartTime)

        cmbStudyInterval.Text = modMain.SP.Interval

        gsOtherMovementTitle = modMain.SP.OtherTitle

        chkNB.Checked = modMain.SP.NBSelected
        chkSB.Checked = modMain.SP.SBSelected
        chkEB.Checked = modMain.SP.EBSelected
        chkWB.Checked = modMain.SP.WBSelected

        ' All rows are hidden first so that only the rows for the selected approaches are visible
        ' afterwards.
        Call HideAllRows()
        Call ShowSelectedApproaches()

        frStartTime.Visible = True
        frVideoControls.Visible = True

    End Sub

    Private Sub InitGapGridContinue()
        Dim lInterval As Short
        Dim dDummyTime As Date
        Dim c As Short
        Dim sIntText As String
        Dim curCell As FarPoint.Win.Spread.Cell
        Dim sv_GridData As FarPoint.Win.Spread.SheetView
        Dim r As Short
        Dim sh As Short
        Dim iCol As Short
        Dim cc As Short
        Dim cr As Short
        Dim ck As Short
        Dim cl As Short

        lInterval = modMain.SP.Interval
        ' The interval count comes from the interval length. Bank count is fixed at four, one per
        ' direction.
        cc = fnNumIntervals(lInterval)
        modMain.SP.NumBanks = 4

        'DEMO UPDATE!
        'make grid only 30 sec worth of intervals for demo
        If (gProgramRunMode = 1) Then
            ' In demo mode the count is replaced. A 15-unit interval gives 30/15+1 = 3 intervals.
            cc = (30 / lInterval) + 1
        End If

        With vaGapData
            'initialize, clear, and size the grid 
            .AddViewport(0, 0)
            .SetViewportPreferredHeight(0, -1)
            .SetViewportPreferredHeight(1, 0)
            .SetViewportPreferredWidth(0, -1)
            .SetViewportPreferredWidth(1, 0)
        End With

        sv_GridData = vaGapData.ActiveSheet

        If gbEditMode Then
            sv_GridData.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
        Else
            sv_GridData.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        End If

        ' Four header rows plus four rows per interval. Three intervals give 16 rows.
        sv_GridData.RowCount = (4 * cc) + 4 'DEMO UPDATE!

        c = 0

        ' Every column-0 cell is first reset to a single-cell span, so spans left from an earlier
        ' layout do not remain.
        For r = 0 To sv_GridData.RowCount - 1
            sv_GridData.AddSpanCell(r, c, 1, 1)
        Next
        'Clear rows
        For r = 0 To sv_GridData.RowCount - 1
            curCell = sv_GridData.Cells(r, c)
            curCell.Text = ""
        Next

        c = 0
        'going down the column, the bank will change
        For r = 4 To sv_GridData.RowCount - 1 Step 4
            ' From row 4 on, each group of four rows shares one merged column-0 cell that holds
            ' that interval's label.
            sv_GridData.AddSpanCell(r, c, 4, 1)
        Next r

        'have col hdr in col0, put dir in under it
        r = 0
        c = 0
        curCell = sv_GridData.Cells(r, c)
        curCell.Text = "NB"

        r = 1
        c = 0
        curCell = sv_GridData.Cells(r, c)
        curCell.Text = "EB"

        r = 2
        c = 0
        curCell = sv_GridData.Cells(r, c)
        curCell.Text = "SB"

        r = 3
        c = 0
        curCell = sv_GridData.Cells(r, c)
        curCell.Text = "WB"


        c = 0
        cl = 0
        ' Labels one block per interval. A start of 07:00 with 15-minute intervals labels the
        ' blocks 07:00, 07:15 and 07:30.
        For r = 4 To (4 * cc) Step 4

            cl = cl + 1
            dDummyTime = DateAdd(DateInterval.Minute, (cl - 1) * lInterval, gdIntStartTime)
            sIntText = Format(dDummyTime, "HH:mm")

            curCell = sv_GridData.Cells(r, c)
            curCell.Text = sIntText

        Next r

        'Set default col color
        sv_GridData.ColumnHeader.Columns(0).BackColor = System.Drawing.Color.Black
        sv_GridData.ColumnHeader.Columns(0).ForeColor = System.Drawing.Color.White

        'set col hrs for size color and labels
        For c = 0 To sv_GridData.ColumnCount - 1

            'set default col color
            sv_GridData.ColumnHeader.Columns(c).BackColor = System.Drawing.Color.Black

            sv_GridData.ColumnHeader.Columns(c).ForeColor = System.Drawing.Color.LightCyan

            'set label
            If (c = sv_GridData.ColumnCount - 1) Then
                ' The last column is labelled "32+". Columns 3 and up take their label from
                ' fnGapHeader, and columns 0 to 2 keep their existing labels.
                sv_GridData.ColumnHeader.Columns(c).Label = "32+"
            ElseIf c > 2 Then
                sv_GridData.ColumnHeader.Columns(c).Label = fnGapHeader(c)
            End If

        Next c

        'kill off object
        sv_GridData = Nothing

    End Sub

    Private Sub HideAllRows()
        Dim sv_GridData As FarPoint.Win.Spread.SheetView
        Dim r As Integer

        sv_GridData = vaGapData.ActiveSheet
        For r = 0 To sv_GridData.RowCount - 1
            sv_GridData.SetRowVisible(r, False)
        Next
        sv_GridData = Nothing

    End Sub

    ''' <summary>
    ''' Splits a comma-separated line into sRowDta starting at index 1. A field is stored only when
    ''' a comma follows it, so "12,7,3," fills indexes 1 to 3. Text after the last comma is dropped,
    ''' and entries past the last stored field keep their old values.
    ''' </summary>
    Private Sub GridRowData(ByVal sLine As String, ByRef sRowDta As String())
        Dim c As Short
        Dim cnt As Short
        Dim cntr As Short
        Dim sChar As String = ""
        Dim sDta As String = ""

        cnt = Len(sLine)
        c = 1
        cntr = 1

        ' The loop body runs at least once. For an empty line, Mid returns an empty string and
        ' nothing is stored.
        Do
            sChar = Mid(sLine, c, 1)
            If sChar = "," Then
                sRowDta(cntr) = sDta
                cntr = cntr + 1
                sDta = ""
            Else
                sDta = sDta & sChar
            End If
            c = c + 1
        Loop While c <= cnt

    End Sub

    Private Sub timUpdateVideo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timUpdateVideo.Tick
        Dim g As Integer, bg As Boolean
        Dim arrGapTimes(4) As Integer

        gGapUpdateLoopNum = gGapUpdateLoopNum + 1
        ' The gap indicators are refreshed only on every third tick. Video stats are updated on
        ' every tick.
        If gGapUpdateLoopNum = 3 Then
            For g = 0 To 3
                If gbGapEnabled(g) Then
                    ' Elapsed gap time is the current video time minus the gap's start. A video
                    ' time of 125 and a start of 118 give 7.
                    arrGapTimes(g) = fnVideoTime() - gCurGapStartTime(g)
                    ' Zero or negative elapsed times leave the indicator unchanged.
                    If arrGapTimes(g) > 0 Then
                        Call UpdateGapStatusIndicators(g, arrGapTimes(g), System.Drawing.Color.PaleGreen)
                    End If
                Else
                    ' A disabled gap shows "0" on a pink background instead of an elapsed time.
                    Call UpdateGapStatusIndicators(g, "0", System.Drawing.Color.LightPink)
                End If
            Next g

            gGapUpdateLoopNum = 0
        End If

        'should we display video time?
        Call UpdateVideoStats()

    End Sub

End Class
