' Event handlers for a turn-count form that ties a video player to a count grid. Checkbox changes
' set the bank count in SP, rebuild the grid and relabel its headers. Keypresses during a study
' either control the video or become counts. A typed time can move both the video and the grid to
' a chosen point. The export, report and jump-to-time actions turn off the video update timer and
' turn it back on afterwards. Setup handlers act only while gbProcessEvents is set.
Option Explicit On

Partial Public Class frmTurnCountPad2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Relabels the grid headers, then checks again whether the study can start.
    ''' </summary>
    Private Sub chkPeds_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPeds.CheckedChanged
        If gbProcessEvents Then
            UpdateColumnHeaders()
            CheckIfStudyReadyToStart()
        End If
    End Sub

    ''' <summary>
    ''' Checked means four banks with bank 1 selected; unchecked means two banks. The grid is
    ''' rebuilt before the headers are relabelled, and readiness is checked last.
    ''' </summary>
    Private Sub chkBank34_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBank34.CheckedChanged
        Dim iLastStartCol As Integer

        If gbProcessEvents Then
            If chkBank34.Checked = True Then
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
    ''' The loop visits columns 1, 11, 21 and 31, stopping once shCol reaches 41. If neither box is
    ''' checked, no branch matches and the labels are left as they were.
    ''' </summary>
    Private Sub UpdateColumnHeaders()
        Dim shCol As Short
        Dim vaTurn2Sheet As FarPoint.Win.Spread.SheetView

        vaTurn2Sheet = vaTurn2Data.ActiveSheet

        shCol = 1
        Do While shCol <= 31
            If chkBikes.Checked And chkPeds.Checked Then
                vaTurn2Sheet.ColumnHeader.Columns(shCol).Label = "Bikes Peds"
            ElseIf chkBikes.Checked = True And chkPeds.Checked = False Then
                vaTurn2Sheet.ColumnHeader.Columns(shCol).Label = "Bikes ----"
            ElseIf chkBikes.Checked = False And chkPeds.Checked = True Then
                vaTurn2Sheet.ColumnHeader.Columns(shCol).Label = "---- Peds"
            End If

            shCol += 10
        Loop

        vaTurn2Sheet = Nothing
    End Sub

    Private Sub cmbStudyInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStudyInterval.SelectedIndexChanged
        If gbProcessEvents Then CheckIfStudyReadyToStart()
    End Sub

    ''' <summary>
    ''' Keys are handled only while a study is running. Select Case takes the first case that
    ''' matches, so [ ] + = - _ \ and | run their control actions and are never counted. Every other
    ''' character from 33 to 126 becomes a count. Keys outside that range are ignored.
    ''' </summary>
    Private Sub frmTurnCountPad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim iRow As Integer
        Dim iCol As Integer
        Dim shKeyChar As Short
        Dim shBank As Short

        shKeyChar = AscW(e.KeyChar)

        If gbStudyStarted Then
            Select Case shKeyChar
                Case 91 ' [
                    gbBank1Enabled = True

                Case 93 ' ]
                    ProcessOopsKey()

                Case 43, 61 ' + =
                    SpeedVideo()

                Case 45, 95 ' - _
                    SlowVideo()

                ' Any of these three keys resumes a stopped video; otherwise it toggles pause.
                Case 32, 92, 124 ' space \ |
                    If Not gbVideoIsPlaying Then
                        ResumeVideo()
                    Else
                        TogglePauseVideo()
                    End If

                Case 33 To 126
                    UpdateCountInGrid(shKeyChar)
                    gLastKeyPressed = shKeyChar

            End Select
        End If
    End Sub

    Private Sub pnlVideo_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlVideo.Scroll
        ResetVideo()
    End Sub

    ''' <summary>
    ''' TogglePauseVideo runs first, and the playing flag and button caption are flipped afterwards.
    ''' The caption shows the next action, so it reads PLAY after pausing.
    ''' </summary>
    Private Sub btnPlayPause_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayPause.Click
        TogglePauseVideo()
        If gbVideoIsPlaying Then
            btnPlayPause.Text = "PLAY"
            gbVideoIsPlaying = False
        Else
            btnPlayPause.Text = "PAUSE"
            gbVideoIsPlaying = True
        End If

        btnStartStudy.Focus()

    End Sub

    Private Sub btnReset_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetVideo()
        btnStartStudy.Focus()
    End Sub

    ''' <summary>
    ''' The update timer is off while the seek runs and is turned back on afterwards.
    ''' </summary>
    Private Sub btnSetCurPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCurPos.Click
        timUpdateVideo.Enabled = False
        SetCurPosition(txtSetCurPos.Text)
        timUpdateVideo.Enabled = True
    End Sub

    ''' <summary>
    ''' fnNumSecsSinceMidnite returns -1 for a time it cannot read. The allowed window runs from the
    ''' original start to the start plus gNumSecsInStudy. For example, with a start of 08:00 (28800)
    ''' and 3600 seconds, the end is 32400, and 08:30 (30600) is accepted.
    ''' </summary>
    Private Sub SetCurPosition(ByVal sTimeToSet As String)
        Dim dSetInterval As Date
        Dim dNewAdjTime As Date
        Dim lNumSecsAtOrigStartingTime As Long
        Dim lNumSecsSinceMidnite As Long
        Dim lNumSecsAfterAdjTime As Long
        Dim lOffsetForNewSetStudyTime As Long
        Dim lIntervalMSecs As Long
        Dim lIntervalMinutes As Long
        Dim lCurrentMin As Long
        Dim lSetCurMin As Long
        Dim lCurrentInterval As Long
        Dim shNewRow As Integer

        lNumSecsSinceMidnite = fnNumSecsSinceMidnite(sTimeToSet)

        If lNumSecsSinceMidnite = -1 Then
            Beep()
            MsgBox("Please Enter a Valid Time.")
        Else
            ' Calculate num secs from video start to original study start time
            dNewAdjTime = DateAdd("s", gNumSecsInStudy, gdOrigStartTime)
            lNumSecsAtOrigStartingTime = fnNumSecsSinceMidnite(gdOrigStartTime)
            lNumSecsAfterAdjTime = fnNumSecsSinceMidnite(dNewAdjTime)
            ' In a study that runs past midnight, a time before its start is on the next day.
            If lNumSecsSinceMidnite < lNumSecsAtOrigStartingTime Then lNumSecsSinceMidnite = lNumSecsSinceMidnite + 86400

            If lNumSecsSinceMidnite < lNumSecsAtOrigStartingTime _
                    Or lNumSecsSinceMidnite > lNumSecsAfterAdjTime Then

                Beep()
                MsgBox("Time must be between start and end of video")
            Else
                ' The seek offset is in milliseconds. A negative offset makes no change.
                lOffsetForNewSetStudyTime = fnNumSecsFromOrigTime(sTimeToSet) * 1000

                ' Calc num millisecs to set current position

                If lOffsetForNewSetStudyTime >= 0 Then
                    SetCurVideoPosition(lOffsetForNewSetStudyTime)
                    ' Waits half a second after the seek, then reads the video time back into the
                    ' slider.
                    DelayXSec(0.5)

                    sldrVideo.Value = fnVideoTime()
                    dSetInterval = CDate(sTimeToSet)


                    ' Moves the grid to the row for this time. Minutes are counted from the
                    ' interval start, with 1440 added past midnight. The minutes are divided by
                    ' the interval length and the result is multiplied by the bank count. For
                    ' example, 45 minutes with 15-minute intervals and 4 banks gives interval 3
                    ' and row 12. A zero interval only breaks into an attached debugger, and the
                    ' row stays at 0.
                    lIntervalMinutes = DateDiff(DateInterval.Minute, gdIntStartTime, dSetInterval)
                    If lIntervalMinutes < 0 Then lIntervalMinutes = lIntervalMinutes + 1440 ' after midnight
                    If SP.Interval <> 0 Then
                        ' Calc row val with 1 based array
                        lCurrentInterval = lIntervalMinutes \ (SP.Interval)
                    Else
                        If Debugger.IsAttached Then Debugger.Break()
                    End If

                    shNewRow = CInt(lCurrentInterval * SP.NumBanks)

                    vaTurn2Data.SetViewportTopRow(0, shNewRow)

                End If
            End If
        End If
    End Sub

    Private Sub btnStartStudy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartStudy.Click
        UpdateStartStopStatus()
    End Sub

    ''' <summary>
    ''' The timer stays off while the modal export dialog is open.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        timUpdateVideo.Enabled = False
        frmExportTurnCountPad.ShowDialog()
        timUpdateVideo.Enabled = True

    End Sub

    ''' <summary>
    ''' Marks report mode for the dialog. An unsaved study is first saved in full and then given the
    ''' filename "Temp". After the dialog closes, the timer and report mode are reset only if the
    ''' timer is still off. If the dialog turned the timer on itself, ReportModeSelected stays set.
    ''' </summary>
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        Dim bJustTheINIFile As Boolean

        timUpdateVideo.Enabled = False
        SP.ReportModeSelected = True
        If SP.PCTASFilename = "" Then
            bJustTheINIFile = False
            SavePCTASStudy(bJustTheINIFile)
            SP.PCTASFilename = "Temp"
        End If
        SP.ReturnFormMode = 0
        frmReportOptions.ShowDialog()
        If timUpdateVideo.Enabled = False Then
            timUpdateVideo.Enabled = True
            SP.ReportModeSelected = False
        End If
    End Sub

    ''' <summary>
    ''' Saves the whole study, not just the INI file.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim bJustTheINIFile As Boolean
        bJustTheINIFile = False
        SavePCTASStudy(bJustTheINIFile)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stops and disposes the timer, clears the playing and started flags, and ends the video. It
    ''' then releases the player reference and disposes the form before showing the startup dialog
    ''' modally.
    ''' </summary>
    Private Sub frmViewVideoData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        timUpdateVideo.Enabled = False
        timUpdateVideo.Dispose()

        gbVideoIsPlaying = False
        gbStudyStarted = False

        EndVideo()

        AxVLC1 = Nothing
        Me.Dispose()

        frmStartupCP.ShowDialog()
    End Sub


    ''' <summary>
    ''' Messages 1 to 3 show their text. A message of 0 or any other number hides the label and
    ''' clears it.
    ''' </summary>
    Private Sub ShowStatusMessage(ByVal MsgNum As Short)
        Dim sMsgText As String

        Select Case MsgNum
            Case 0
                sMsgText = ""

            Case 1
                sMsgText = "Click the File button and select a video to process."

            Case 2
                sMsgText = "Enter starting date and time of video."

            Case 3
                sMsgText = "Select Interval, Approaches, and Opt Events then click Start."

            Case Else
                sMsgText = ""

        End Select

        If sMsgText = "" Then
            lblStatus.Visible = False
            lblStatus.Text = ""
        Else
            lblStatus.Visible = True
            lblStatus.Text = sMsgText
        End If
    End Sub
    ''' <summary>
    ''' Fills every row from SP.NumBanks to the last row. Within each row it fills four column
    ''' groups starting at 1, 11, 21 and 31, five columns each. Values come from fnRowCol1.
    ''' </summary>
    Private Sub LoadGridWithFakeData()
        Dim shCol As Short
        Dim shRow As Short
        Dim testCell As FarPoint.Win.Spread.Cell
        Dim vaTurn2Sheet As FarPoint.Win.Spread.SheetView
        Dim shDataIsOnNextRow As Short
        Dim shRowOffsetForBank4 As Short
        Dim shLastDataRow As Short

        vaTurn2Sheet = vaTurn2Data.ActiveSheet
        shRowOffsetForBank4 = SP.NumBanks
        shLastDataRow = vaTurn2Sheet.RowCount - 1

        For shDataIsOnNextRow = shRowOffsetForBank4 To shLastDataRow
            For shRow = 1 To 39 Step 10

                ' First Column bikes
                shCol = shRow + 0
                testCell = vaTurn2Sheet.Cells(shDataIsOnNextRow, shCol)
                testCell.Value = fnRowCol1(shDataIsOnNextRow, shCol)

                ' First Column Peds
                shCol = shRow + 1
                testCell = vaTurn2Sheet.Cells(shDataIsOnNextRow, shCol)
                testCell.Value = fnRowCol1(shDataIsOnNextRow, shCol)

                shCol = shRow + 2
                testCell = vaTurn2Sheet.Cells(shDataIsOnNextRow, shCol)
                testCell.Value = fnRowCol1(shDataIsOnNextRow, shCol)

                shCol = shRow + 3
                testCell = vaTurn2Sheet.Cells(shDataIsOnNextRow, shCol)
                testCell.Value = fnRowCol1(shDataIsOnNextRow, shCol)

                shCol = shRow + 4
                testCell = vaTurn2Sheet.Cells(shDataIsOnNextRow, shCol)
                testCell.Value = fnRowCol1(shDataIsOnNextRow, shCol)

            Next shRow
        Next shDataIsOnNextRow

        vaTurn2Sheet = Nothing

    End Sub


    ''' <summary>
    ''' Returns Row*10+Col, divided by 10 until it is below 1000. For example, row 4, column 12
    ''' gives 52, and row 120, column 3 gives 1203, which becomes 120.
    ''' </summary>
    Private Function fnRowCol1(ByVal Row As Short, ByVal Col As Short) As Short
        fnRowCol1 = Row * 10 + Col
        Do
            If fnRowCol1 >= 1000 Then fnRowCol1 = fnRowCol1 \ 10
        Loop While fnRowCol1 >= 1000
    End Function

    ''' <summary>
    ''' Clicking the status label fills the grid with generated values.
    ''' </summary>
    Private Sub lblStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStatus.Click
        LoadGridWithFakeData()
    End Sub

End Class
