Imports FarPoint.Win.Spread
Imports System.IO

Partial Public Class frmTurnCountCPClassifier
    Inherits System.Windows.Forms.Form

#Region "Global Variables"

#End Region    'Global Variables

#Region "Global Constants"


#End Region 'Global Constants

#Region "CheckIf Functions"

    Private Sub CheckIfStartingTimeEntered()
        Dim bStHrEntered As Boolean
        Dim bStMinEntered As Boolean
        Dim bStSecEntered As Boolean
        Dim iHr As Short
        Dim iMin As Short
        Dim iSec As Short

        ' All three boxes must hold numbers, with the hour below 24 and the minute and second below
        ' 60, before the counting controls appear.
        If IsNumeric(txtStartHr.Text) And Val(txtStartHr.Text) < 24 Then bStHrEntered = True
        If IsNumeric(txtStartMin.Text) And Val(txtStartMin.Text) < 60 Then bStMinEntered = True
        If IsNumeric(txtStartSec.Text) And Val(txtStartSec.Text) < 60 Then bStSecEntered = True
        If bStHrEntered And bStMinEntered And bStSecEntered Then
            ShowStatusMessage(3)
            frTurnData.Visible = True

            iHr = CShort(txtStartHr.Text)
            iMin = CShort(txtStartMin.Text)
            iSec = CShort(txtStartSec.Text)
            ' The time is assembled without zero padding, for example 7:5:0, and is then formatted
            ' as HH:mm:ss for display.
            gdOrigStartTime = Trim(Str(iHr)) & ":" & Trim(Str(iMin)) & ":" & Trim(Str(iSec))
            lblVideoTime.Text = Format(gdOrigStartTime, "HH:mm:ss")
            frVideoControls.Visible = True
        End If

    End Sub

    Private Sub CheckIfStudyReadyToStart()
        Dim bIntChanged As Boolean
        Dim bIntSelected As Boolean
        Dim bAppSelected As Boolean
        Dim sInterval As Short
        Dim bReadyToStart As Boolean

        'If an Interval has been selected from the list,
        'set bIntSelected to TRUE
        If cmbStudyInterval.Text <> "" Then
            sInterval = CInt(cmbStudyInterval.Text)
            bIntSelected = True
            If sInterval <> SP.Interval Then
                bIntChanged = True
                SP.Interval = sInterval
            End If
        End If

        'If an at least one Approach has been selected from the list,
        'set bAppSelected to TRUE
        If chkWB.Checked Or chkNB.Checked Or chkEB.Checked Or chkSB.Checked Then
            bAppSelected = True
        End If

        'If an Interval and an Approach have been selected, set bReadyToStart = TRUE
        If bAppSelected And bIntSelected Then
            bReadyToStart = True
        End If

        'if the study is ready to start then...
        If bReadyToStart Then
            ' The grid is rebuilt only when the interval changes or the grid has not been shown
            ' yet. Changing approaches after that does not rebuild it.
            If Not vaTurnClassData.Visible Then bIntChanged = True
            If bIntChanged Then
                ' Rebuilding the grid discards its counts and restarts at interval 1.
                InitTurnClassGrid()
                vaTurnClassData.Visible = True
                gCurIntNum = 1
            End If

            btnStartStudy.Visible = True
        End If

        ' This runs even when the study is not ready yet.
        HighlightSelectedRowAndMovement(gCurIntNum)
    End Sub

#End Region 'CheckIf Functions

