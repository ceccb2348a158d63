' Lets the user edit settings held in the shared SYS object. Load copies SYS values into the
' controls, and SavePreferences copies them back. The folder buttons write SYS as soon as a folder
' is picked, so those changes stay in SYS even if the form is cancelled. OK checks the numeric
' fields, writes SYS, calls SaveSystemSettings and returns to frmStartupCP; Cancel returns to
' frmStartupCP without saving.
Option Strict Off
Option Explicit On
Public Class frmPreferences2
    ''' <summary>
    ''' Set True only while Load fills the controls from SYS.
    ''' </summary>
    Private gbSkipEvent As Boolean
    Private Sub frmPreferences2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gbSkipEvent = True
        LoadPreferences()
        gbSkipEvent = False
        ' The report-title frame is shown only when gbEnableReports is set.
        frCurrentRepTitles.Visible = gbEnableReports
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

        ' Each time the form loads, dual-monitor mode in SYS is switched off, whatever value was
        ' stored before.
        SYS.DualMonitorModeEnabled = False
        frEnabledTemplates.Visible = True
        frDefaultTemplate.Visible = True
        chkTemCOUNTpad.Checked = SYS.TemCOUNTpadEnabled
        chkTemCPClassifier.Checked = SYS.TemCPClassifierEnabled
        chkTemCPFlex.Checked = SYS.TemCPFlexEnabled
        chkTemCPVehCount14.Checked = SYS.TemCPVehCount14Enabled
        chkTempGap.Checked = SYS.TemCPGapEnabled
        txtCurDefaultTemplate.Text = SYS.CurrentTemplateName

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
        ' CInt rounds decimal text, so "1366.6" becomes 1367. Text that cannot be converted throws
        ' here, which is why btnOk runs ScreenValuesValid before calling this.
        SYS.ScreenWidthResolution = CInt(txtScreenWidth.Text)
        SYS.ScreenHeightResolution = CInt(txtScreenHeight.Text)
        SYS.VideoAspectRatio = CDbl(txtVideoAspectRatio.Text)

        ' Widths below 1400 set the laptop flag. For example, 1366 sets it to True and 1920 sets
        ' it to False.
        If SYS.ScreenWidthResolution < 1400 Then
            gbLaptopFormFactor = True
        Else
            gbLaptopFormFactor = False
        End If
        ' Every save sets the input mode to cXK80CPInput, whatever the controls show.
        SYS.DataInputMode = cXK80CPInput
        SYS.TemCOUNTpadEnabled = chkTemCOUNTpad.Checked
        SYS.TemCPClassifierEnabled = chkTemCPClassifier.Checked
        SYS.TemCPFlexEnabled = chkTemCPFlex.Checked
        SYS.TemCPVehCount14Enabled = chkTemCPVehCount14.Checked
        SYS.TemCPGapEnabled = chkTempGap.Checked

        SYS.ReportTitle1 = txtReportTitle1.Text
        SYS.ReportTitle2 = txtReportTitle2.Text
        SYS.ReportTitle3 = txtReportTitle3.Text
        SYS.DateFormat = cmbDateFormat.Text

    End Sub
    Private Sub btnEditPCTASPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPCTASPath.Click
        diaFolder.SelectedPath = SYS.PCTASFilePath

        If diaFolder.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A backslash is added so the stored path ends with a separator. SYS is updated right
            ' away, before OK is pressed.
            SYS.PCTASFilePath = diaFolder.SelectedPath & "\"
            txtPCTASPath.Text = SYS.PCTASFilePath
        End If
    End Sub
    Private Sub btnEditXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditXLS.Click
        diaFolder.SelectedPath = SYS.StudyFilePath

        If diaFolder.ShowDialog = Windows.Forms.DialogResult.OK Then
            SYS.StudyFilePath = diaFolder.SelectedPath & "\"
            txtXLSPath.Text = SYS.StudyFilePath
        End If
    End Sub
    Private Sub btnEditPetraPro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditPetraPro.Click
        diaFolder.SelectedPath = SYS.PetraProFilePath

        If diaFolder.ShowDialog = Windows.Forms.DialogResult.OK Then
            SYS.PetraProFilePath = diaFolder.SelectedPath & "\"
            txtPetraProPath.Text = SYS.PetraProFilePath
        End If
    End Sub

    Private Sub btnEditVideoPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditVideoPath.Click
        diaFolder.SelectedPath = SYS.VideoFilePath

        If diaFolder.ShowDialog = Windows.Forms.DialogResult.OK Then
            SYS.VideoFilePath = diaFolder.SelectedPath & "\"
            txtVideoFilesPath.Text = SYS.VideoFilePath
        End If
    End Sub

    Private Sub btnCurWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurWidth.Click
        ' CheckScreenResolution refreshes the global resolution values; only the width is copied
        ' into the box.
        Call CheckScreenResolution()
        txtScreenWidth.Text = gScreenWidthResolution
    End Sub
    Private Sub btnCurHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurHeight.Click
        Call CheckScreenResolution()
        txtScreenHeight.Text = gScreenHeightResolution
    End Sub
    Private Sub btnSelectNewTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectNewTemplate.Click
        ' Control edits are written to SYS first, so the template selector sees them. The new
        ' SYS.CurrentTemplateName is read back after the selector closes.
        Call SavePreferences()
        frmSelectTemplate.ShowDialog()
        txtCurDefaultTemplate.Text = SYS.CurrentTemplateName
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The width, height and ratio are checked first so that SavePreferences cannot throw on
        ' bad text; the form stays open when they fail.
        If Not ScreenValuesValid() Then
            MsgBox("Please enter numeric values for the screen width, height and video aspect ratio.")
            Exit Sub
        End If
        ' SYS is filled from the controls before SaveSystemSettings runs, so the new values are
        ' the ones saved.
        SavePreferences()
        SaveSystemSettings()
        Me.Close()
        Me.Dispose()
        ' This shows the startup form modally, so this handler does not return until that form
        ' closes.
        frmStartupCP.ShowDialog()
    End Sub
    ''' <summary>
    ''' Runs the same conversions as SavePreferences and discards the results. For example, "abc"
    ''' throws InvalidCastException and "99999999999" throws OverflowException; both give False. Any
    ''' other exception is not caught here.
    ''' </summary>
    Private Function ScreenValuesValid() As Boolean
        Try
            Dim w As Integer = CInt(txtScreenWidth.Text)
            Dim h As Integer = CInt(txtScreenHeight.Text)
            Dim r As Double = CDbl(txtVideoAspectRatio.Text)
            Return True
        Catch ex As InvalidCastException
            Return False
        Catch ex As OverflowException
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Edits in the controls are dropped, but folder paths already picked are still in SYS.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
        frmStartupCP.ShowDialog()
    End Sub
End Class
