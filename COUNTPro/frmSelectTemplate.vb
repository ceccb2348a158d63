''' <summary>
''' Picks the default template. The list holds the COUNTpad templates enabled in the preferences,
''' or, in keyboard input mode, the keyboard templates. Ok stores the choice in
''' SYS.CurrentTemplateName and, in keyboard mode, also in SYS.CurrentKBAssigmentTable. Cancel
''' leaves SYS unchanged. Nothing is saved to disk here; the preferences' Ok does that.
''' </summary>
Public Class frmSelectTemplate

    Private Sub frmSelectTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadTemplateList()
        If lstTemplates.SelectedIndex >= 0 Then
            Call ShowStatusMessage(2)
        Else
            Call ShowStatusMessage(1)
        End If
    End Sub

    ''' <summary>
    ''' The names are the ones that frmStartup2Old's Ok and fnDataInputMode test, and must match
    ''' them exactly.
    ''' </summary>
    Private Sub LoadTemplateList()
        Dim sCurrent As String

        lstTemplates.Items.Clear()

        If SYS.DataInputMode = cKeyboardInput Then
            ' Keyboard templates have no enable setting in the preferences.
            frTemplates.Text = "Keyboard Templates"
            lstTemplates.Items.Add("Turn Count KBBasic1")
            lstTemplates.Items.Add("Turn Count KBDualRow1")
            lstTemplates.Items.Add("Turn Count KBErgo")
            lstTemplates.Items.Add("Turn Count KBQuattro")
            lstTemplates.Items.Add("Vehicle Count KB1")
            lstTemplates.Items.Add("Vehicle Count KB4")
            lstTemplates.Items.Add("Vehicle Count KB14")
            sCurrent = SYS.CurrentKBAssigmentTable
        Else
            If SYS.TemCOUNTpadEnabled Then lstTemplates.Items.Add("Turn Count COUNTpad")
            If SYS.TemCPClassifierEnabled Then lstTemplates.Items.Add("Turn Count CPClassifier")
            If SYS.TemCPFlexEnabled Then lstTemplates.Items.Add("Turn Count CPFlex")
            If SYS.TemCPLiteEnabled Then lstTemplates.Items.Add("Turn Count CPLite")
            If SYS.TemCPErgoEnabled Then lstTemplates.Items.Add("Turn Count CPErgo")
            If SYS.TemDualRowBank1Enabled Then lstTemplates.Items.Add("Turn Count DualRowBank1")
            If SYS.TemCPVehCount14Enabled Then lstTemplates.Items.Add("Vehicle Count CP14")
            If SYS.TemCPGapEnabled Then lstTemplates.Items.Add("Gap Study CP")
            sCurrent = SYS.CurrentTemplateName
        End If

        ' The current template starts selected when it is in the list.
        lstTemplates.SelectedIndex = lstTemplates.Items.IndexOf(sCurrent)
    End Sub

    Private Sub lstTemplates_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTemplates.SelectedIndexChanged
        If lstTemplates.SelectedIndex >= 0 Then Call ShowStatusMessage(2)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim sTemplateName As String

        If lstTemplates.SelectedIndex < 0 Then
            Beep()
            Call ShowStatusMessage(1)
            Exit Sub
        End If

        sTemplateName = CStr(lstTemplates.SelectedItem)

        ' A keyboard template is also stored as the keyboard assignment table, which is the name
        ' the keyboard-mode study forms read (as frmStartup2Old does in keyboard mode).
        SYS.CurrentTemplateName = sTemplateName
        If SYS.DataInputMode = cKeyboardInput Then
            SYS.CurrentKBAssigmentTable = sTemplateName
        End If

        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ShowStatusMessage(ByVal MsgNum As Short)
        Dim sStatus As String
        Select Case MsgNum
            Case 1
                If lstTemplates.Items.Count = 0 Then
                    sStatus = "No templates are enabled in the preferences."
                Else
                    sStatus = "Select the default template."
                End If
            Case 2
                sStatus = "Click Ok to use the selected template."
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