#Region "fnNunmIntervals"

    Private Function fnNumIntervals(ByVal IntLen As Short) As Short
        'NOTE: This function can be found in these form codes:
        'frmTurnCountClassifier
        ' & frmTurnCountCPClassifier
        Dim dVideoEndTime As Date
        Dim dStartTime As Date
        Dim sStartHour As Short
        Dim sStartMin As Short
        Dim sTotalMinStart As Short
        Dim sRoundedStTime As Short
        Dim sStartHrRounded As Short
        Dim sStartMinRounded As Short
        Dim sNumIntervals As Integer
        Dim lVideoLengthMin As Single
        Dim lVideoLengthSecs As Integer
        Dim sStartSec As Short
        Dim lStudyLengthSecs As Integer

        ' A loaded study keeps its saved grid start; only a new study derives one from the typed
        ' start time.
        If SP.PCTASStudySelected Then
            gdIntStartTime = SP.GridStartTime
        Else
            sStartHour = txtStartHr.Text   'Starting Hour from the user
            sStartMin = txtStartMin.Text   'Starting Minute
            sStartSec = txtStartSec.Text   'Starting Seconds

            'Code added on 11/09/07 to adjust start of the data grid to be even intervals
            'Round the starting time to the nearest Interval
            sTotalMinStart = 60 * sStartHour + sStartMin

            ' Integer division rounds the start down to an interval boundary, so the grid begins
            ' on an even interval. For example, 07:43 with a 15-minute interval gives 463 \ 15 *
            ' 15 = 450 minutes, which is 7:30.
            sRoundedStTime = CShort((sTotalMinStart \ IntLen) * IntLen)
            sStartHrRounded = sRoundedStTime \ 60

            'Get the number of minutes rounded up
            sStartMinRounded = sRoundedStTime - sStartHrRounded * 60

            'Set the starting interval bin
            gdIntStartTime = Trim(Str(sStartHrRounded)) & ":" & Trim(Str(sStartMinRounded))
            SP.GridStartTime = gdIntStartTime
        End If

        'Get the Video End time
        '-----------------------
        lVideoLengthSecs = SP.VideoDuration
        'First get the duration of the playlist if more than one file to study
        If PL.NumFilesInPlaylist > 1 Then
            ' Every playlist file is treated as having the same length, SP.VideoDuration.
            lVideoLengthSecs = SP.VideoDuration * PL.NumFilesInPlaylist
        Else
            lVideoLengthSecs = SP.VideoDuration
        End If

        dStartTime = txtStartHr.Text & ":" & txtStartMin.Text & ":" & txtStartSec.Text

        'Then calculate the end time based on the start
        dVideoEndTime = DateAdd(DateInterval.Second, lVideoLengthSecs, dStartTime)

        ' The length is measured from the rounded grid start, not from the video start, so the
        ' leading partial interval is counted too.
        lStudyLengthSecs = DateDiff(DateInterval.Second, SP.GridStartTime, dVideoEndTime)

        'Get the number of intervals
        sNumIntervals = lStudyLengthSecs / 60 / IntLen

        ' The same quotient is kept unrounded so a leftover fraction can be detected. For example,
        ' a grid start of 7:30 and a video end of 8:33 give 3780 s / 60 / 15 = 4.2, which becomes
        ' 5 intervals.
        lVideoLengthMin = lStudyLengthSecs / 60 / IntLen

        'If there is a partial interval left over add one
        If lVideoLengthMin > sNumIntervals Then
            sNumIntervals = sNumIntervals + 1
        End If

        fnNumIntervals = sNumIntervals
    End Function

#End Region 'fnNumIntervals 

#Region "Get User's Name"

#End Region 'Get User's Name

