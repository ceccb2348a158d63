Public Class frmExportVehCount1
    Private Shared gData(200, 1, 7, 7) As Short

    Private Sub frmExportVehCount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
        Timer1.Interval = 1000
        Timer1.Enabled = True
    End Sub
    Private Sub Init()
        If Debugger.IsAttached Then
            Visible = True
            Height = 900
            Width = 1000
            vaExpVehCount.Height = (2.5! * 142)     'FpSpread scales to 2.5 X the normal height and width
            vaExpVehCount.Width = 980              'set required width here
            vaExpVehCount.Visible = True
        Else
            'Debugger not connected
            Height = 600
            Width = 700
            vaExpVehCount.Height = 75  'set this as low as possible here
            vaExpVehCount.Visible = False
        End If
        txtFilePath.Text = SYS.StudyFilePath
        txtFileName.Text = SP.VideoFileName
        txtStudyDate.Text = Format(SP.StartDate, "MM/dd/yyyy")
        txtStartTime.Text = Format(gdIntStartTime, "HH:mm")
        txtInterval.Text = SP.Interval
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turning the timer off first makes it a one-shot, so the grid loads once, a second after
        ' Load.
        Timer1.Enabled = False
        LoadDataGrid()
    End Sub
    Private Sub LoadDataGrid()
        'load streets and interval
        Dim sm As New FarPoint.Win.Spread.SheetView
        Dim sv As FarPoint.Win.Spread.SheetView
        Dim m As Short
        Dim c As Short
        Dim n As Short
        Dim ch As Short
        Dim r As Short
        Dim cell As FarPoint.Win.Spread.Cell
        Dim srcCell As FarPoint.Win.Spread.Cell
        Dim maxGridCols As Short = 17

        If SYS.DualMonitorModeEnabled Then
        Else
            'Use the data sheet filled by the count form.
            sm = frmVehCount1a.vaVehCountData_Sheet1
        End If

        '************************ Load Study Info *************************************
        sv = SheetView2
        sv.RowCount = 10
        c = 1
        r = 0
        cell = sv.Cells(r, c)
        cell.Text = txtFilePath.Text
        r = 1
        cell = sv.Cells(r, c)
        cell.Text = txtFileName.Text
        r = 2
        cell = sv.Cells(r, c)
        cell.Text = txtStudyDate.Text
        r = 3
        cell = sv.Cells(r, c)
        cell.Text = txtStartTime.Text
        r = 4
        cell = sv.Cells(r, c)
        cell.Text = txtInterval.Text
        r = 5
        cell = sv.Cells(r, c)
        cell.Text = txtSiteCode.Text
        r = 6
        cell = sv.Cells(r, c)
        cell.Text = txtStreet1.Text
        r = 7
        cell = sv.Cells(r, c)
        cell.Text = txtStreet2.Text
        sv = Nothing

        '***************************************************************************

        '****************************** Load Variables *****************************
        sv = vaExpVehCount_Data
        ' Matching the source row count keeps the row indices the same in both sheets.
        sv.RowCount = sm.RowCount
        sv.ColumnCount = maxGridCols
        sv.FrozenRowCount = 1        '  Freeze first row ""Time""

        'load the "Time" column and copy the visibility of each row.
        c = 0
        ' Row 0 is the frozen title row, so copying starts at row 1.
        For n = 1 To sv.RowCount - 1
            cell = sv.Cells(n, c)                'get a pointer to that cell in destination
            srcCell = sm.Cells(n, c)             '  and source sheets
            'fill the new cell using contents of the viewing sheet's cell
            cell.Text = srcCell.Text
            sv.Rows(n).Visible = sm.Rows(n).Visible
        Next n

        'Load titles using actual video headings with nothing in between column groups
        r = 0
        For c = 0 To 3
            For ch = 1 To SP.NumColsPerAppr
                'Load titles for each active class present in video headings
                n = (c * 4) + ch
                cell = sv.Cells(r, n)                'get a pointer to that cell in destination
                ' Each source approach takes 10 columns but each destination group takes only 4.
                ' For example, c = 2 and ch = 3 reads source column 23 and writes destination
                ' column 11. Groups stay apart only while SP.NumColsPerAppr is at most 4.
                m = (c * 10) + ch
                cell.Text = sm.ColumnHeader.Columns(m).Label
                ' A heading with no label hides its destination column in the grid.
                If cell.Text = "" Then
                    sv.Columns(n).Visible = False
                End If
            Next ch
        Next c

        'now load data for each video heading into sequence of columns
        For r = 1 To sv.RowCount - 1
            For c = 0 To 3
                For ch = 1 To SP.NumColsPerAppr
                    'Load data for each active class present in video headings
                    n = (c * 4) + ch
                    cell = sv.Cells(r, n)                'get a pointer to that cell in destination
                    ' Uses the same mapping as the title loop, so data lines up under its title.
                    m = (c * 10) + ch
                    srcCell = sm.Cells(r, m)             '  and source sheets
                    'fill the new cell using contents of the viewing sheet's cell
                    cell.Text = srcCell.Text
                Next ch
            Next c
        Next r
        sv = Nothing
    End Sub
    ''' <summary>
    ''' Fills the same rows as the study info block in LoadDataGrid, so keep the two in step.
    ''' </summary>
    Private Sub UpdateStudyParmGrid()
        Dim c As Short
        Dim r As Short
        Dim cell As FarPoint.Win.Spread.Cell
        '************************ Load Study Info *************************************
        Dim sv As FarPoint.Win.Spread.SheetView
        sv = SheetView2
        sv.RowCount = 10
        c = 1
        r = 0
        cell = sv.Cells(r, c)
        cell.Text = txtFilePath.Text
        r = 1
        cell = sv.Cells(r, c)
        cell.Text = txtFileName.Text
        r = 2
        cell = sv.Cells(r, c)
        cell.Text = txtStudyDate.Text
        r = 3
        cell = sv.Cells(r, c)
        cell.Text = txtStartTime.Text
        r = 4
        cell = sv.Cells(r, c)
        cell.Text = txtInterval.Text
        r = 5
        cell = sv.Cells(r, c)
        cell.Text = txtSiteCode.Text
        r = 6
        cell = sv.Cells(r, c)
        cell.Text = txtStreet1.Text
        r = 7
        cell = sv.Cells(r, c)
        cell.Text = txtStreet2.Text
        sv = Nothing
        '***************************************************************************
    End Sub
    Private Sub Export2Excel()
        Dim Flag As Boolean
        Dim fName As String

        ' Modes 1 and 2 leave before anything is written. Every other mode exports.
        If gProgramRunMode = 1 Then
            MsgBox("Exporting is disabled in Demo Mode.")
            Exit Sub
        ElseIf gProgramRunMode = 2 Then
            MsgBox("Exporting is disabled in Evaluation Mode.")
            Exit Sub
        End If

        ' Rewrites the study info from the text boxes so edits made after the grid loaded reach
        ' the file.
        UpdateStudyParmGrid()

        'Export grid to .xls file
        SP.VideoFileName = Trim(txtFileName.Text)
        SYS.StudyFilePath = Trim(txtFilePath.Text)
        ' Path and name are joined with no separator, so SYS.StudyFilePath must end in "\", as
        ' EditExportPath makes it. For example, "C:\Counts\" & "Site4" & ".xls" gives
        ' "C:\Counts\Site4.xls".
        fName = SYS.StudyFilePath & SP.VideoFileName & ".xls"
        ' Saves the workbook with both sheets. Headers are left out, so titles come only from row
        ' 0 of the Data sheet.
        Flag = vaExpVehCount.SaveExcel(fName, FarPoint.Win.Spread.Model.IncludeHeaders.None)
        If Flag = True Then
            MsgBox("Excel file exported successfully.")
        Else
            Beep()
            MsgBox("Problem exporting Excel file. Contact Tech Support.")
        End If
    End Sub
    Private Sub EditExportPath()
        ' Dialog properties
        diaExportPath.SelectedPath = SYS.StudyFilePath
        ' Only OK changes the path. A cancel keeps the current one.
        If diaExportPath.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Path selected from dialog can be used now
            SYS.StudyFilePath = diaExportPath.SelectedPath & "\"
            txtFilePath.Text = SYS.StudyFilePath
        End If
    End Sub
    Private Sub btnExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToExcel.Click
        Export2Excel()
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
        Dispose()                 'This deletes the current instance of the selected form
    End Sub
    Private Sub lblFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFilePath.Click
        If vaExpVehCount.Visible = True Then
            vaExpVehCount.Visible = False
        Else
            vaExpVehCount.Visible = False
        End If
    End Sub
    Private Sub btnChangePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePath.Click
        EditExportPath()
    End Sub
    Private Sub txtSiteCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSiteCode.TextChanged

    End Sub
End Class
