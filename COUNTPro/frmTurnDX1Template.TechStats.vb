' Appends one data-entry rate record to a TechStats spreadsheet, lays out and resets the form's
' controls for the current screen, and opens the playlist statistics dialog. UpdateTechStats loads
' the workbook into the vaTechStats Spread control, finds the first blank cell in column 0, fills
' that row with six fields and saves back to the same path. InitControls relies on the SYS screen
' size and video aspect ratio already being set. Its later layout steps read positions set by
' earlier ones, so their order matters.
Imports System.IO
Imports System.Math
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmTurnDX1Template
    Inherits System.Windows.Forms.Form

    Private Sub UpdateTechStats()

        'This subroutine adds a new record (row) to the TechStats Excel file.
        'The TechStats file tracks the RATE of data entry

        Dim b As Boolean
        Dim R As SheetView
        Dim cel As Cell
        Dim cc As Short
        Dim rr As Short
        Dim s As String
        Dim path As String

        ' Windows 7 or later uses the shared public documents folder; older systems keep the file
        ' beside the executable.
        If gUserOs >= cOSIsWin7 Then
            path = "C:\Users\Public\Documents\COUNTpro\TechStats.xls"
        Else
            path = My.Application.Info.DirectoryPath & "\TechStats.xls"
        End If
        b = vaTechStats.OpenExcel(path)

        If b Then
            R = vaTechStats.ActiveSheet

            cc = 0
            ' rr starts at zero and is incremented before the first read, so scanning begins at
            ' row 1 and row 0 is never checked.
            Do
                rr += 1
                cel = R.Cells(rr, cc)
                s = Trim(cel.Text)
                If s = "" Then
                    R.RowCount = rr

                    Exit Do
                End If
            Loop

            R.RowCount = R.RowCount + 1

            cc = 0
            cel = R.Cells(rr, cc)
            cel.Text = SP.TechName

            cc = 1
            cel = R.Cells(rr, cc)
            cel.Text = Format(Now, fnDateMask)


            cc = 2
            cel = R.Cells(rr, cc)
            cel.Text = SP.VideoFileName

            cc = 3
            cel = R.Cells(rr, cc)
            cel.Text = fnVidDurationTime(SP.VideoDuration)

            cc = 4
            cel = R.Cells(rr, cc)
            cel.Text = fnVideoProcessedTime(lblVideoTime.Text)

            cc = 5
            cel = R.Cells(rr, cc)
            ' The timer value is quartered before it is formatted as a time.
            cel.Text = fnSecs2Time(SP.TechTimer / 4)

            R = Nothing

            'Save file
            b = vaTechStats.SaveExcel(path, FarPoint.Win.Spread.Model.IncludeHeaders.None)  'IncludeHeaders.AllHeaders, IncludeHeaders.ColumnHeadersOnly, IncludeHeaders.RowHeadersOnly
            ' Only a failed save is reported; success is silent.
            If b Then
            Else
                Beep()
                MsgBox("Problem saving TechStats Excel file. Contact Tech Support.", MsgBoxStyle.OkOnly)
            End If
        Else
            Beep()
            MsgBox("Problem opening Excel file. Contact Tech Support.", MsgBoxStyle.OkOnly)
        End If

    End Sub


    Private Sub InitControls()

        ' frTechStats is shown only when a debugger is attached.
        If Debugger.IsAttached Then

            gbRunningInIDE = True
        Else
            gbRunningInIDE = False
        End If
        If gbRunningInIDE Then frTechStats.Visible = True Else frTechStats.Visible = False
        gbProcessEvents = False

        ' Screens wider than 1800 pixels get a 20-pixel margin; narrower ones get a 6-pixel
        ' margin.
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


        ' The video panel leaves 245 pixels for the other controls, and its width follows the
        ' aspect ratio. For example, height 800 at ratio 1.78 gives width about 1424.
        pnlVideo.Height = Me.Height - 230 - 15
        pnlVideo.Width = pnlVideo.Height * SYS.VideoAspectRatio

        AxVLC.Width = pnlVideo.Width - 2
        AxVLC.Height = pnlVideo.Height - 2

        sldrVideo.Top = pnlVideo.Top + pnlVideo.Height + 2
        sldrVideo.Width = pnlVideo.Width

        frTurnData.Left = Me.Width - (frTurnData.Width + 20)
        frTurnData.Height = txtFileName.Height + pnlVideo.Height + sldrVideo.Height + 6

        pnlButtons.Top = frTurnData.Height - (pnlButtons.Height + 8)
        vaTurn2Data.Height = frTurnData.Height - 275


        btnExit.Top = Me.Height - (btnExit.Height + 40)
        btnExit.Left = Me.Width - (btnExit.Width + 20)
        lblStatus.Top = btnExit.Top
        lblStatus.Left = frTurnData.Left

        ' If the panel runs into the turn data frame, its width becomes frTurnData.Left minus 4
        ' and its height is recomputed from the aspect ratio. For example, frame Left 1200 gives
        ' width 1196.
        If pnlVideo.Left + pnlVideo.Width > frTurnData.Left Then ' VIDEO PANEL IS LARGER THAN SCREEN CELLS, RESIZE TO FIT 
            pnlVideo.Width = pnlVideo.Width - (pnlVideo.Width - frTurnData.Left + 4)
            pnlVideo.Height = pnlVideo.Width / SYS.VideoAspectRatio
            AxVLC.Width = pnlVideo.Width - 4
            AxVLC.Height = pnlVideo.Height - 4
            sldrVideo.Width = pnlVideo.Width

        End If

        ' If a gap remains, the frame moves to 10 pixels right of the panel and widens to fill the
        ' rest of the form.
        If pnlVideo.Left + pnlVideo.Width < frTurnData.Left Then ' VIDEO PANEL IS SMALLER THAN SCREEN CELLS, RESIZE TO FIT 
            frTurnData.Left = pnlVideo.Left + pnlVideo.Width + 10
            frTurnData.Width = Me.Width - (pnlVideo.Width + 40)

        End If

        ' The status label is pushed right of the video controls. The next step then shortens it
        ' so it ends 4 pixels before the exit button.
        If frVideoControls.Left + frVideoControls.Width > lblStatus.Left Then
            lblStatus.Left = frVideoControls.Left + frVideoControls.Width + 4
        End If

        If lblStatus.Left + lblStatus.Width > btnExit.Left Then
            lblStatus.Width = lblStatus.Width - (lblStatus.Left + lblStatus.Width - btnExit.Left + 4)
        End If

        vaTurn2Data.Top = frStudyInterval.Top + frStudyInterval.Height + 6
        vaTurn2Data.Width = frTurnData.Width - 20

        ' Entry fields and direction, bank and approach options are cleared, and the video and
        ' data frames start hidden.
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
        chkSEB.Checked = False
        chkSWB.Checked = False
        chkNEB.Checked = False
        chkNWB.Checked = False
        chkBank0.Checked = False
        chkBank1.Checked = False
        chkBank2.Checked = False
        chkBank3.Checked = False
        chkApprOpt1.Checked = False
        chkApprOpt2.Checked = False
        chkApprOpt3.Checked = False
        chkApprOpt4.Checked = False

        ' Only keyboard input shows the keyboard assignment table. CountPad and any other mode
        ' show the template name.
        If SYS.DataInputMode = cCOUNTpadInput Then
            lblCurrentTemplate.Text = SYS.CurrentTemplateName
        ElseIf SYS.DataInputMode = cKeyboardInput Then
            lblCurrentTemplate.Text = SYS.CurrentKBAssigmentTable
        Else
            lblCurrentTemplate.Text = SYS.CurrentTemplateName
        End If

        vaTurn2Data.Visible = False
        cmbStudyInterval.Text = "15"

        'Default interval end time = playback time
        DateTimePicker1.Value = Now
    End Sub

    ''' <summary>
    ''' This handler is wired to btnPlaylistInfo despite its name, and it opens the statistics form
    ''' modally.
    ''' </summary>
    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlaylistInfo.Click
        frmPlaylistStats.ShowDialog()

    End Sub

End Class