#Region "Save Study"

    Private Sub SavePCTASStudy(ByVal bSaveTempMode As Boolean)
        Dim lCol As Short
        Dim lRow As Short
        Dim sFileVersion As String
        Dim sFileNum As System.IO.StreamWriter
        Dim curFile As FileStream
        Dim lx As Short
        Dim State As String
        Dim cData As Cell
        Dim sFileName As String
        Dim sSGFileName As String
        Dim bTempFileExists As Boolean

        diaSaveStudy.InitialDirectory = SYS.PCTASFilePath
        diaSaveStudy.Filter = "COUNTpro Study Files|*.pct"
        'Show a Save File dialog box so user can name file and select drive/directory to save to

        If bSaveTempMode = False Then
            ' On cancel, nothing is written and the SP fields below are left unchanged.
            If diaSaveStudy.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            sSGFileName = diaSaveStudy.FileName
        Else
            ' A temp save needs no dialog and always replaces Temp.pct in the study folder. It is
            ' used each time a study is stopped.
            sSGFileName = SYS.PCTASFilePath & "Temp.pct"
            bTempFileExists = File.Exists(sSGFileName)
            If bTempFileExists Then File.Delete(sSGFileName)
        End If

        'The first line of the file must start with the File version number
        sFileVersion = "1.2"

        SP.PCTVersion = sFileVersion
        SP.StudyType = 3
        SP.CurrentTemplate = "Turn Count CPClassifier"

        'Code added on 11/08/07 to allow study description parameters to
        'be set to values in the SP variable so that current values may be quickly
        'saved without regard to whether records have been read or edited:

        SP.StartDate = DateTimePicker1.Text
        SP.StartTime = Format(gdOrigStartTime, "HH:mm:ss")
        SP.VideoDuration = fnVidNumSecs(lblDuration.Text)
        ' This throws if no interval is selected.
        SP.Interval = CShort(cmbStudyInterval.Text)
        SP.OtherTitle = gsOtherMovementTitle

        SP.CurZoom = sldrZoom.Value
        SP.PlaybackSpeed = sldrPlaybackSpeed.Value / 2
        SP.CurVideoTime = lblVideoTime.Text

        'Set each of the study variables equal to the corresponding
        'variable on the form:
        SP.NBSelected = chkNB.Checked
        SP.SBSelected = chkSB.Checked
        SP.EBSelected = chkEB.Checked
        SP.WBSelected = chkWB.Checked
        SP.NWBSelected = False
        SP.SWBSelected = False
        SP.NEBSelected = False
        SP.SEBSelected = False
        SP.UTurnSelected = chkUTurns.Checked
        SP.BikesSelected = False   '(not used)
        SP.PedsSelected = chkPeds.Checked

        If SP.OtherTitle = "" Then SP.OtherTitle = "None"
        'Save results of any selected options:
        SP.Bank1Selected = False
        SP.Bank2Selected = False
        SP.Bank3Selected = False
        SP.Bank4Selected = False

        'Save actual values for number of columns and rows in the spreadsheet into the structure:
        'Set the number of columns to be equal to the number selected by user
        SP.NumColsInGrid = vaTurnClassData.ActiveSheet.ColumnCount
        SP.NumRowsInGrid = vaTurnClassData.ActiveSheet.RowCount
        SP.NumBanks = 14
        ' Each interval uses NumBanks + 1 rows, which is 15 here. For example, a 60-row grid is
        ' stored as 4 intervals.
        SP.NumIntervals = CShort(vaTurnClassData.ActiveSheet.RowCount / (SP.NumBanks + 1))

        'Create a new Stream object associated with this file 
        curFile = New FileStream(sSGFileName, FileMode.Create)
        sFileNum = New System.IO.StreamWriter(curFile)
        ' The reader depends on this exact line order from here to the grid data. Adding, removing
        ' or reordering a line makes older and newer files unreadable to each other.
        sFileNum.Write(SP.PCTVersion & vbCrLf)    'File version
        sFileNum.Write(fnPathName(SP.VideoFileFullPath) & vbCrLf)      'Video Path - used in .SGC, not .PCT file

        'For a Playlist of files save the number of files in the list as the number of
        'files and then each of the files names with FULL path (which in .CGP is on
        'COUNTPro PC system)
        If PL.NumFilesInPlaylist > 1 Then
            sFileNum.Write(PL.NumFilesInPlaylist & vbCrLf)     'Number of Files to Process
            For lx = 1 To PL.NumFilesInPlaylist
                sFileName = PL.FileName(lx)
                sFileNum.Write(sFileName & vbCrLf)      'First Video File Name to Process
            Next lx
            'Set current File number in Playlist so that next time it starts at the same point
            sFileNum.Write(Trim(Str(PL.CurVideoNum)) & vbCrLf)
        Else
            'Otherwise a single file is to be studied so set the playlist Number of
            'Files = 1, the file name = Videofile, and initial filenum = 1
            '(Note...no path info will be used in private pct file since pct uses
            'path of current video manager, which is default .sgc path)
            sFileNum.Write("1" & vbCrLf)      'Just one file to study
            sFileNum.Write(SP.VideoFileName & vbCrLf)      'This First (and only) Video File Name to Process
            sFileNum.Write("1" & vbCrLf)      'Set the first file num to the first (and only) File in the Playlist
        End If
        sFileNum.Write(Format(SP.StartDate, fnDateMask) & vbCrLf)               'Start Date for study of video
        sFileNum.Write(Format(SP.StartTime, "HH:mm:ss") & vbCrLf)               'Start Time for study of video
        sFileNum.Write(Format(SP.VideoDuration, "#####") & vbCrLf)                 'Duration of video in seconds
        sFileNum.Write(Format(SP.CurZoom, "#.#") & vbCrLf)
        sFileNum.Write(Format(SP.PlaybackSpeed, "##.#") & vbCrLf)
        sFileNum.Write(Format(SP.CurVideoTime, "HH:mm:ss") & vbCrLf)
        sFileNum.Write(Format(SP.StudyType, "#") & vbCrLf)
        sFileNum.Write(Format(SP.Interval, "##") & vbCrLf)
        sFileNum.Write(Format(SP.NumIntervals, "####") & vbCrLf)
        sFileNum.Write(SP.OtherTitle & vbCrLf)

        'Now save each the values of the Checkboxes as follows:
        sFileNum.Write(SP.NBSelected & vbCrLf)
        sFileNum.Write(SP.SBSelected & vbCrLf)
        sFileNum.Write(SP.EBSelected & vbCrLf)
        sFileNum.Write(SP.WBSelected & vbCrLf)
        ' These four lines are always False here, but they are still written so that every later
        ' line keeps its position.
        sFileNum.Write(SP.NWBSelected & vbCrLf)     'Save this one because data remain from First COUNTPro versions
        sFileNum.Write(SP.SWBSelected & vbCrLf)    'Save this one because data remain from First COUNTPro versions
        sFileNum.Write(SP.NEBSelected & vbCrLf)    'Save this one because data remain from First COUNTPro versions
        sFileNum.Write(SP.SEBSelected & vbCrLf)    'Save this one because data remain from First COUNTPro versions
        sFileNum.Write(SP.Bank1Selected & vbCrLf)
        sFileNum.Write(SP.Bank2Selected & vbCrLf)
        sFileNum.Write(SP.Bank3Selected & vbCrLf)
        sFileNum.Write(SP.Bank4Selected & vbCrLf)
        sFileNum.Write(SP.ApprOpt1Selected & vbCrLf)
        sFileNum.Write(SP.ApprOpt2Selected & vbCrLf)
        sFileNum.Write(SP.ApprOpt3Selected & vbCrLf)
        sFileNum.Write(SP.ApprOpt4Selected & vbCrLf)
        sFileNum.Write(SP.CurrentTemplate & vbCrLf)
        sFileNum.Write(SP.UTurnSelected & vbCrLf)
        sFileNum.Write(SP.BikesSelected & vbCrLf)
        sFileNum.Write(SP.PedsSelected & vbCrLf)

        sFileNum.Write(SP.GridStartTime & vbCrLf)
        sFileNum.Write(SP.NumColsInGrid & vbCrLf)
        sFileNum.Write(SP.NumRowsInGrid & vbCrLf)
        sFileNum.Write(SP.NumBanks & vbCrLf)

        'Save the current Grid data
        With vaTurnClassData.ActiveSheet
            For lRow = 0 To .RowCount - 1
                ' Column 0 is not saved. Every saved cell is followed by a comma, including the
                ' last one in the row.
                For lCol = 1 To .ColumnCount - 1
                    cData = .Cells(lRow, lCol)
                    State = cData.Text
                    sFileNum.Write(State & ",")
                Next lCol
                sFileNum.Write(vbCrLf)
            Next lRow
        End With


        ' The writer is closed before the stream so its buffered text is written out first.
        sFileNum.Close()
        curFile.Close()

        If Not bSaveTempMode Then
            MsgBox("Current Study Saved")
        End If
    End Sub

