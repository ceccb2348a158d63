' Counting keys and video playback controls for a turn-count study form are handled here.
' LoadTemplateParms reads a template file into TP and fills the gArrayBank and gArrayCol tables,
' indexed by key character code. UpdateCountInGrid uses those tables to add one to a grid cell,
' and ProcessOopsKey takes one away from the cell of the last key code. In both cases the row is
' the current interval times TP.NumBanks plus the bank. SetCurPosition turns a clock time into a
' playlist file and an offset within it. Check boxes and start-time fields run their checks only
' while gbProcessEvents is True.
Option Strict Off
Option Explicit On
Imports System.IO

Partial Public Class frmTurnDX1Template
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Takes one from the count for the code in gLastKeyPressed, then sets it back to -1, so a
    ''' repeated call only beeps until a new code is stored.
    ''' </summary>
    Private Sub ProcessOopsKey()
        Dim i As Short
        Dim Bank As Short
        Dim Col As Short
        Dim Row As Short

        ' -1 means no key code is pending, so there is nothing to take away.
        If gLastKeyPressed = -1 Then Beep() : Exit Sub

        With vaTurn2Data.ActiveSheet

            ' Codes above 3000 belong to bank 3, above 2000 to bank 2 and above 1000 to bank 1, and
            ' the offset is removed to get the key index. For example, 2065 gives bank 2 and index
            ' 65. Lower codes take their bank from GridRowCol.
            If gLastKeyPressed > 3000 Then
                Bank = 3 : i = gLastKeyPressed - 3000 : Col = gArrayCol(i)
            ElseIf gLastKeyPressed > 2000 Then
                Bank = 2 : i = gLastKeyPressed - 2000 : Col = gArrayCol(i)
            ElseIf gLastKeyPressed > 1000 Then
                Bank = 1 : i = gLastKeyPressed - 1000 : Col = gArrayCol(i)
            Else : i = gLastKeyPressed : Call GridRowCol(i, Bank, Col)
            End If
            ' The grid keeps TP.NumBanks rows per interval. For example, gCurIntNum 2, NumBanks 3
            ' and Bank 1 give row 7.
            Row = (gCurIntNum * TP.NumBanks) + Bank
            ' Column 0 means the key has no grid column, so no cell changes.
            If Col > 0 Then
                With .Cells(Row, Col)
                    ' Counts stop at zero; a cell at zero or below is left at 0.
                    If .Value > 0 Then
                        .Value = .Value - 1
                    Else
                        .Value = 0
                    End If
                End With
            End If
        End With
        gLastKeyPressed = -1
    End Sub

    ''' <summary>
    ''' Bank comes from the first enabled flag, tested in the order 1, 2, 3, and from the key's own
    ''' table entry only when no flag is set. Col always comes from gArrayCol. Both are returned
    ''' ByRef.
    ''' </summary>
    Private Sub GridRowCol(ByVal K As Short, ByRef Bank As Short, ByRef Col As Short)
        If gbBank1Enabled Then : Bank = 1
        ElseIf gbBank2Enabled Then : Bank = 2
        ElseIf gbBank3Enabled Then : Bank = 3
        Else : Bank = gArrayBank(K)
        End If
        Col = gArrayCol(K)
    End Sub

    ''' <summary>
    ''' Adds one to the cell for KeyVal in the current interval's row block. GridRowCol supplies the
    ''' bank and column.
    ''' </summary>
    Private Sub UpdateCountInGrid(ByVal KeyVal As Short)
        Dim Col As Short
        Dim intNumOffset As Short
        Dim Bank As Short

        If gbBank1Enabled Then : Bank = 1
        ElseIf gbBank2Enabled Then : Bank = 2
        ElseIf gbBank3Enabled Then : Bank = 3
        Else : Bank = 0
        End If

        With vaTurn2Data.ActiveSheet
            ' This is the first row of the current interval's block. Interval 0 with 2 banks uses
            ' rows 0 to 1 plus Bank.
            intNumOffset = (gCurIntNum * TP.NumBanks)
            Call GridRowCol(KeyVal, Bank, Col)
            If Col > 0 Then
                ' A key mapped to a hidden column is not counted; the user hears a beep and sees
                ' the column number in lblKeyCode.
                If .Columns(Col).Visible Then
                    With .Cells(intNumOffset + Bank, Col)
                        ' Only a cell that already holds text is incremented, so an empty cell
                        ' stays empty.
                        If .Text <> "" Then .Value = .Value + 1
                    End With
                Else
                    Beep()
                    lblKeyCode.Text = Col
                End If
            Else
                ' An unmapped key (column 0) beeps and shows 0 in lblKeyCode.
                Beep()
                lblKeyCode.Text = Col
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns 1 for column -9; any other column falls through and returns the Short default 0.
    ''' </summary>
    Private Function fnApprNum(ByVal Col As Short) As Short
        Select Case Col
            Case -9 : fnApprNum = 1
        End Select
    End Function

    ''' <summary>
    ''' Applies the rate the slider already shows. The slider value is twice the rate, so 3 gives
    ''' 1.5x and the text "1.5x".
    ''' </summary>
    Private Sub SetPlaybackSpeed()
        Dim VideoSpeed As Double
        Dim ScrollVal As Double

        ScrollVal = sldrPlaybackSpeed.Value
        VideoSpeed = ScrollVal / 2
        Call SetVideoPlaybackRate(VideoSpeed)
        sldrPlaybackSpeed.Value = ScrollVal
        ' Str puts a leading space before positive numbers, and Trim removes it before "x" is
        ' added.
        txtPlaybackSpeed.Text = Trim(Str(VideoSpeed)) & "x"
    End Sub

    ''' <summary>
    ''' Lowers the slider one step, which is 0.5x, and keeps it at 1 or more, so the slowest rate is
    ''' 0.5x. For example, 2 becomes 1 and the rate becomes 0.5x.
    ''' </summary>
    Private Sub SlowVideo()
        Dim VideoSpeed As Double
        Dim ScrollVal As Double


        ScrollVal = sldrPlaybackSpeed.Value
        ScrollVal = ScrollVal - 1
        If ScrollVal <= 1 Then ScrollVal = 1
        VideoSpeed = ScrollVal / 2
        Call SetVideoPlaybackRate(VideoSpeed)
        sldrPlaybackSpeed.Value = ScrollVal
        txtPlaybackSpeed.Text = Trim(Str(VideoSpeed)) & "x"
    End Sub

    ''' <summary>
    ''' Raises the slider one step and caps it at 40, so the fastest rate is 20x. For example, 39
    ''' becomes 40 and gives 20x.
    ''' </summary>
    Private Sub SpeedVideo()
        Dim VideoSpeed As Double
        Dim ScrollVal As Double

        ScrollVal = sldrPlaybackSpeed.Value
        ScrollVal = ScrollVal + 1
        If ScrollVal >= 40 Then ScrollVal = 40
        VideoSpeed = ScrollVal / 2
        Call SetVideoPlaybackRate(VideoSpeed)
        sldrPlaybackSpeed.Value = ScrollVal
        txtPlaybackSpeed.Text = Trim(Str(VideoSpeed)) & "x"
    End Sub

    ''' <summary>
    ''' gbStudyStarted picks the direction. Starting hides Export and Save and resumes the video.
    ''' Stopping pauses playback, shows those buttons again and saves the study with
    ''' SavePCTASStudy(True).
    ''' </summary>
    Private Sub UpdateStartStopStatus()
        Call ShowStatusMessage(0)
        If gbStudyStarted = False Then
            btnExport.Visible = False
            btnSave.Visible = False
            btnStartStudy.Text = "Stop"
            btnStartStudy.BackColor = Color.LightPink
            btnPlayPause.Text = "PAUSE"
            gbStudyStarted = True
            Call ResumeVideo()
        Else
            ' Pauses only when the player reports it is playing, so a stop never starts a paused
            ' video.
            If AxVLC.playlist.isPlaying Then Call TogglePauseVideo()
            btnExport.Visible = True
            btnSave.Visible = True
            btnStartStudy.Text = "Start"
            btnStartStudy.BackColor = Color.LightGreen
            btnPlayPause.Text = "PLAY"
            gbStudyStarted = False
            gbVideoIsPlaying = False
            Call SavePCTASStudy(True)
        End If
    End Sub

    ''' <summary>
    ''' Seeks to a clock time. With several files, SecsSinceMidnite(i) holds the total length of
    ''' files 1 to i, so lengths 600 and 900 give 0, 600 and 1500. The target is then placed in the
    ''' first file whose running end reaches it.
    ''' </summary>
    Private Sub SetCurPosition(ByVal sTimeToSet As String)
        Dim NewPosMillisecs As Long
        Dim dVideoTime As Date
        Dim NumSecsSinceMidnite As Long
        Dim nSec0, nSec1 As Long
        Dim i As Short
        Dim SecsSinceMidnite() As Integer


        'if there is more than 1 file in the playlist then find correct movie file
        If PL.NumFilesInPlaylist > 1 Then

            'determine total num secs of play list
            gTotNumSecs = 0
            ' Index 0 stays 0, so the start offset of file i is always SecsSinceMidnite(i - 1),
            ' including the first file.
            ReDim SecsSinceMidnite(PL.NumFilesInPlaylist) 'Num of movie files
            SecsSinceMidnite(0) = 0


            For i = 1 To PL.NumFilesInPlaylist
                gTotNumSecs = gTotNumSecs + PL.VideoLength(i)
                SecsSinceMidnite(i) = gTotNumSecs
            Next

            ' fnNumSecsSinceMidnite returns -1 for text it cannot read as a time.
            NumSecsSinceMidnite = fnNumSecsSinceMidnite(sTimeToSet)
            If NumSecsSinceMidnite = -1 Then Beep() : MsgBox("Please Enter a Valid Time.") : Exit Sub


            'Determine if new position is > than total # of tape secs
            dVideoTime = DateAdd("s", gTotNumSecs, gdOrigStartTime)
            ' nSec0 and nSec1 are the playlist's start and end in seconds since midnight; the
            ' target must fall between them.
            nSec0 = fnNumSecsSinceMidnite(CStr(gdOrigStartTime))
            nSec1 = fnNumSecsSinceMidnite(CStr(dVideoTime))
            ' In a study that runs past midnight, a time before its start is on the next day.
            If NumSecsSinceMidnite < nSec0 Then NumSecsSinceMidnite = NumSecsSinceMidnite + 86400


            If NumSecsSinceMidnite < nSec0 Or NumSecsSinceMidnite > nSec1 Then
                Beep()
                MsgBox("Time must be between start and end of video")
                Exit Sub
            End If

            'Select Correct Movie File
            i = 1
            Do
                ' Worked case: nSec0 36000, lengths 600 and 900, target 36700. File 1 ends at
                ' 36600, which is too early; file 2 ends at 37500, so the offset is (36700 -
                ' 36600) * 1000 = 100000 ms into file 2.
                If nSec0 + SecsSinceMidnite(i) >= NumSecsSinceMidnite Then
                    NewPosMillisecs = (NumSecsSinceMidnite - (nSec0 + SecsSinceMidnite(i - 1))) * 1000
                    Exit Do
                Else
                    i = i + 1
                End If

            Loop Until i > PL.NumFilesInPlaylist

            'Set New MovieFile
            PL.CurVideoNum = i
            txtFileName.Text = PL.FileName(PL.CurVideoNum)
            AxVLC.playlist.playItem(CInt(PL.VideoID(PL.CurVideoNum)))
            If gbLicensedToNORLAVEXAtlanta Then SetVideoTo16x9()
            MuteAudio()

            ' gbProcessEvents is cleared before the start-time boxes are rewritten, so their
            ' TextChanged handlers do not run CheckIfStartingTimeEntered.
            DelayXSec(0.25)
            gbProcessEvents = False
            ' The start time becomes the clock time at which the chosen file begins.
            gdOrigStartTime = fnSecs2Time(nSec0 + SecsSinceMidnite(i - 1))
            txtStartHr.Text = fn2Places(CStr(DatePart(DateInterval.Hour, gdOrigStartTime)))
            txtStartMin.Text = fn2Places(CStr(DatePart(DateInterval.Minute, gdOrigStartTime)))
            txtStartSec.Text = fn2Places(CStr(DatePart(DateInterval.Second, gdOrigStartTime)))
            gbProcessEvents = True

            UpdateVideoXofY(PL.CurVideoNum, PL.NumFilesInPlaylist)

            ' Applies the slider's rate to the newly loaded item.
            Call SetPlaybackSpeed()
            ' From here the position slider and gNumSecsInStudy cover only the chosen file, not
            ' the whole playlist.
            sldrVideo.Maximum = PL.VideoLength(i)
            gNumSecsInStudy = PL.VideoLength(i)
            Beep()
            Application.DoEvents()
            ' The pause toggle leaves the new item paused, and gbVideoIsPlaying records that
            ' before the seek.
            AxVLC.playlist.togglePause()
            gbVideoIsPlaying = False
            DelayXSec(0.25)
            Call SetCurVideoPosition(NewPosMillisecs)
            lblVideoTime.Text = txtSetCurPos.Text
            sldrVideo.Value = fnVideoTime()

        Else
            'One file in playlist
            NumSecsSinceMidnite = fnNumSecsSinceMidnite(sTimeToSet)

            If NumSecsSinceMidnite = -1 Then Beep() : MsgBox("Please Enter a Valid Time.") : Exit Sub

            ' A single file spans gNumSecsInStudy seconds from gdOrigStartTime.
            gTotNumSecs = gNumSecsInStudy
            dVideoTime = DateAdd("s", gTotNumSecs, gdOrigStartTime)
            nSec0 = fnNumSecsSinceMidnite(CStr(gdOrigStartTime))
            nSec1 = fnNumSecsSinceMidnite(CStr(dVideoTime))
            ' In a study that runs past midnight, a time before its start is on the next day.
            If NumSecsSinceMidnite < nSec0 Then NumSecsSinceMidnite = NumSecsSinceMidnite + 86400


            If NumSecsSinceMidnite < nSec0 Or NumSecsSinceMidnite > nSec1 Then
                Beep()
                MsgBox("Time must be between start and end of video")
                Exit Sub
            End If

            ' The offset comes from the original start time and is converted to milliseconds for
            ' the seek.
            NewPosMillisecs = fnNumSecsFromOrigTime(sTimeToSet) * 1000

            Call SetCurVideoPosition(NewPosMillisecs)
            lblVideoTime.Text = txtSetCurPos.Text

            sldrVideo.Value = fnVideoTime()

        End If


    End Sub

    Private Sub timUpdateVideo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timUpdateVideo.Tick
        Call UpdateVideoStats()
    End Sub

    ''' <summary>
    ''' Toggles playback and flips gbVideoIsPlaying. The button caption names the action the next
    ''' click will take.
    ''' </summary>
    Private Sub btnPlayPause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPlayPause.Click
        Call TogglePauseVideo()
        If gbVideoIsPlaying Then
            btnPlayPause.Text = "PLAY"
            gbVideoIsPlaying = False
        Else
            btnPlayPause.Text = "PAUSE"
            gbVideoIsPlaying = True
        End If
        ' Focus moves off this button to the Start/Stop button.
        btnStartStudy.Focus()
    End Sub

    Private Sub btnReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnReset.Click
        Call ResetVideo()
        btnStartStudy.Focus()
    End Sub

    Private Sub btnSetCurPos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSetCurPos.Click
        Call SetCurPosition(txtSetCurPos.Text)
    End Sub

    Private Sub btnStartStudy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnStartStudy.Click
        Call UpdateStartStopStatus()
    End Sub

    Private Sub btnExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExport.Click
        ' A licence flag selects the dual-row-bank export form instead of the template export
        ' form.
        If gbLicensedToNORLAVEXAtlanta Then
            frmExportDualRowBank.ShowDialog()
        Else
            frmExportTurnDX1Template.ShowDialog()
        End If
    End Sub

    Private Sub btnReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnReport.Click
        frmReportOptions.ShowDialog()
    End Sub

    Private Sub btnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSave.Click
        ' Saves the study with False, where stopping a study passes True.
        Call SavePCTASStudy(False)
    End Sub

    Private Sub btnExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The zoom is the slider value divided by 10, and the window is 600 by 800 times that factor.
    ''' For example, 15 gives 1.5, a 900 by 1200 window and the text "1.5".
    ''' </summary>
    Private Sub sldrZoom_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sldrZoom.Scroll
        Dim VideoWidth, VideoHeight As Long

        Dim fZoomFactor As Single
        Dim ScrollVal As Integer

        ScrollVal = sldrZoom.Value

        fZoomFactor = ScrollVal / 10
        VideoWidth = 600 * fZoomFactor
        VideoHeight = 800 * fZoomFactor


        Call SetVideoWindowSize(VideoWidth, VideoHeight)
        txtZoomFactor.Text = Format(fZoomFactor, "#.#")


    End Sub

    Private Sub sldrVideo_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sldrVideo.Scroll

    End Sub

    ''' <summary>
    ''' Same steps as SetPlaybackSpeed: the rate is half the slider value.
    ''' </summary>
    Private Sub sldrPlaybackSpeed_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sldrPlaybackSpeed.Scroll
        Dim VideoSpeed As Double
        Dim ScrollVal As Double

        ScrollVal = sldrPlaybackSpeed.Value
        VideoSpeed = ScrollVal / 2
        Call SetVideoPlaybackRate(VideoSpeed)
        sldrPlaybackSpeed.Value = ScrollVal
        txtPlaybackSpeed.Text = Trim(Str(VideoSpeed)) & "x"
    End Sub

    Private Sub txtStartSec_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartSec.TextChanged
        ' All three start-time boxes re-check the entered start only while gbProcessEvents is
        ' True. SetCurPosition clears it while it writes them.
        If gbProcessEvents Then Call CheckIfStartingTimeEntered()
    End Sub

    Private Sub txtStartMin_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartMin.TextChanged
        If gbProcessEvents Then Call CheckIfStartingTimeEntered()
    End Sub

    Private Sub txtStartHr_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartHr.TextChanged
        If gbProcessEvents Then Call CheckIfStartingTimeEntered()
    End Sub

    Private Sub chkSB_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSB.CheckedChanged
        ' Every approach, option, bank and interval control below calls CheckIfStudyReadyToStart
        ' under the same gbProcessEvents guard.
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkSWB_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSWB.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkWB_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkWB.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkNWB_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNWB.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkNB_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNB.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkSEB_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSEB.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkNEB_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNEB.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkEB_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEB.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkUTurns_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub


    Private Sub chkApprOpt1_CheckedChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkApprOpt1.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkApprOpt2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkApprOpt2.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkApprOpt3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkApprOpt3.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkApprOpt4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkApprOpt4.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkBank1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBank1.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub chkBank2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBank2.CheckedChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub cmbStudyInterval_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbStudyInterval.SelectedIndexChanged
        If gbProcessEvents Then Call CheckIfStudyReadyToStart()
    End Sub

    Private Sub pnlVideo_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs)
        Call ResetVideo()
    End Sub

    ''' <summary>
    ''' Reads the template file in a fixed line order: name, notes, eight approach start columns,
    ''' four bank titles, four approach option titles, and movements per approach. Row lines follow
    ''' until end of file or a row with grid column 0. Each row is parsed into TP, written to the
    ''' grid header and stored in the key lookup tables.
    ''' </summary>
    Private Sub LoadTemplateParms()



        'set starting col
        ReDim TP.StartCol(8)
        ' TP is reset first, so flags and counts from an earlier template do not carry over.
        ' StartCol(8) allows indices 0 to 8.
        TP.KeyboardKey = 0
        TP.NumBanks = 0
        TP.NumApprOptions = 0
        TP.bEnableSB = False
        TP.bEnableSWB = False
        TP.bEnableWB = False
        TP.bEnableNWB = False
        TP.bEnableNB = False
        TP.bEnableNEB = False
        TP.bEnableEB = False
        TP.bEnableSEB = False

        Dim inFile As FileStream = Nothing
        Dim inStream As StreamReader = Nothing
        Try
            Dim sInputFileName As String = ""
            Dim sTemplateFilePath As String = ""
            Dim sNextItem As String
            Dim Row As Short
            Dim KeyCodeChar As Short

            ' Keyboard input reads a .kpt file named after the keyboard assignment table; every
            ' other mode reads a .tpt file named after the current template.
            If SYS.DataInputMode = cCOUNTpadInput Then
                sInputFileName = ".tpt"
                sTemplateFilePath = SYS.TemplateFilePath & SYS.CurrentTemplateName & sInputFileName
            ElseIf SYS.DataInputMode = cKeyboardInput Then
                sInputFileName = ".kpt"
                sTemplateFilePath = SYS.TemplateFilePath & SYS.CurrentKBAssigmentTable & sInputFileName
            Else
                sInputFileName = ".tpt"
                sTemplateFilePath = SYS.TemplateFilePath & SYS.CurrentTemplateName & sInputFileName
            End If

            ' FileMode.Open raises an error when the file does not exist, and the Catch below
            ' reports it.
            inFile = New FileStream(sTemplateFilePath, IO.FileMode.Open)
            inStream = New StreamReader(inFile)

            TP.sTemplateName = inStream.ReadLine
            TP.sTemplateNotes = inStream.ReadLine

            sNextItem = inStream.ReadLine
            ' "-1" leaves that approach disabled. Any other value enables it and must convert with
            ' CInt, or the Catch reports the error.
            If sNextItem <> "-1" Then TP.bEnableSB = True : TP.StartCol(cSB) = CInt(sNextItem)
            sNextItem = inStream.ReadLine
            If sNextItem <> "-1" Then TP.bEnableSWB = True : TP.StartCol(cSWB) = CInt(sNextItem)
            sNextItem = inStream.ReadLine
            If sNextItem <> "-1" Then TP.bEnableWB = True : TP.StartCol(cWB) = CInt(sNextItem)
            sNextItem = inStream.ReadLine
            If sNextItem <> "-1" Then TP.bEnableNWB = True : TP.StartCol(cNWB) = CInt(sNextItem)
            sNextItem = inStream.ReadLine
            If sNextItem <> "-1" Then TP.bEnableNB = True : TP.StartCol(cNB) = CInt(sNextItem)
            sNextItem = inStream.ReadLine
            If sNextItem <> "-1" Then TP.bEnableNEB = True : TP.StartCol(cNEB) = CInt(sNextItem)
            sNextItem = inStream.ReadLine
            If sNextItem <> "-1" Then TP.bEnableEB = True : TP.StartCol(cEB) = CInt(sNextItem)
            sNextItem = inStream.ReadLine
            If sNextItem <> "-1" Then TP.bEnableSEB = True : TP.StartCol(cSEB) = CInt(sNextItem)

            TP.sBank0Title = inStream.ReadLine
            ' Only titles other than "None" count toward NumBanks, which sets the rows per
            ' interval. "Cars", "Trucks", "None", "None" give 2.
            If TP.sBank0Title <> "None" Then TP.NumBanks = TP.NumBanks + 1
            TP.sBank1Title = inStream.ReadLine
            If TP.sBank1Title <> "None" Then TP.NumBanks = TP.NumBanks + 1
            TP.sBank2Title = inStream.ReadLine
            If TP.sBank2Title <> "None" Then TP.NumBanks = TP.NumBanks + 1
            TP.sBank3Title = inStream.ReadLine
            If TP.sBank3Title <> "None" Then TP.NumBanks = TP.NumBanks + 1

            TP.sAppOpt1Title = inStream.ReadLine
            If TP.sAppOpt1Title <> "None" Then TP.NumApprOptions = TP.NumApprOptions + 1
            TP.sAppOpt2Title = inStream.ReadLine
            If TP.sAppOpt2Title <> "None" Then TP.NumApprOptions = TP.NumApprOptions + 1
            TP.sAppOpt3Title = inStream.ReadLine
            If TP.sAppOpt3Title <> "None" Then TP.NumApprOptions = TP.NumApprOptions + 1
            TP.sAppOpt4Title = inStream.ReadLine
            If TP.sAppOpt4Title <> "None" Then TP.NumApprOptions = TP.NumApprOptions + 1
            ' Val returns 0 for a line that does not begin with a number.
            TP.NumMovementsPerAppr = Val(inStream.ReadLine)

            ' Controls and grid are set up from the header values before any row line is applied.
            Call InitTemplateControls(False)
            Call InitTurnGrid(False)
            Row = 0
            Do While Not inStream.EndOfStream
                TP.sRowData = inStream.ReadLine

                ' A blank line still advances Row, so later rows keep their positions.
                If TP.sRowData <> "" Then
                    Call ParseRowLine(TP.sRowData)
                    ' A grid column of 0 ends reading; the lines after it are ignored.
                    If TP.GridCol Then
                        Call UpdateTurnDataGrid(Row)
                        'store variable number and col for fast access when
                        'entering data
                        KeyCodeChar = Asc(TP.KeyboardKey)
                        gArrayBank(KeyCodeChar) = TP.Bank
                        gArrayCol(KeyCodeChar) = TP.GridCol
                        Row = Row + 1
                    Else
                        Exit Do
                    End If
                Else
                    Row = Row + 1
                End If
            Loop

            inStream.Close()
            inFile.Close()
            inFile.Dispose()
            inStream.Dispose()
        Catch
            ' Any read or parse error shows its message, releases the stream and file, and leaves.
            ' TP keeps whatever was read before the error.
            MsgBox(Err.Description)
            If inStream IsNot Nothing Then inStream.Dispose()
            If inFile IsNot Nothing Then inFile.Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Splits one comma-separated row into key number, keyboard key, movement title, grid column,
    ''' bank, leg in and leg out. "12,a,Left Turn,5,1,2,3" gives 12, "a", "Left Turn", 5, 1, 2 and
    ''' 3.
    ''' </summary>
    Private Sub ParseRowLine(ByVal sRowLine As String)
        Dim StartPosition As Short
        Dim NextCommaPos As Short
        Dim LineLen As Short
        Dim sNextItem As String = ""


        sRowLine = Trim(sRowLine)

        StartPosition = 1
        NextCommaPos = InStr(StartPosition, sRowLine, ",") 'get the position of the next comma
        ' If a comma is missing, InStr returns 0, the length becomes negative and Mid raises an
        ' error, which LoadTemplateParms catches.
        TP.KeyNum = CInt(Mid(sRowLine, StartPosition, NextCommaPos - StartPosition)) 'extract the next item
        StartPosition = NextCommaPos + 1 'get the beginning spot for the next item

        NextCommaPos = InStr(StartPosition, sRowLine, ",") 'get the position of the next comma
        TP.KeyboardKey = Mid(sRowLine, StartPosition, NextCommaPos - StartPosition) 'extract the next item
        StartPosition = NextCommaPos + 1 'get the beginning spot for the next item

        NextCommaPos = InStr(StartPosition, sRowLine, ",") 'get the position of the next comma
        TP.MovementTitle = Mid(sRowLine, StartPosition, NextCommaPos - StartPosition) 'extract the next item
        StartPosition = NextCommaPos + 1 'get the beginning spot for the next item

        NextCommaPos = InStr(StartPosition, sRowLine, ",") 'get the position of the next comma
        TP.GridCol = CInt(Mid(sRowLine, StartPosition, NextCommaPos - StartPosition)) 'extract the next item
        StartPosition = NextCommaPos + 1 'get the beginning spot for the next item

        NextCommaPos = InStr(StartPosition, sRowLine, ",") 'get the position of the next comma
        TP.Bank = CInt(Mid(sRowLine, StartPosition, NextCommaPos - StartPosition)) 'extract the next item
        StartPosition = NextCommaPos + 1 'get the beginning spot for the next item

        NextCommaPos = InStr(StartPosition, sRowLine, ",") 'get the position of the next comma
        TP.LegIn = CInt(Mid(sRowLine, StartPosition, NextCommaPos - StartPosition)) 'extract the next item

        LineLen = Len(sRowLine)
        ' Leg out is only the last character of the line, so it must be a single digit.
        TP.LegOut = CInt(Mid(sRowLine, LineLen, 1))

        ' The comma separates fields, so the template writes "<" for a comma key and ">" for a
        ' period key, and they are turned back here.
        If TP.KeyboardKey = "<" Then TP.KeyboardKey = ","
        If TP.KeyboardKey = ">" Then TP.KeyboardKey = "."
    End Sub

    ''' <summary>
    ''' Labels the movement's column header. When keyboard keys are shown, it writes the key into
    ''' row TP.Bank of that column, using the bank in place of the Row argument.
    ''' </summary>
    Private Sub UpdateTurnDataGrid(ByVal Row As Short)
        Dim Col As Short
        Dim Cell As FarPoint.Win.Spread.Cell

        With vaTurn2Data.ActiveSheet
            'update title
            .ColumnHeader.Columns(TP.GridCol).Label = TP.MovementTitle

            If gbShowKeyboardKeys Then
                'update keyboard key
                Row = TP.Bank
                Col = TP.GridCol
                Cell = .Cells(Row, Col)
                Cell.Text = TP.KeyboardKey
            End If
        End With
    End Sub

End Class
