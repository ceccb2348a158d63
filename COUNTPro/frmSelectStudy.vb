''' <summary>
''' Picks a saved study (.pct) from SYS.PCTASFilePath, or from another folder through Browse, fills
''' SP from it and then opens either the study's counting form or, when SP.ReportModeSelected is
''' set, the report options.
''' </summary>
Public Class frmSelectStudy

    ''' <summary>
    ''' The title follows SP.ReportModeSelected, and the status line depends on whether
    ''' LoadStudyList found any study to pre-select.
    ''' </summary>
    Private Sub frmSelectStudy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If SP.ReportModeSelected Then
            Me.Text = "Select Study for Reports"
        Else
            Me.Text = "Select Study to Continue"
        End If

        Call LoadStudyList()
        ' LoadStudyList selects index 0 whenever it lists at least one file, so a negative index
        ' here means the folder gave no studies.
        If lstStudies.SelectedIndex >= 0 Then
            Call ShowStatusMessage(2)
        Else
            Call ShowStatusMessage(1)
        End If
    End Sub

    ''' <summary>
    ''' Fills the list with the .pct file names (name only) found in SYS.PCTASFilePath. A missing
    ''' or unreadable folder gives an empty list.
    ''' </summary>
    Private Sub LoadStudyList()
        Dim sFiles() As String
        Dim sF As String

        lstStudies.Items.Clear()
        txtPCTASPath.Text = SYS.PCTASFilePath

        Try
            ' An empty path or a missing folder skips the search and leaves the list empty.
            If SYS.PCTASFilePath <> "" AndAlso System.IO.Directory.Exists(SYS.PCTASFilePath) Then
                sFiles = System.IO.Directory.GetFiles(SYS.PCTASFilePath, "*.pct")
                ' The full paths are sorted, and because they all share one folder this orders the
                ' list by file name.
                Array.Sort(sFiles)
                For Each sF In sFiles
                    ' Windows also matches longer extensions such as .pctas to *.pct; only .pct
                    ' files are listed.
                    If LCase(System.IO.Path.GetExtension(sF)) = ".pct" Then
                        lstStudies.Items.Add(System.IO.Path.GetFileName(sF))
                    End If
                Next
            End If
        Catch ex As Exception
            ' Names added before the failure are dropped too, so a partial list is never shown.
            lstStudies.Items.Clear()
        End Try

        ' Setting the index raises lstStudies_SelectedIndexChanged, which shows status message 2.
        If lstStudies.Items.Count > 0 Then lstStudies.SelectedIndex = 0
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim sFileName As String

        OpenFileDialog1.InitialDirectory = SYS.PCTASFilePath
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Filter = "COUNTpro Study Files|*.pct"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            sFileName = OpenFileDialog1.FileName
            If Len(sFileName) = 0 Then Exit Sub

            ' The folder the user browsed to becomes the study folder, with a trailing backslash.
            SYS.PCTASFilePath = fnPathName(sFileName)
            Call LoadStudyList()

            ' The list has just been rebuilt from the browsed folder, so the chosen file is picked
            ' out among those names.
            lstStudies.SelectedItem = System.IO.Path.GetFileName(sFileName)
            Call ShowStatusMessage(2)
        End If
    End Sub

    Private Sub lstStudies_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstStudies.SelectedIndexChanged
        If lstStudies.SelectedIndex >= 0 Then Call ShowStatusMessage(2)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim sMsg As String

        If lstStudies.SelectedIndex < 0 Then
            Beep()
            Call ShowStatusMessage(1)
            Exit Sub
        End If

        ' Only the file name is stored, and the full path is built by appending it to
        ' SYS.PCTASFilePath, which relies on that path ending in a backslash.
        SP.PCTASFilename = CStr(lstStudies.SelectedItem)
        ' The flag is set before the read, and it is cleared again on a read failure or an
        ' unsupported type.
        SP.PCTASStudySelected = True

        ' SP is passed itself (not a copy), because ReadPCTASStudyParms also reads SP.StartTime.
        Try
            Call modMain.ReadPCTASStudyParms(SP, SYS.PCTASFilePath & SP.PCTASFilename)
        Catch ex As Exception
            SP.PCTASStudySelected = False
            sMsg = "The study file " & SP.PCTASFilename & " could not be read." & vbCrLf & ex.Message
            MsgBox(sMsg, MsgBoxStyle.Critical, "Select Study")
            Exit Sub
        End Try

        SP.StudyName = fnFileName(SP.PCTASFilename)

        ' Report mode skips the study type check below, so any study that reads successfully can
        ' go to the report options.
        If SP.ReportModeSelected Then
            SP.ReturnFormMode = SP.enumReturnForm.StartupPCT
            ' This form is closed and disposed before the next dialog opens, so it does not stay
            ' open behind it.
            Me.Close()
            Me.Dispose()
            frmReportOptions.ShowDialog()
            Exit Sub
        End If

        ' The empty Case lets the supported types pass, and any other type stops here while this
        ' form is still open. The list must match the types opened by the Select below, or a study
        ' would pass this check and then open no form after this form has closed.
        Select Case SP.StudyType
            Case cTurnCountPad1, cTurnCPClassifier, cTurnCPErgo, cTurnDX1Template, cVehCount1, cGap1
            Case Else
                SP.PCTASStudySelected = False
                sMsg = "The study type (" & SP.StudyType & ") of " & SP.PCTASFilename & " cannot be continued."
                MsgBox(sMsg, MsgBoxStyle.Critical, "Select Study")
                Exit Sub
        End Select

        Me.Close()
        Me.Dispose()

        Select Case SP.StudyType
            Case cTurnCountPad1
                ' In COUNTpad input mode this type opens frmTurnCountPad2, and in every other
                ' input mode it opens frmTurnCountPad3.
                If SYS.DataInputMode = cCOUNTpadInput Then
                    frmTurnCountPad2.ShowDialog()
                Else
                    frmTurnCountPad3.ShowDialog()
                End If
            Case cTurnCPClassifier
                frmTurnCountCPClassifier.ShowDialog()
            Case cTurnCPErgo
                frmTurnCPErgo.ShowDialog()
            Case cTurnDX1Template
                frmTurnDX1Template.ShowDialog()
            Case cVehCount1
                frmVehCount1a.ShowDialog()
            Case cGap1
                frmGapStudyCP.ShowDialog()
        End Select
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel clears the selection flag and returns to the startup form, which is shown
        ' modally.
        SP.PCTASStudySelected = False
        Me.Close()
        Me.Dispose()
        frmStartupCP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Message 1 asks the user to select or browse, and message 2 prompts for Ok. Any other number
    ''' hides the label.
    ''' </summary>
    Private Sub ShowStatusMessage(ByVal MsgNum As Short)
        Dim sStatus As String
        Select Case MsgNum
            Case 1
                sStatus = "Select a study, or click Browse to find one in another folder."
            Case 2
                sStatus = "Click Ok to open the selected study."
            Case Else
                sStatus = ""
        End Select

        If sStatus = "" Then
            lblStatus.Visible = False
            lblStatus.Text = ""
        Else
            lblStatus.Visible = True
            lblStatus.Text = sStatus
        End If
    End Sub

End Class