#End Region 'Save Study

    Private Sub SlowVideo()
        Dim sFrameRate As Double
        Dim dMultiplier As Double

        ' The slider runs from 1 to 40 and the rate is half its value, so 0.5x to 20x. For
        ' example, a slider at 4 steps to 3, which is 1.5x.
        sFrameRate = sldrPlaybackSpeed.Value
        sFrameRate = sFrameRate - 1
        ' Clamping at 1 keeps the slowest rate at 0.5x and the slider within its minimum.
        If sFrameRate <= 1 Then sFrameRate = 1
        dMultiplier = sFrameRate / 2

        SetVideoPlaybackRate(dMultiplier)
        sldrPlaybackSpeed.Value = sFrameRate
        txtPlaybackSpeed.Text = Trim(Str(dMultiplier)) & "x"
    End Sub

    Private Sub SpeedVideo()
        Dim sFrameRate As Double
        Dim dMultiplier As Double

        sFrameRate = sldrPlaybackSpeed.Value
        sFrameRate = sFrameRate + 1
        ' Clamping at 40 caps the rate at 20x and keeps the slider within its range.
        If sFrameRate >= 40 Then sFrameRate = 40
        dMultiplier = sFrameRate / 2

        SetVideoPlaybackRate(dMultiplier)
        sldrPlaybackSpeed.Value = sFrameRate
        txtPlaybackSpeed.Text = Trim(Str(dMultiplier)) & "x"
    End Sub

    Private Sub UpdateStartStopStatus()
        ShowStatusMessage(0)
        If Not gbStudyStarted Then  'study has not yet begun
            ' Export and Save are hidden while counting, so the grid can only be saved or exported
            ' after Stop.
            btnExport.Visible = False
            btnSave.Visible = False
            btnStartStudy.Text = "Stop"
            btnPlayPause.Text = "PAUSE"
            gbStudyStarted = True
            ResumeVideo()
        Else    'study has started and now is stopping
            ' Stopping pauses playback, resets the play state and then writes Temp.pct.
            If AxVLC.playlist.isPlaying Then TogglePauseVideo()
            btnExport.Visible = True
            btnSave.Visible = True
            btnStartStudy.Text = "Start"    'Instruct user to press Start to begin study
            btnPlayPause.Text = "PLAY"
            gbStudyStarted = False
            gbVideoIsPlaying = False

            'Save the current study
            SavePCTASStudy(True)
        End If

    End Sub

    Private Sub btnPlayPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayPause.Click
        'Toggle between play and pause...the status of the boolean variable controls which action is taken:
        '	bVideoIsPlaying = True when Video is currently playing
        '			= False when video is paused
        TogglePauseVideo()
        'IF the video is currently playing, then...
        If gbVideoIsPlaying Then
            btnPlayPause.Text = "PLAY"
            gbVideoIsPlaying = False
        Else
            btnPlayPause.Text = "PAUSE"
            gbVideoIsPlaying = True
        End If
        ' Focus moves off the play button so a later space press does not click it again.
        btnStartStudy.Focus()
    End Sub
    'Code to reset the video back to starting position so that it can be studied, without re-starting the app.
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetVideo()
        btnStartStudy.Focus()
    End Sub

    Private Sub btndSetCurPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCurPos.Click
        SetCurPosition(txtSetCurPos.Text)
    End Sub

    Private Sub SetCurPosition(ByVal sTimeToSet As String)
        Dim dVideoEndTime As Date
        Dim lNumSecsSinceMidnite As Long
        Dim lStartNumSecsInStudy As Long
        Dim lEndNumSecsInStudy As Long
        Dim lNumSecsFromOrigTime As Long
        Dim dEnteredTime As Date
        Dim lNumMinsFromStudyTime As Long
        Dim lIntervalNum As Long

        lNumSecsSinceMidnite = fnNumSecsSinceMidnite(sTimeToSet)
        ' -1 is the helper's signal that the text is not a valid time.
        If lNumSecsSinceMidnite = -1 Then
            Beep()
            MsgBox("Please Enter a Valid Time.")
            Exit Sub
        End If

        dVideoEndTime = DateAdd("s", gNumSecsInStudy, gdOrigStartTime)
        lStartNumSecsInStudy = fnNumSecsSinceMidnite(CStr(gdOrigStartTime))
        lEndNumSecsInStudy = fnNumSecsSinceMidnite(CStr(dVideoEndTime))
        ' In a study that runs past midnight, a time before its start is on the next day.
        If lNumSecsSinceMidnite < lStartNumSecsInStudy Then lNumSecsSinceMidnite = lNumSecsSinceMidnite + 86400
        ' The requested time must lie between the original start and the start plus
        ' gNumSecsInStudy.
        If (lNumSecsSinceMidnite < lStartNumSecsInStudy Or lNumSecsSinceMidnite > lEndNumSecsInStudy) Then
            Beep()
            MsgBox("Time must be between start and end of video")
            Exit Sub
        End If
        lNumSecsFromOrigTime = fnNumSecsFromOrigTime(sTimeToSet)
        ' The player position is set in milliseconds.
        SetCurVideoPosition(lNumSecsFromOrigTime * 1000)

        lblVideoTime.Text = txtSetCurPos.Text

        'Now set the video slider to the new position
        sldrVideo.Value = fnVideoTime()

        'Next Set the grid row so that the current interval shows at the top
        dEnteredTime = CDate(sTimeToSet)
        ' This is a difference in minutes from the grid start. Dividing it by the interval length
        ' gives the interval index. For example, a grid start of 7:30, an entered time of 8:10 and
        ' a 15-minute interval give 40 \ 15 = 2.
        lNumMinsFromStudyTime = DateDiff(DateInterval.Minute, gdIntStartTime, dEnteredTime)
        If lNumMinsFromStudyTime < 0 Then lNumMinsFromStudyTime = lNumMinsFromStudyTime + 1440 ' after midnight
        lIntervalNum = lNumMinsFromStudyTime \ CInt(cmbStudyInterval.Text)
        ' Each interval occupies gNumClasses + 1 rows (header plus classes), so this scrolls that
        ' interval's header row to the top.
        Dim topRow As Integer = lIntervalNum * (gNumClasses + 1)
        vaTurnClassData.SetViewportTopRow(0, topRow)
    End Sub
    Private Sub btnStartStudy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartStudy.Click
        UpdateStartStopStatus()

    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        frmExportTurnCPClassifier.ShowDialog()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim bSaveTempMode As Boolean
        bSaveTempMode = False
        SavePCTASStudy(bSaveTempMode)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmViewVideoData_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The timer is stopped before the player is ended so no update tick runs during shutdown.
        timUpdateVideo.Enabled = False
        timUpdateVideo.Dispose()

        gbVideoIsPlaying = False
        gbStudyStarted = False
        EndVideo()
        AxVLC = Nothing
        Me.Dispose()
        ' The startup form is shown modally once this form has been disposed.
        frmStartupCP.ShowDialog()
    End Sub

    Private Sub sldZoom_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrZoom.Scroll
        Dim lHeight As Long
        Dim lWidth As Long
        Dim sngZOOMFactor As Single

        'Value on zoom slider varies from 1 - 10
        sngZOOMFactor = sldrZoom.Value / 10
        lHeight = 600 * sngZOOMFactor
        lWidth = 800 * sngZOOMFactor
        ' Height is passed before width.
        SetVideoWindowSize(CShort(lHeight), CShort(lWidth))
        'Show the current zoom amount in the Zoom text Box
        txtZoomFactor.Text = Format(sngZOOMFactor, "#.#")
    End Sub


    Private Sub sldrVideo_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrVideo.Scroll
    End Sub

    Private Sub sldrFrameRate_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrPlaybackSpeed.Scroll
        SetPlaybackSpeed()
    End Sub

    Private Sub txtStartSec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartSec.TextChanged
        If gbProcessEvents Then CheckIfStartingTimeEntered()
    End Sub

    Private Sub txtStartMin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartMin.TextChanged
        If gbProcessEvents Then CheckIfStartingTimeEntered()
    End Sub

    Private Sub txtStartHr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartHr.TextChanged
        If gbProcessEvents Then CheckIfStartingTimeEntered()
    End Sub

    Private Sub chkSB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSB.CheckedChanged
        If gbProcessEvents Then CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkNB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNB.CheckedChanged
        If gbProcessEvents Then CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkWB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWB.CheckedChanged
        If gbProcessEvents Then CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkEB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEB.CheckedChanged
        If gbProcessEvents Then CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkUTurns_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUTurns.CheckedChanged
        If gbProcessEvents Then CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkPeds_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPeds.CheckedChanged
        If gbProcessEvents Then CheckIfStudyReadyToStart()
    End Sub

    Private Sub cmbStudyInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStudyInterval.SelectedIndexChanged
        If gbProcessEvents Then CheckIfStudyReadyToStart()
    End Sub
    Private Sub frmTurnCountCPClassifier_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short

        KeyAscii = CShort(AscW(e.KeyChar))
        ' Keystrokes are ignored entirely until Start has been clicked.
        If gbStudyStarted Then
            ' Select Case takes the first match, so the control keys listed above the 33 To 126
            ' range are never counted into the grid.
            Select Case KeyAscii
                Case 39
                    ProcessOopsKey()
                Case 43, 61
                    'UPPER case + or =...speed up video
                    SpeedVideo()
                Case 45, 95
                    'LOWER case - or under bar...slow down video
                    SlowVideo()
                Case 32, 92, 124            'Spacebar, backslash or Pipe character pauses or resumes play
                    If Not gbVideoIsPlaying Then   'If Paused, then play
                        ResumeVideo()
                    Else    'else, if playing, pause
                        TogglePauseVideo()
                    End If
                Case 33 To 126
                    'Regular key pressed
                    UpdateCountInGrid(KeyAscii)
                    ' Codes above 106 are remembered separately as the last bank key, and all
                    ' other counted keys go to gLastKeyPressed.
                    If KeyAscii > 106 Then
                        'Save the last Bank key pressed which can be used for repetitive turns
                        gLastBankKey = KeyAscii
                    Else
                        gLastKeyPressed = KeyAscii
                    End If
            End Select
        End If
    End Sub

    Private Sub pnlVideo_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlVideo.Scroll
        'Reset the video if the user tries to scroll the panel...prevents problems with screen resizing.
        ResetVideo()
    End Sub

    Private Sub ShowStatusMessage(ByVal MsgNum As Short)
        Dim sStatusMsg As String

        ' Message 0 and any unknown number both hide the status label.
        Select Case MsgNum
            Case 0
                sStatusMsg = ""
            Case 1
                sStatusMsg = "Click the File button and select a video to process."
            Case 2
                sStatusMsg = "Enter starting date and time of video."
            Case 3
                sStatusMsg = "Select Interval, Approaches, and Optional Events, then click Start."
            Case Else
                sStatusMsg = ""
        End Select
        If sStatusMsg = "" Then
            lblStatus.Visible = False
            lblStatus.Text = ""
        Else
            lblStatus.Visible = True
            lblStatus.Text = sStatusMsg
        End If

    End Sub
End Class
