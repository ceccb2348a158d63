''' <summary>
''' Export dialog; its hidden grid holds Study Info, Cars+, Trucks, Buses and Other sheets.
''' </summary>
Friend Class frmExportDualRowBank

    Private Sub frmExportDualRowBank_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtFilePath.Text = SYS.StudyFilePath
        txtFileName.Text = SP.VideoFileName
        txtStudyDate.Text = Format(SP.StartDate, "MM/dd/yyyy")
        txtStartTime.Text = Format(gdIntStartTime, "HH:mm")
        txtInterval.Text = CStr(SP.Interval)
        ' The grid loads on the first tick, one second after Load, as in frmExportTurnDX1Template.
        Timer1.Interval = 1000
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Call LoadDataGrid()
    End Sub

    ''' <summary>
    ''' Study Info rows 0 to 9 follow the labels set in the designer. Each bank sheet gets one row
    ''' per interval: sheet row k holds bank b of interval k, which is study grid row
    ''' k * NumBanks + b. The study's approach blocks start at columns 1, 11, 21 and 31 and land in
    ''' sheet columns 1, 6, 11 and 16.
    ''' </summary>
    Private Sub LoadDataGrid()
        Dim vaX As FarPoint.Win.Spread.SheetView
        Dim vaSheet As FarPoint.Win.Spread.SheetView
        Dim Bank, Row, Appr, Col As Short
        Dim sInfo() As String

        sInfo = New String() {txtFilePath.Text, txtFileName.Text, txtStudyDate.Text, txtStartTime.Text, txtInterval.Text,
            txtSiteCode.Text, txtStreetNameNB.Text, txtStreetNameSB.Text, txtStreetNameEB.Text, txtStreetNameWB.Text}
        vaSheet = vaExpDualRowBank1.Sheets(0)
        For Row = 0 To 9
            vaSheet.Cells(Row, 1).Text = sInfo(Row)
        Next

        vaX = frmTurnDX1Template.vaTurn2Data_Sheet1
        For Bank = 0 To 3
            vaSheet = vaExpDualRowBank1.Sheets(Bank + 1)
            vaSheet.RowCount = vaX.RowCount \ TP.NumBanks
            For Row = 1 To vaSheet.RowCount - 1
                vaSheet.Cells(Row, 0).Text = vaX.Cells(Row * TP.NumBanks, 0).Text
                If Bank < TP.NumBanks Then
                    For Appr = 0 To 3
                        For Col = 1 To 5
                            vaSheet.Cells(Row, Appr * 5 + Col).Text = vaX.Cells(Row * TP.NumBanks + Bank, Appr * 10 + Col).Text
                        Next
                    Next
                End If
            Next
        Next
    End Sub

    Private Sub Export2Excel()
        Dim FileName As String
        If gProgramRunMode = 1 Then
            MsgBox("Exporting is disabled in Demo Mode.")
            Exit Sub
        ElseIf gProgramRunMode = 2 Then
            MsgBox("Exporting is disabled in Evaluation Mode.")
            Exit Sub
        End If
        ' Edits made to the text boxes since load reach the Study Info sheet.
        Call LoadDataGrid()
        SP.VideoFileName = Trim(txtFileName.Text)
        SYS.StudyFilePath = Trim(txtFilePath.Text)
        FileName = SYS.StudyFilePath & SP.VideoFileName & ".xls"

        If vaExpDualRowBank1.SaveExcel(FileName, FarPoint.Win.Spread.Model.IncludeHeaders.None) Then
            MsgBox("Excel file exported successfully.")
        Else
            Beep()
            MsgBox("Problem exporting Excel file. Contact Tech Support.")
        End If
    End Sub

    Private Sub btnExportToXLSOpt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToXLSOpt1.Click
        Call Export2Excel()
    End Sub

    Private Sub btnChangePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePath.Click
        diaExportPath.SelectedPath = SYS.StudyFilePath
        If diaExportPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            SYS.StudyFilePath = diaExportPath.SelectedPath & "\"
            txtFilePath.Text = SYS.StudyFilePath
        End If
    End Sub

    Private Sub btnCopyNB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyNB.Click
        txtStreetNameSB.Text = txtStreetNameNB.Text
    End Sub

    Private Sub btmCopyEB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmCopyEB.Click
        txtStreetNameWB.Text = txtStreetNameEB.Text
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
