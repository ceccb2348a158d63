' A startup screen where the user picks a study type (turn count or gap study) and then a template
' for it, before moving on to the counting screen. A group box's background colour marks selection
' state: LightGreen means chosen and White means available, while a DarkGray box only beeps when
' clicked. The study buttons position and show a panel, then InitTurnCount or InitGapStudy
' recolours its boxes. Each template's picture and label both call UpdateTemplate, which stores
' the choice in SYS. Ok closes the form and opens the dialog matching SYS.CurrentTemplateName, and
' ShowStatusMessage keeps the status label in step with each stage.
Option Strict Off
Option Explicit On
Public Class frmStartup2Old
    Inherits System.Windows.Forms.Form

    Private Sub frmStartup2Old_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Code 1 has no case in ShowStatusMessage, so it falls to Case Else and the status label
        ' starts hidden.
        Call ShowStatusMessage(1)
    End Sub
    ''' <summary>
    ''' Runs after the turn count panel is shown. It redraws the CP template boxes so that only the
    ''' template already stored in SYS appears selected. Keyboard mode skips the recolouring and
    ''' only updates the status text.
    ''' </summary>
    Private Sub InitTurnCount()
        If SYS.DataInputMode = cCOUNTpadInput Or SYS.DataInputMode = cXK80CPInput Then

            frSelectVehCountCPTemplate.Visible = False
            ' A box is reset to White only when its enabled flag is set, so a box whose flag is
            ' False keeps its existing colour.
            If SYS.TemCOUNTpadEnabled Then frTurnCOUNTpad.BackColor = Color.White
            If SYS.TemCPClassifierEnabled Then frTurnCPClassifier.BackColor = Color.White
            If SYS.TemCPFlexEnabled Then frTurnCPFlex.BackColor = Color.White
            If SYS.TemCPVehCount14Enabled Then frVehCountCP14.BackColor = Color.White

            ' These literals must match, character for character, the names the click handlers
            ' pass to UpdateTemplate, or no box is highlighted.
            If SYS.CurrentTemplateName = "Turn Count COUNTpad" Then frTurnCOUNTpad.BackColor = Color.LightGreen
            If SYS.CurrentTemplateName = "Turn Count CPClassifier" Then frTurnCPClassifier.BackColor = Color.LightGreen
            If SYS.CurrentTemplateName = "Turn Count CPFlex" Then frTurnCPFlex.BackColor = Color.LightGreen
            If SYS.CurrentTemplateName = "Vehicle Count CP14" Then frVehCountCP14.BackColor = Color.LightGreen

            gbShowKeyboardKeys = False
        End If
        Call ShowStatusMessage(3)
    End Sub
    ''' <summary>
    ''' In CP modes this hides the other study panels, shows the gap panel and preselects its single
    ''' template. In keyboard mode it only makes the gap box visible and selects nothing.
    ''' </summary>
    Private Sub InitGapStudy()
        If SYS.DataInputMode = cCOUNTpadInput Or SYS.DataInputMode = cXK80CPInput Then
            frSelectTurnCountCPTemplate.Visible = False
            frSelectTurnCountKBTemplate.Visible = False
            frSelectVehCountCPTemplate.Visible = False

            frSelectGapStudyCPTemplate.Visible = True
            frGapTemplateCP.BackColor = Color.LightGreen
            ' Setting the name here, without waiting for a click, lets Ok open frmGapStudyCP
            ' straight after Gap Study is pressed.
            SYS.CurrentTemplateName = "Gap Study CP"

            gbShowKeyboardKeys = False
        ElseIf SYS.DataInputMode = cKeyboardInput Then
            frSelectTurnCountCPTemplate.Visible = False
            frSelectTurnCountKBTemplate.Visible = False
            frSelectVehCountCPTemplate.Visible = False
            frGapTemplateCP.Visible = True
        End If
        Call ShowStatusMessage(3)
    End Sub
    ''' <summary>
    ''' Clears the previous selection before UpdateTemplate colours a new box. Only boxes for the
    ''' current input mode are touched. In CP modes a box is whitened only when its enabled flag is
    ''' set, while the three keyboard boxes are always reset.
    ''' </summary>
    Private Sub DisableAllTemplates()
        If SYS.DataInputMode = cCOUNTpadInput Or SYS.DataInputMode = cXK80CPInput Then
            If SYS.TemCOUNTpadEnabled Then frTurnCOUNTpad.BackColor = Color.White
            If SYS.TemCPClassifierEnabled Then frTurnCPClassifier.BackColor = Color.White
            If SYS.TemCPFlexEnabled Then frTurnCPFlex.BackColor = Color.White
            If SYS.TemCPVehCount14Enabled Then frVehCountCP14.BackColor = Color.White
            If SYS.TemCPGapEnabled Then frGapTemplateCP.BackColor = Color.White
        ElseIf SYS.DataInputMode = cKeyboardInput Then
            frTurnKBBasic1.BackColor = Color.White
            frTurnKBErgo.BackColor = Color.White
            frTurnKBQuattro.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Shared handler for every template picture and label. frX is the group box to mark and
    ''' sTemplateName is the name stored on selection. The reset runs first so the old highlight is
    ''' cleared before frX's colour is tested.
    ''' </summary>
    Private Sub UpdateTemplate(ByVal frX As System.Windows.Forms.GroupBox, ByVal sTemplateName As String)
        Call DisableAllTemplates()
        With frX
            Select Case .BackColor
                Case Color.DarkGray
                    Beep()
                ' A LightGreen box is turned back to White, but the stored template name is left
                ' unchanged.
                Case Color.LightGreen
                    .BackColor = Color.White
                Case Else
                    .BackColor = Color.LightGreen
                    ' Keyboard templates are saved in a separate SYS field from CP templates, so
                    ' the two input modes keep independent choices.
                    If SYS.DataInputMode = cKeyboardInput Then
                        SYS.CurrentKBAssigmentTable = sTemplateName
                    Else
                        SYS.CurrentTemplateName = sTemplateName
                    End If
            End Select
        End With
        ' Code 4 tells the user to press Ok to continue.
        Call ShowStatusMessage(4)
    End Sub

    Private Sub frTurnCOUNTpad_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frTurnCOUNTpad.Enter

    End Sub

    ''' <summary>
    ''' The picture and the description label of each template both route to the same UpdateTemplate
    ''' call, so clicking either selects that template.
    ''' </summary>
    Private Sub picTurnCOUNTpad1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTurnCOUNTpad1.Click
        Call UpdateTemplate(frTurnCOUNTpad, "Turn Count COUNTpad")
    End Sub

    Private Sub lblTurnCOUNTpad1Desc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTurnCOUNTpad1Desc.Click
        Call UpdateTemplate(frTurnCOUNTpad, "Turn Count COUNTpad")
    End Sub

  
    Private Sub frTurnCPFlex_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles frTurnCPFlex.Enter

    End Sub

    Private Sub lblTemCPFlexDesc_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTemCPFlexDesc.Click
        Call UpdateTemplate(frTurnCPFlex, "Turn Count CPFlex")
    End Sub

    Private Sub picTurnCountFlex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTurnCountFlex.Click
        Call UpdateTemplate(frTurnCPFlex, "Turn Count CPFlex")
    End Sub

    Private Sub lblTurnCPClassifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTurnCPClassifier.Click
        Call UpdateTemplate(frTurnCPClassifier, "Turn Count CPClassifier")
    End Sub


    Private Sub picTurnCPClassifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTurnCPClassifier.Click
        Call UpdateTemplate(frTurnCPClassifier, "Turn Count CPClassifier")
    End Sub

    Private Sub frTurnCPClassifier_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frTurnCPClassifier.Enter

    End Sub


    Private Sub picVehCountCP14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picVehCountCP14.Click
        Call UpdateTemplate(frVehCountCP14, "Vehicle Count CP14")
    End Sub

    Private Sub lblVehCountCP14Desc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblVehCountCP14Desc.Click
        Call UpdateTemplate(frVehCountCP14, "Vehicle Count CP14")
    End Sub

    Private Sub frVehCountCP14_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frVehCountCP14.Enter

    End Sub


    Private Sub frTurnKBBasic1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frTurnKBBasic1.Enter

    End Sub

    Private Sub picTurnKBBasic1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTurnKBBasic1.Click
        Call UpdateTemplate(frTurnKBBasic1, "Turn Count KBBasic1")
    End Sub

    Private Sub lblTurnKBBasic1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTurnKBBasic1.Click
        Call UpdateTemplate(frTurnKBBasic1, "Turn Count KBBasic1")
    End Sub

    Private Sub frTurnKBErgo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frTurnKBErgo.Enter

    End Sub

    Private Sub picTurnKBErgo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTurnKBErgo.Click
        Call UpdateTemplate(frTurnKBErgo, "Turn Count KBErgo")
    End Sub

    Private Sub lblTurnKBErgo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTurnKBErgo.Click
        Call UpdateTemplate(frTurnKBErgo, "Turn Count KBErgo")
    End Sub

    Private Sub frTurnKBQuattro_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frTurnKBQuattro.Enter

    End Sub

    ''' <summary>
    ''' The picture for the KBQuattro keyboard template.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Call UpdateTemplate(frTurnKBQuattro, "Turn Count KBQuattro")
    End Sub

    Private Sub lblTurnKBQuattro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTurnKBQuattro.Click
        Call UpdateTemplate(frTurnKBQuattro, "Turn Count KBQuattro")
    End Sub

    Private Sub frSelectGapTemplate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frGapTemplateCP.Enter

    End Sub

    Private Sub lblGapDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGapDesc.Click
        Call UpdateTemplate(frGapTemplateCP, "Gap Study CP")
    End Sub

    ''' <summary>
    ''' The picture for the gap study template.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Call UpdateTemplate(frGapTemplateCP, "Gap Study CP")
    End Sub

    ''' <summary>
    ''' The other study panels are hidden before this one is placed, so only one selection panel
    ''' shows at a time. Keyboard mode skips the layout and goes straight to InitTurnCount.
    ''' </summary>
    Private Sub btnTurnCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTurnCount.Click
        If SYS.DataInputMode = cCOUNTpadInput Or SYS.DataInputMode = cXK80CPInput Then
            frSelectVehCountCPTemplate.Visible = False
            frSelectGapStudyCPTemplate.Visible = False
            ' Fixed placement and size in pixels: top 2, left 300, 860 wide and 350 high.
            frSelectTurnCountCPTemplate.Top = 2
            frSelectTurnCountCPTemplate.Left = 300
            frSelectTurnCountCPTemplate.Width = 860
            frSelectTurnCountCPTemplate.Height = 350

            frSelectTurnCountCPTemplate.Visible = True
        End If
        Call InitTurnCount()
    End Sub

    ''' <summary>
    ''' Uses the same origin as the turn count panel but a smaller 380 by 170 box. InitGapStudy then
    ''' hides the remaining panels and preselects the template.
    ''' </summary>
    Private Sub btnGapStudy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGapStudy.Click
        If SYS.DataInputMode = cCOUNTpadInput Or SYS.DataInputMode = cXK80CPInput Then
            frSelectTurnCountCPTemplate.Visible = False
            frSelectGapStudyCPTemplate.Top = 2
            frSelectGapStudyCPTemplate.Left = 300
            frSelectGapStudyCPTemplate.Width = 380
            frSelectGapStudyCPTemplate.Height = 170

            frSelectGapStudyCPTemplate.Visible = True

        End If

        Call InitGapStudy()
    End Sub

    ''' <summary>
    ''' The form is closed and disposed before the next dialog opens, so the dispatch below relies
    ''' only on SYS values and not on this form's controls. In keyboard mode nothing further opens.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
        Me.Dispose()
        ' The next screen is chosen by exact string match on SYS.CurrentTemplateName. For example,
        ' "Turn Count COUNTpad" opens frmTurnCountPad2 under cCOUNTpadInput and frmTurnCountPad3
        ' under cXK80CPInput. A name that matches no branch closes the form without opening
        ' anything.
        If SYS.DataInputMode = cCOUNTpadInput Or SYS.DataInputMode = cXK80CPInput Then
            'maybe move this to command buttons? Doing it here insures consistent order so benefits
            'for multiple monitor mode
            If SYS.CurrentTemplateName = "Turn Count COUNTpad" Then
                If SYS.DualMonitorModeEnabled Then
                    'display on the primary monitor
                Else
                    If SYS.DataInputMode = cCOUNTpadInput Then
                        frmTurnCountPad2.ShowDialog()
                    Else
                        frmTurnCountPad3.ShowDialog()
                    End If
                End If
            ElseIf SYS.CurrentTemplateName = "Turn Count CPLite" Then
                If SYS.DualMonitorModeEnabled Then
                    'display on the top monitor
                Else
                    ' CPLite, CPQuattro, CPFlex and DualRowBank1 all share the frmTurnDX1Template
                    ' screen.
                    frmTurnDX1Template.ShowDialog()
                End If
            ElseIf SYS.CurrentTemplateName = "Turn Count CPClassifier" Then
                If SYS.DualMonitorModeEnabled Then
                    'display on the primary monitor
                Else
                    frmTurnCountCPClassifier.ShowDialog()
                End If
            ElseIf SYS.CurrentTemplateName = "Turn Count CPQuattro" Then
                If SYS.DualMonitorModeEnabled Then
                    'display on the top monitor
                Else
                    frmTurnDX1Template.ShowDialog()
                End If
            ElseIf SYS.CurrentTemplateName = "Turn Count CPErgo" Then
                If SYS.DualMonitorModeEnabled Then
                    'display on the top monitor
                Else
                    frmTurnCPErgo.ShowDialog()
                End If
            ElseIf SYS.CurrentTemplateName = "Turn Count CPFlex" Then
                If SYS.DualMonitorModeEnabled Then
                    'display on the top monitor
                Else
                    frmTurnDX1Template.ShowDialog()
                End If
            ElseIf SYS.CurrentTemplateName = "Turn Count DualRowBank1" Then
                If SYS.DualMonitorModeEnabled Then
                    'display on the top monitor
                Else
                    frmTurnDX1Template.ShowDialog()
                End If
            ElseIf SYS.CurrentTemplateName = "Vehicle Count CP14" Then
                If SYS.DualMonitorModeEnabled Then
                    'display on the top monitor
                Else
                    ' The CP14 vehicle count template opens frmVehCount1a.
                    frmVehCount1a.ShowDialog()
                End If
            ElseIf SYS.CurrentTemplateName = "Gap Study CP" Then
                If SYS.DualMonitorModeEnabled Then
                    'display on the top monitor
                Else

                    frmGapStudyCP.ShowDialog()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes this form and returns modally to frmStartupCP without touching any stored template
    ''' choice.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
        frmStartupCP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Maps a message code to the status label text. An empty text hides the label instead of
    ''' showing a blank line.
    ''' </summary>
    Private Sub ShowStatusMessage(ByVal MsgNum As Short)
        Dim sStatus As String
        ' Codes 0, 1 and any other unlisted value all give an empty string. For example, Load
        ' passes 1, which reaches Case Else and hides the label.
        Select Case MsgNum
            Case 0
                sStatus = ""
            Case 2
                sStatus = "Select a study to perform."
            Case 3
                sStatus = "Select the template to use for this study."
            Case 4
                sStatus = "Click Ok to go to the next screen."
            Case Else
                sStatus = ""
        End Select

        ' Visibility is driven by the text alone, so adding a new code with a non-empty string is
        ' enough to make it appear.
        If sStatus = "" Then
            lblStatus.Visible = False
            lblStatus.Text = ""
        Else
            lblStatus.Visible = True
            lblStatus.Text = sStatus
        End If
    End Sub
End Class
