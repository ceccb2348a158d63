Option Explicit On

Imports System
Imports System.IO
Imports System.Media
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports Microsoft.Win32
Imports PIEHid32Net

Partial Public Class frmTurnCountPad3
    Inherits Form
    Implements PIEDataHandler
    Implements PIEErrorHandler

    'Video control procedures
    Private Sub InitVideoParms(ByRef bOk As Boolean)
        ' Empty the plugin playlist first so that items from an earlier load are not played with
        ' the new ids.
        Call EndVideo()

        Dim strFullFileName As String
        Dim iVideoNum As Short
        Dim strVLCversion As String

        strVLCversion = AxVLC1.VersionInfo
        lblVLCVersion.Text = strVLCversion

        ' Only the first character of the version string is read, so a two-digit major version
        ' such as "10" is taken as 1 and turned away, and a string that does not start with a
        ' digit throws in CInt.
        If CInt(Mid(strVLCversion, 1, 1)) < 3 Then
            Timer1.Enabled = False
            MsgBox("You appear to be running the incorrect version of VLC. Please contact ZaltaRel for more details")
            bOk = False
        Else

            'Set the video file name...
            If PL.NumFilesInPlaylist > 1 Then
                'Add all video file paths into VCL playlist

                Dim iFinalVideoNum As Short = PL.NumFilesInPlaylist
                For iVideoNum = 1 To iFinalVideoNum
                    strFullFileName = SYS.VideoFilePath & PL.FileName(iVideoNum)

                    If File.Exists(strFullFileName) Then
                        ' Each file's playlist id is stored by position so StartVideo and the
                        ' end-of-video handler can play it by number. A missing file stops the
                        ' load, and the files already added stay in the playlist.
                        PL.VideoID(iVideoNum) = AxVLC1.playlist.add("file:///" & strFullFileName)
                    Else
                        gbVideoIsPlaying = False
                        Timer1.Enabled = False
                        MsgBox("Cannot find video file. Please check Videos folder.")
                        bOk = False
                        Exit Sub
                    End If
                Next
                txtFileName.Text = PL.FileName(1)
                SP.VideoFileName = PL.FileName(1)

                'Start the first video
                Call StartVideo()

                'Mute audio
                Call MuteAudio()

                'Indicate which video we are on 
                Call UpdateVideoXofY(PL.CurVideoNum, PL.NumFilesInPlaylist)

                bOk = True

            Else
                'Only one video file specified
                Dim strURL As String

                'Each video file needs to be checked to see at it exists in the Videos folder
                If File.Exists(SP.VideoFileFullPath) Then
                    txtFileName.Text = SP.VideoFileFullPath
                    SP.VideoFileName = fnFileName(txtFileName.Text)

                    If Not Mid(strVLCversion, 1, 1) = "1" Then
                        strURL = "file:///" & txtFileName.Text
                        SP.CurVideoID = AxVLC1.playlist.add(strURL)
                    Else
                        SP.CurVideoID = AxVLC1.playlist.add(txtFileName.Text)
                    End If

                    'Start the video
                    Call StartVideo()

                    'Mute audio
                    Call MuteAudio()

                    bOk = True

                Else
                    'Need to display an error saying that the file cannot be found
                    'either it has been deleted from the Videos folder or moved
                    gbVideoIsPlaying = False
                    Timer1.Enabled = False
                    MsgBox("Cannot find video file. Please check Videos folder.")
                    bOk = False
                End If
            End If
        End If
    End Sub

    Private Sub UpdateVideoXofY(ByVal VideoNum As Short, ByVal NumVideos As Short)

        Dim strVideoNum, strNumVideos As String
        Dim strVideoXofY As String
        ' Str puts a leading space before a positive number, e.g. Str(3) is " 3", so Trim removes
        ' it.
        strVideoNum = Trim(Str(VideoNum))
        strNumVideos = Trim(Str(NumVideos))
        strVideoXofY = "Video " & strVideoNum & " of " & strNumVideos

        lblVideoXofY.Visible = True
        lblVideoXofY.Text = strVideoXofY
    End Sub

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

    Private Sub EndVideo()
        Dim n As Short
        ' The loop below waits with no timeout until the plugin reports zero items.
        AxVLC1.playlist.items.clear()
        ' Wait till they are cleared...
        Do
            n = AxVLC1.playlist.items.count()
        Loop Until n = 0
    End Sub

    Private Sub ResetVideo()
        Dim bPlaying As Boolean

        bPlaying = AxVLC1.playlist.isPlaying
        If bPlaying Then
            ' Pause before moving to position 0. The half-second delay gives the plugin time to
            ' act before the state changes.
            AxVLC1.playlist.togglePause()
            DelayXSec(0.5)
            gbVideoIsPlaying = False

            btnStartStudy.Text = "Start"
        End If

        sldrVideo.Value = 0
        lblVideoTime.Text = Format(gdOrigStartTime, "HH:mm:ss")

        'Set the play time to 0
        AxVLC1.input.position = 0
        If gbStudyStarted Then
            ' Move the highlight back to interval 1 before the study is marked as not started.
            Call HighlightSelectedRowAndMovement(1)

            gbStudyStarted = False
            gLastIntNum = 1
            vaTurn2Data.SetViewportTopRow(0, 0)
        End If
    End Sub

    Private Sub TogglePauseVideo()
        AxVLC1.playlist.togglePause()
    End Sub

    Private Sub MuteAudio()
        AxVLC1.audio.mute = True
    End Sub

    Private Sub SetCurVideoPosition(ByVal NumMS As Long)
        AxVLC1.input.time = NumMS
    End Sub

    Private Sub SetVideoWindowSize(ByVal VHeight As Short, ByVal VWidth As Short)
        AxVLC1.Height = VHeight
        AxVLC1.Width = VWidth
    End Sub

    Private Sub SetVideoPlaybackRate(ByVal dPR As Double)
        AxVLC1.input.rate = dPR
    End Sub

    Private Function fnVideoLength() As Integer
        ' input.length is in milliseconds. Assigning the Double result to Integer rounds half to
        ' even, e.g. 90500 ms gives 90 and 91500 ms gives 92.
        fnVideoLength = AxVLC1.input.length / 1000
    End Function

    Private Function fnVideoTime() As Integer
        fnVideoTime = AxVLC1.input.time / 1000
    End Function

    Private Sub AxVLC1_Enter(sender As Object, e As EventArgs) Handles AxVLC1.Enter

    End Sub

    Private Sub AxVLC1_MediaPlayerPlaying(sender As Object, e As EventArgs) Handles AxVLC1.MediaPlayerPlaying

    End Sub
    Private Sub AxVLC1_MediaPlayerEndReached(sender As Object, e As EventArgs) Handles AxVLC1.MediaPlayerEndReached

    End Sub
    Private Sub ProcessEndOfVideoEvent()

        'Check if there are multiple videos in a playlist

        If PL.NumFilesInPlaylist > 1 Then
            ' Step past the last video and then clamp back, so CurVideoNum always stays a valid
            ' index.
            PL.CurVideoNum = PL.CurVideoNum + 1
            If PL.CurVideoNum <= PL.NumFilesInPlaylist Then
                'code14Apr2017 adding delay needed
                DelayXSec(0.25)

                txtFileName.Text = PL.FileName(PL.CurVideoNum)

                AxVLC1.playlist.playItem(PL.VideoID(PL.CurVideoNum))

                'Update different elements for new video
                Call UpdateVideoStartTime()

                'Indicate which video we are on 
                Call UpdateVideoXofY(PL.CurVideoNum, PL.NumFilesInPlaylist)
                ' Restore the speed saved before the end-of-video slowdown, since the halving left
                ' SP.PlaybackSpeed lowered.
                SP.PlaybackSpeed = gCurPlaybackSpeed
                Call SetPlaybackSpeed()
                Call MuteAudio()
                Exit Sub
            Else
                PL.CurVideoNum = PL.NumFilesInPlaylist
            End If
        End If

        Beep()
        Application.DoEvents()

        ' For 3Aug2016 version it was leaving off after just stopping ...
        AxVLC1.playlist.togglePause()

        gbVideoIsPlaying = False ' added code3Aug2016
        btnExport.Visible = True
        If gbEnableReports Then
            btnReport.Visible = True
        End If

        btnSave.Visible = True
        btnStartStudy.Text = "Start"
    End Sub
    Private Sub UpdateVideoStartTime()
        'When there are multiple videos in a playlist, the end time of:
        'video 1 will be the start time for video 2
        'video 2 will be the start time for video 3
        'etc etc 
        'so
        'For playlist with multiple videos we need to track the end time of the 
        gbProcessEvents = False

        ' The label still shows the last time reached in the previous video, and that text is
        ' converted to a Date here.
        gdOrigStartTime = lblVideoTime.Text ' converting text to a date
        'Add 1sec because if the end time of video 1 is 07:00:00 then 
        'the start time of video 2 will be 07:00:01
        gdOrigStartTime = DateAdd(DateInterval.Second, 1, gdOrigStartTime)

        txtStartHr.Text = fn2Places(DatePart(DateInterval.Hour, gdOrigStartTime))
        txtStartMin.Text = fn2Places(DatePart(DateInterval.Minute, gdOrigStartTime))
        txtStartSec.Text = fn2Places(DatePart(DateInterval.Second, gdOrigStartTime))


        'Check to make sure its not 0 - sometimes vlc does not get the length correctly
        'and returns 0 - if we get 0 check 4 times before we give up and keep the original
        'length....code02Oct2016
        Dim bOk As Boolean
        ' If all four reads return 0, the previous video's duration is kept.
        Dim iSavOrigVideoDuration As Long
        iSavOrigVideoDuration = SP.VideoDuration
        Call FindVideoDuration(bOk)
        If bOk Then
        Else
            SP.VideoDuration = iSavOrigVideoDuration
        End If

        SP.StartTime = gdOrigStartTime
        SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)

        ' gNumSecsInStudy and the slider maximum cover only the current video, not the whole
        ' playlist.
        gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)
        lblDuration.Text = fnVidDurationTime(SP.VideoDuration)

        'code12May2017
        sldrVideo.Maximum = gNumSecsInStudy

        gbProcessEvents = True
    End Sub
    Private Sub FindVideoDuration(ByRef bOk As Boolean)

        Dim iNumLoops As Short
        ' At most four reads with three 0.25 s waits between them, about 0.75 s. bOk is set on
        ' both exits.
        Do
            SP.VideoDuration = fnVideoLength()

            If SP.VideoDuration = 0 Then
                iNumLoops = iNumLoops + 1
                If iNumLoops = 4 Then
                    bOk = False
                    Exit Do
                End If
            Else
                bOk = True
                Exit Do
            End If
            DelayXSec((0.25))
        Loop

    End Sub

    'Update different elements based on time in the video
    Private Sub UpdateVideoStats()
        Dim Pos As Integer
        Dim VPosTime As Date

        'Called from the timer control to be updated every 250msec

        If gbVideoIsPlaying Then
            Pos = fnVideoTime()


            If System.Diagnostics.Debugger.IsAttached Then
                lblCurVideoStats.Text = gNumSecsInStudy - Pos & "   " & Format(SP.PlaybackSpeed, "0.0")
            End If

            'Check if it is the end of a video
            If gNumSecsInStudy - Pos < 2 Then 'changed from 1 to 2 code26Mar2019
                'End of a video
                ProcessEndOfVideoEvent()

                'Make sure we can determine the next playback speed if necessary
                gbStoredPlaybackSpeed = False
                Exit Sub
            ElseIf gNumSecsInStudy - Pos < SP.PlaybackSpeed Then
                'We are coming up to the end of the current video
                'Check if the playback speed is less than the number of seconds
                'left in the video
                If Not gbStoredPlaybackSpeed Then
                    gCurPlaybackSpeed = SP.PlaybackSpeed
                    gbStoredPlaybackSpeed = True
                End If

                If SP.PlaybackSpeed > 1 Then
                    SP.PlaybackSpeed = Fix(SP.PlaybackSpeed \ 2)
                    Call SetPlaybackSpeed()
                End If
            End If

            ' TrackBar.Value throws outside Minimum..Maximum, so the tick leaves before the slider
            ' is set.
            If Pos > sldrVideo.Maximum Or Pos < sldrVideo.Minimum Then
                Stop
                Exit Sub
            End If

            sldrVideo.Value = Pos

            'Convert secs in video to time of day...
            VPosTime = DateAdd(DateInterval.Second, Pos, gdOrigStartTime)
            lblVideoTime.Text = Format(VPosTime, "HH:mm:ss")

            If gbStudyStarted Then
                'Calc the current interval
                Call CheckForNewInterval(VPosTime)
            End If
        End If

    End Sub


    Private Sub CheckIfStartingTimeEntered()
        Dim bHaveStartHr, bHaveStartMin, bHaveStartSec As Boolean
        Dim uStartHr, uStartMin, uStartSec As Short

        ' Each box must hold a number, as the CShort conversions below need. The hour must be
        ' below 24.
        If IsNumeric(txtStartHr.Text) And Val(txtStartHr.Text) < 24 Then
            bHaveStartHr = True
        End If
        If IsNumeric(txtStartMin.Text) And Val(txtStartMin.Text) < 60 Then
            bHaveStartMin = True
        End If
        If IsNumeric(txtStartSec.Text) And Val(txtStartSec.Text) < 60 Then
            bHaveStartSec = True
        End If

        If bHaveStartHr And bHaveStartMin And bHaveStartSec Then
            Call ShowStatusMessage(3)
            frTurnData.Visible = True

            uStartHr = CShort(txtStartHr.Text)
            uStartMin = CShort(txtStartMin.Text)
            uStartSec = CShort(txtStartSec.Text)
            ' The "H:M:S" string is converted to a Date with no date part of its own.
            gdOrigStartTime = Trim(Str(uStartHr)) + ":" + Trim(Str(uStartMin)) + ":" + Trim(Str(uStartSec))
            SP.StartTime = gdOrigStartTime
            lblVideoTime.Text = Format(gdOrigStartTime, "HH:mm:ss")
            frVideoControls.Visible = True
        End If
    End Sub

    Private Sub CheckIfStudyReadyToStart()
        Dim uTempInt As Short
        Dim bUpdateStudyParms, bHaveInt, bHaveLegs, bReadyToStart As Boolean

        If Not (Trim(cmbStudyInterval.Text) = Nothing) Then
            'Check if interval already in the study
            uTempInt = CInt(cmbStudyInterval.Text)
            bHaveInt = True

            ' A changed interval forces the grid to be rebuilt.
            If Not (uTempInt = SP.Interval) Then
                'The interval is not in the study, so need to update
                bUpdateStudyParms = True
                SP.Interval = uTempInt
            End If
        End If

        If chkWB.Checked Or chkNB.Checked Or chkEB.Checked Or chkSB.Checked Then
            bHaveLegs = True
        End If

        If bHaveLegs And bHaveInt Then
            bReadyToStart = True
        End If

        If bReadyToStart Then
            'code16Oct2014 adding check if grid has been already set up...if so,
            'we do not need to init the grid again...
            If Not vaTurn2Data.Visible Then
                'vaTurn2Data grid has not been previously visible, so need to set 
                bUpdateStudyParms = True
            End If
            If bUpdateStudyParms Then
                'init the grid and make it visible
                InitTurn2Grid()
                pnlDataGrid.Visible = True
                vaTurn2Data.Visible = True
                gCurIntNum = 1
            End If
            btnStartStudy.Visible = True
        End If
        If gCurIntNum > 0 Then
            Call HighlightSelectedRowAndMovement(gCurIntNum)
        End If
    End Sub

    Private Sub CheckForNewInterval(ByVal dTime As Date)
        Dim NumSecs As Short
        Dim NewIntNum As Short
        Dim bSavStudy As Boolean

        'The timer has requested a check if the interval has been changed...
        NumSecs = DateDiff(DateInterval.Minute, gdIntStartTime, dTime)
        ' When Interval is 0, NewIntNum stays 0 for this call and 15 is used from the next call
        ' on.
        If Not SP.Interval = 0 Then
            NewIntNum = NumSecs \ SP.Interval + 1
        Else
            SP.Interval = 15 ' in case we get here and somehow there is not a time interval set for the study
        End If

        If Not (NewIntNum = gCurIntNum) Then
            'Time to move to a new interval

            'Check if there is a panic button press to move to the next interval
            'rather than the normal process of when it automatically detected by the interval timer
            If Not (CInt(cmbStudyInterval.Text) = SP.Interval) Then
                'In case the user changed the interval
                'the SP.Interval set in CountPrgm1/frmTunrCountPad3/btnPanicButton_Click procedure
                '             code26Jul2016 added check if debugger in case user clicks the panic button after study is over
                cmbStudyInterval.Text = SP.Interval
                If System.Diagnostics.Debugger.IsAttached Then
                    Beep()
                End If
            End If

            'Highlight the new interval
            Call HighlightSelectedRowAndMovement(NewIntNum)

            gCurIntNum = NewIntNum

            'IntNum is the current interval number in the study at this time
            If System.Diagnostics.Debugger.IsAttached Then
                lblIntWarning.Text = gCurIntNum
            End If

            ' Each interval takes NumBanks rows, so once the block passes row 8 the view scrolls.
            ' Example: 2 banks, interval 5 gives 10 > 8, and the top row becomes 8.
            If gCurIntNum * SP.NumBanks > 8 Then
                vaTurn2Data.SetViewportTopRow(0, gCurIntNum * SP.NumBanks - SP.NumBanks)
            End If

            If SYS.SaveTempFileAfterInterval Then
                bSavStudy = True
                Call SavePCTASStudy(bSavStudy)
            End If

        End If
    End Sub

    Private Sub InitTurn2Grid()
        Dim i As Short
        Dim iRowNum As Short
        Dim uNumIntervals As Short
        Dim strRowHead As String

        Dim uStartInterval As Short
        Dim dTime As Date
        Dim colNum As Short
        Dim mySheet As SheetView
        Dim myCell As Cell
        Dim FontColor As Color

        uStartInterval = SP.Interval       'if selecting ALL day will have study divided into x minute intervals to show easier trend
        uNumIntervals = fnNumIntervals(uStartInterval)
        ' Run mode 1 uses a fixed 30 minutes, e.g. 30 / 15 + 1 = 3 intervals.
        If gProgramRunMode = 1 Then
            'for testing sizing of multipage screen
            uNumIntervals = 30 / uStartInterval + 1
        End If

        With vaTurn2Data
            .AddViewport(0, 0)
            .SetViewportPreferredHeight(0, -1)
            .SetViewportPreferredHeight(1, 0)
            .SetViewportPreferredWidth(0, -1)
            .SetViewportPreferredWidth(1, 0)
        End With

        vaTurn2Data.EditModeReplace = True
        mySheet = vaTurn2Data.ActiveSheet
        mySheet.OperationMode = OperationMode.Normal
        ' The first NumBanks rows stay frozen as one header block, and column 0 holds the interval
        ' times.
        mySheet.FrozenColumnCount = 1
        If chkBank34.Checked Then
            SP.NumBanks = 4
            mySheet.FrozenRowCount = 4
        Else
            SP.NumBanks = 2
            mySheet.FrozenRowCount = 2
        End If
        ' One header block plus NumBanks rows per interval, e.g. 4 banks and 8 intervals give 36
        ' rows.
        mySheet.RowCount = SP.NumBanks * (uNumIntervals) + SP.NumBanks

        mySheet.ColumnCount = 40

        'add row headers...
        colNum = 0
        For iRowNum = 0 To mySheet.RowCount
            mySheet.AddSpanCell(iRowNum, colNum, 1, 1)
        Next

        'then...add blanks...
        For iRowNum = 0 To mySheet.RowCount - 1
            myCell = mySheet.Cells(iRowNum, colNum)
            myCell.Text = ""
        Next

        'add col headers ...
        colNum = 0
        ' Merge column 0 across each bank block so one time label covers all its rows.
        For iRowNum = SP.NumBanks To mySheet.RowCount - 1 Step SP.NumBanks
            mySheet.AddSpanCell(iRowNum, colNum, SP.NumBanks, 1)
        Next

        'Check if we are doing a PCTAS study, if so the grid header times are set from the PCTAS file
        'if we are creating a short 2 hr study, we do not have a PCTAS file to pull data from..
        'Add the column data for the time interval values
        colNum = 0
        i = 0
        ' Interval i starts at row NumBanks * i and is labelled gdIntStartTime + (i - 1) *
        ' interval, e.g. 07:15 and 15 give "07:15" at row 2 and "07:30" at row 4 with 2 banks.
        For iRowNum = SP.NumBanks To SP.NumBanks * uNumIntervals Step SP.NumBanks
            i = i + 1
            dTime = DateAdd(DateInterval.Minute, (i - 1) * uStartInterval, gdIntStartTime)
            strRowHead = Format(dTime, "HH:mm")
            myCell = mySheet.Cells(iRowNum, colNum)
            myCell.Text = strRowHead
        Next

        'set background for column times - make them stand out
        mySheet.ColumnHeader.Columns(0).BackColor = Color.Black
        mySheet.ColumnHeader.Columns(0).ForeColor = Color.White

        'Add the directional headers
        'SB
        For colNum = 0 To 9
            mySheet.ColumnHeader.Columns(colNum).BackColor = Color.Black
            mySheet.ColumnHeader.Columns(colNum).ForeColor = Color.LightCyan
        Next
        'WB
        For colNum = 10 To 19
            mySheet.ColumnHeader.Columns(colNum).BackColor = Color.Black
            mySheet.ColumnHeader.Columns(colNum).ForeColor = Color.Maroon
        Next
        'NB
        For colNum = 20 To 29
            mySheet.ColumnHeader.Columns(colNum).BackColor = Color.Black
            mySheet.ColumnHeader.Columns(colNum).ForeColor = Color.Orange
        Next
        'EB
        For colNum = 30 To 39
            mySheet.ColumnHeader.Columns(colNum).BackColor = Color.Black
            mySheet.ColumnHeader.Columns(colNum).ForeColor = Color.Green
        Next
        'SB header info
        mySheet.ColumnHeader.Columns(1).Label = "Bikes Peds"

        mySheet.ColumnHeader.Columns(2).Label = "SB Right"
        mySheet.ColumnHeader.Columns(3).Label = "SB Thru"
        mySheet.ColumnHeader.Columns(4).Label = "SB Left"
        mySheet.ColumnHeader.Columns(5).Label = "SB UTrn"

        'SB blank filler column
        For colNum = 6 To 9
            mySheet.SetColumnVisible(colNum, False)
        Next
        mySheet.Columns.Item(10).Width = 8       'blank filler column
        mySheet.Columns.Item(10).BackColor = Color.Black
        mySheet.ColumnHeader.Columns(10).Label = " "

        'WB column header info
        mySheet.ColumnHeader.Columns(11).Label = "Bikes Peds"
        mySheet.ColumnHeader.Columns(12).Label = "WB Right"
        mySheet.ColumnHeader.Columns(13).Label = "WB Thru"
        mySheet.ColumnHeader.Columns(14).Label = "WB Left"
        mySheet.ColumnHeader.Columns(15).Label = "WB UTrn"

        For colNum = 16 To 19
            mySheet.SetColumnVisible(colNum, False)
        Next

        mySheet.Columns.Item(20).Width = 8       'blank filler column
        mySheet.Columns.Item(20).BackColor = Color.Black
        mySheet.ColumnHeader.Columns(20).Label = " "

        'NB header info
        mySheet.ColumnHeader.Columns(21).Label = "Bikes Peds"

        mySheet.ColumnHeader.Columns(22).Label = "NB Right"
        mySheet.ColumnHeader.Columns(23).Label = "NB Thru"
        mySheet.ColumnHeader.Columns(24).Label = "NB Left"
        mySheet.ColumnHeader.Columns(25).Label = "NB UTrn"

        For colNum = 26 To 29
            mySheet.SetColumnVisible(colNum, False)
        Next

        mySheet.Columns.Item(30).Width = 8       'blank filler column
        mySheet.Columns.Item(30).BackColor = Color.Black
        mySheet.ColumnHeader.Columns(30).Label = " "

        'EB header info
        mySheet.ColumnHeader.Columns(31).Label = "Bikes Peds"

        mySheet.ColumnHeader.Columns(32).Label = "EB Right"
        mySheet.ColumnHeader.Columns(33).Label = "EB Thru"
        mySheet.ColumnHeader.Columns(34).Label = "EB Left"
        mySheet.ColumnHeader.Columns(35).Label = "EB UTrn"

        For colNum = 36 To 39
            mySheet.SetColumnVisible(colNum, False)
        Next

        ' The bikes/peds column is hidden only when both boxes are unchecked.
        If chkBikes.Checked = False And chkPeds.Checked = False Then
            mySheet.SetColumnVisible(1, False)
            mySheet.SetColumnVisible(11, False)
            mySheet.SetColumnVisible(21, False)
            mySheet.SetColumnVisible(31, False)
        End If

        If chkUTurns.Checked = False Then
            mySheet.SetColumnVisible(5, False)
            mySheet.SetColumnVisible(15, False)
            mySheet.SetColumnVisible(25, False)
            mySheet.SetColumnVisible(35, False)
        End If

        'Add blanks if not PCTAS
        'if study is PCTAS only..don't clear the cell values like we would with Studyrecord2
        If SP.PCTASStudySelected = False Then
            For iRowNum = 1 To mySheet.RowCount - 1
                For colNum = 1 To mySheet.ColumnCount - 1
                    'then...add blanks...
                    myCell = mySheet.Cells(iRowNum, colNum)
                    myCell.Text = ""
                    myCell.VerticalAlignment = CellVerticalAlignment.Center
                Next
            Next
            'Add blanks if we are imputing 2 hr study
            gLastIntNum = 1
        End If

        ' This releases only the local reference; the sheet stays with the grid.
        mySheet = Nothing

        frTurnData.Visible = True

    End Sub

    Private Function fnNumIntervals(ByVal IntLen As Short) As Short

        Dim dEndTime, dStartTime As Date

        Dim uStartHr, uStartMin, uStartSec As Short
        Dim uMinutesIntoStudy As Short
        Dim uNumIntervals As Integer
        Dim iVideoLength, iEndSecs As Integer
        Dim uPartialLastInt As Single


        'Calculate the start time based on the interval
        'If PCTAS study we have the start already set from the PCTASFile data...
        If SP.PCTASStudySelected = True Then
            'PCTAS?=True then bring in the bank alignment
            gdIntStartTime = SP.GridStartTime
        Else
            uStartHr = CShort(txtStartHr.Text)
            uStartMin = CShort(txtStartMin.Text)
            uStartSec = CShort(txtStartSec.Text)
            ' Seconds are ignored when the start is rounded down to an interval boundary.
            uMinutesIntoStudy = 60 * uStartHr + uStartMin
            'need to adjust for IntLen - (e.g if intlen is 15 and start time was 3:18 then that is 198 min) we need to adj to 3:15
            uMinutesIntoStudy = (uMinutesIntoStudy \ IntLen) * IntLen
            uStartHr = uMinutesIntoStudy \ 60
            uStartMin = uMinutesIntoStudy - uStartHr * 60
            ' The "H:M" string is converted to a Date.
            gdIntStartTime = Trim(Str(uStartHr)) + ":" + Trim(Str(uStartMin))

            SP.GridStartTime = gdIntStartTime
        End If

        'Calculate the start time based on the input file
        If PL.NumFilesInPlaylist > 1 Then
            ' The playlist length assumes every file is as long as SP.VideoDuration.
            iVideoLength = SP.VideoDuration * PL.NumFilesInPlaylist
        Else
            iVideoLength = SP.VideoDuration
        End If

        dStartTime = txtStartHr.Text & ":" & txtStartMin.Text & ": " & txtStartSec.Text
        dEndTime = DateAdd(DateInterval.Second, iVideoLength, dStartTime)
        iEndSecs = DateDiff(DateInterval.Second, SP.GridStartTime, dEndTime)

        ' Assigning to an Integer rounds, and the Single keeps the exact quotient, so together
        ' they give the ceiling. Example: 4600 s at 15 min is 5.11, which rounds to 5 and is
        ' bumped to 6; 5.6 rounds to 6 and stays 6.
        uNumIntervals = iEndSecs / 60 / IntLen
        uPartialLastInt = iEndSecs / 60 / IntLen
        If uPartialLastInt > uNumIntervals Then
            'there is a remainder - so need to add one more full interval for the remainder
            uNumIntervals = uNumIntervals + 1
        End If

        fnNumIntervals = uNumIntervals
    End Function

End Class
