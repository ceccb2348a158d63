''' <summary>
''' Shows the program's stored settings in a preferences form and writes the edited values back into
''' the shared SYS settings object. On load, LoadPreferences copies SYS into the controls, and the
''' report-title frame is shown only when gbEnableReports is set. The folder browse buttons update
''' SYS as soon as a folder is picked. OK checks the numeric fields, then calls SavePreferences and
''' SaveSystemSettings. Both OK and Cancel close and dispose the form and then show frmStartupCP
''' modally.
''' </summary>
Public Class frmPreferences
    Dim gbSkipEvent As Boolean

    Private Sub frmPreferences_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' gbSkipEvent is true only while LoadPreferences fills the controls.
        gbSkipEvent = True
        Call LoadPreferences()
        gbSkipEvent = False

        If gbEnableReports = True Then
            frCurrentRepTitles.Visible = True
        Else
            frCurrentRepTitles.Visible = False
        End If

    End Sub

    Private Sub LoadPreferences()
        txtPCTASPath.Text = SYS.PCTASFilePath
        txtPetraProPath.Text = SYS.PetraProFilePath
        txtXLSPath.Text = SYS.StudyFilePath
        txtVideoFilesPath.Text = SYS.VideoFilePath

        chkSaveTempFileAfterInterval.Checked = SYS.SaveTempFileAfterInterval

        txtScreenWidth.Text = SYS.ScreenWidthResolution
        txtScreenHeight.Text = SYS.ScreenHeightResolution
        txtVideoAspectRatio.Text = SYS.VideoAspectRatio
        ' Opening the form always switches dual monitor mode off in SYS, even if the user then
        ' cancels.
        SYS.DualMonitorModeEnabled = False

        txtReportTitle1.Text = SYS.ReportTitle1
        txtReportTitle2.Text = SYS.ReportTitle2
        txtReportTitle3.Text = SYS.ReportTitle3
        cmbDateFormat.Text = SYS.DateFormat


    End Sub

    Private Sub SavePreferences()
        SYS.PCTASFilePath = txtPCTASPath.Text
        SYS.PetraProFilePath = txtPetraProPath.Text
        SYS.StudyFilePath = txtXLSPath.Text
        SYS.VideoFilePath = txtVideoFilesPath.Text

        SYS.SaveTempFileAfterInterval = chkSaveTempFileAfterInterval.Checked
        ' btnOk has already checked that these three fields convert, so these conversions do not
        ' throw when called from there.
        SYS.ScreenWidthResolution = CInt(txtScreenWidth.Text)
        SYS.ScreenHeightResolution = CInt(txtScreenHeight.Text)
        SYS.VideoAspectRatio = CDbl(txtVideoAspectRatio.Text)
        ' A width under 1400 is treated as a laptop: 1366 sets the flag, while 1920 clears it.
        If SYS.ScreenWidthResolution < 1400 Then
            gbLaptopFormFactor = True
        Else
            gbLaptopFormFactor = False
        End If
        ' The input mode and the TemCOUNTpad flag are fixed values that no control on this form
        ' can change.
        SYS.DataInputMode = cXK80CPInput
        SYS.TemCOUNTpadEnabled = True

        SYS.ReportTitle1 = txtReportTitle1.Text
        SYS.ReportTitle2 = txtReportTitle2.Text
        SYS.ReportTitle3 = txtReportTitle3.Text
        SYS.DateFormat = cmbDateFormat.Text
    End Sub


    Private Sub btnEditPCTASPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPCTASPath.Click
        diaFolder.SelectedPath = SYS.PCTASFilePath
        If diaFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A trailing backslash is added so that callers can append a file name directly. SYS
            ' is updated straight away, so Cancel does not undo this change. The other three
            ' browse buttons work the same way.
            SYS.PCTASFilePath = diaFolder.SelectedPath & "\"
            txtPCTASPath.Text = SYS.PCTASFilePath
        End If
    End Sub

    Private Sub btnEditXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditXLS.Click
        diaFolder.SelectedPath = SYS.StudyFilePath
        If diaFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SYS.StudyFilePath = diaFolder.SelectedPath & "\"
            txtXLSPath.Text = SYS.StudyFilePath
        End If
    End Sub

    Private Sub btnEditPetraPro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPetraPro.Click
        diaFolder.SelectedPath = SYS.PetraProFilePath
        If diaFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SYS.PetraProFilePath = diaFolder.SelectedPath & "\"
            txtPetraProPath.Text = SYS.PetraProFilePath
        End If
    End Sub


    Private Sub btnEditVideoPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditVideoPath.Click
        diaFolder.SelectedPath = SYS.VideoFilePath
        If diaFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SYS.VideoFilePath = diaFolder.SelectedPath & "\"
            txtVideoFilesPath.Text = SYS.VideoFilePath
        End If
    End Sub



    Private Sub btnCurWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurWidth.Click
        Call CheckScreenResolution()
        ' CheckScreenResolution is called first so that the global holds the current resolution
        ' before it is copied into the text box.
        txtScreenWidth.Text = gScreenWidthResolution
    End Sub

    Private Sub btnCurHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurHeight.Click
        Call CheckScreenResolution()
        txtScreenHeight.Text = gScreenHeightResolution
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            ' These values are converted only to check them; the locals are discarded. Only cast
            ' and overflow errors are caught, so any other exception still propagates.
            Dim iWidth As Integer = CInt(txtScreenWidth.Text)
            Dim iHeight As Integer = CInt(txtScreenHeight.Text)
            Dim dRatio As Double = CDbl(txtVideoAspectRatio.Text)
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            MsgBox("Screen width, screen height and video aspect ratio must be valid numbers.")
            Exit Sub
        End Try
        Call SavePreferences()
        ' SavePreferences only updates SYS in memory, so SaveSystemSettings has to run after it.
        Call SaveSystemSettings()
        Me.Close()
        Me.Dispose()
        frmStartupCP.ShowDialog()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
        frmStartupCP.ShowDialog()
    End Sub


End Class
