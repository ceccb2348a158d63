''' <summary>
''' Lets the user pick either a turn count or a gap study, then opens the matching study form on Ok,
''' or returns to frmStartupCP on Exit. The choice is held in gbTurnCountSelected between the button
''' clicks, and lblStatus prompts for each step.
''' </summary>
Public Class frmStartup2

    ''' <summary>
    ''' Set only by the two study buttons and read only when Ok is clicked; it starts False, so Gap
    ''' Study is the fallback.
    ''' </summary>
    Private gbTurnCountSelected As Boolean

    Private Sub frmStartup2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowStatusMessage(1)
    End Sub

    Private Sub btnTurnCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTurnCount.Click
        gbTurnCountSelected = True
        btnOk.Visible = True
        ShowStatusMessage(2)
    End Sub

    Private Sub btnGapStudy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGapStudy.Click
        gbTurnCountSelected = False
        btnOk.Visible = True
        ShowStatusMessage(2)
    End Sub

    ''' <summary>
    ''' This form is closed and disposed before the next form is shown modally.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
        Me.Dispose()
        If gbTurnCountSelected Then
            ' The turn count form depends on SYS.DataInputMode: cCOUNTpadInput opens
            ' frmTurnCountPad2, and any other mode opens frmTurnCountPad3.
            If SYS.DataInputMode = cCOUNTpadInput Then
                frmTurnCountPad2.ShowDialog()
            Else
                frmTurnCountPad3.ShowDialog()
            End If
        Else 'Gap Study
            frmGapStudyCP.ShowDialog()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
        frmStartupCP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only 1 and 2 map to prompts; 0 or any other number gives empty text, which hides lblStatus
    ''' rather than showing a blank label.
    ''' </summary>
    Private Sub ShowStatusMessage(ByVal MsgNum As Short)
        Dim StatusMessage As String

        Select Case MsgNum
            Case 0
                StatusMessage = ""
            Case 1
                StatusMessage = "Select a study to perform."
            Case 2
                StatusMessage = "Click Ok to go to the next screen."
            Case Else
                StatusMessage = ""
        End Select

        If StatusMessage = "" Then
            lblStatus.Visible = False
            lblStatus.Text = ""
        Else
            lblStatus.Visible = True
            lblStatus.Text = StatusMessage
        End If

    End Sub


End Class
