Option Strict On
Option Explicit On

Imports FarPoint.Win.Spread

Public Class frmExportGapStudy

    Private Sub frmExportGapStudy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'SUB: frmExportGapStudy/frmExportGapStudy_Load
        'PURPOSE: Load the Export Gap Study Form
        Init()
        Timer1.Interval = 1000
        Timer1.Enabled = True
    End Sub
    Private Sub Init()
        'SUB: frmExportGapStudy/Init
        'PURPOSE: Initialize objecst on the form
        Dim bDebugging As Boolean

        '**** CHECK TO SEE IF WE ARE IN DEBUG MODE ****
        If System.Diagnostics.Debugger.IsAttached Then
            bDebugging = True
        Else
            bDebugging = False
        End If
        ' With a debugger attached the form stays wide enough to show the hidden working grid.
        If bDebugging Then
            Me.Width = 1620
            vaGapData.Visible = True
        Else
            Me.Width = 700
            vaGapData.Height = 75
            vaGapData.Visible = False

        End If

        '**** CENTER FORM ON SCREEN ****
        Dim myscreen As Screen = Screen.PrimaryScreen
        Dim ScreenWidth As Integer = myscreen.Bounds.Width
        Dim ScreenHeight As Integer = myscreen.Bounds.Height
        ' Centres on the primary screen: a 1920-wide screen and a 700-wide form give H = 610.
        Dim H As Integer = CInt((ScreenWidth - Me.Width) / 2)
        Dim v As Integer = CInt((ScreenHeight - Me.Height) / 2)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = myscreen.Bounds.Location + New Size(H, v)
        Me.AllowTransparency = False
        Me.Show()

        txtXLSFilePath.Text = SYS.StudyFilePath 'Default export path
        ' Replaces SP.StudyName with a name built from the video file on every load.
        SP.StudyName = fnFileName(System.IO.Path.GetFileName(SP.VideoFileFullPath)) 'Default export file name
        txtFileName.Text = SP.StudyName

        txtStudyDate.Text = Format(SP.StartDate, "MM/dd/yyyy")
        ' HH gives 24-hour time, so 2:30 PM shows as "14:30".
        txtStartTime.Text = Format(gdIntStartTime, "HH:mm")
        txtInterval.Text = CStr(SP.Interval)
    End Sub

    ''' <summary>
    ''' Runs once, a second after load, so the form is already visible when the slow grid copy
    ''' starts; the timer is switched off first so later ticks do not repeat it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'SUB: frmExportGapStudy/Timer1_Tick
        'PURPOSE: Initialize the Gap Data in the vaGapData grid

        Timer1.Enabled = False

        ShowStatusMessage(1) 'Alert user to wait while form prepares to display
        InitGapDataGrids()
        ShowStatusMessage(2)

    End Sub
    Private Sub InitGapDataGrids()
        'SUB: frmExportGapStudy/InitGapDataGrids
        'PURPOSE: 
        '   First, initialize the vaGapData_Sheet2 grid with export parameters
        '         such as export path, file name, date, start time, interval, site
        '         code, street names.
        '   Second, initialize the vaGapData_Sheet1 grid with the details from the
        '         Gap Study form.
        Dim Row As Short
        Dim Col As Short
        ' Row order must match the Sheet2 labels set in the designer; UpdateStudyParmGrid writes
        ' the same rows and must be kept in step.
        With vaGapData_Sheet2
            .RowCount = 10
            '-------- EXPORT PARAMETERS --------
            Col = 1
            Row = 0 : .Cells(Row, Col).Text = txtXLSFilePath.Text   'Excel File Path
            Row = 1 : .Cells(Row, Col).Text = txtFileName.Text      'Excel File Name
            Row = 2 : .Cells(Row, Col).Text = txtStudyDate.Text     'Date
            Row = 3 : .Cells(Row, Col).Text = txtStartTime.Text     'Start Time
            Row = 4 : .Cells(Row, Col).Text = txtInterval.Text      'Interval

            Row = 5 : .Cells(Row, Col).Text = txtSiteCode.Text      'SiteCode
            Row = 6 : .Cells(Row, Col).Text = txtStreetNameNB.Text  'NB Street
            Row = 7 : .Cells(Row, Col).Text = txtStreetNameSB.Text  'SB Street
            Row = 8 : .Cells(Row, Col).Text = txtStreetNameEB.Text  'EB Street
            Row = 9 : .Cells(Row, Col).Text = txtStreetNameWB.Text  'WB Street
        End With

        '-------- GAP DATA --------
        Dim GGS As New SheetView
        ' Rows and columns are copied by index, so the gap study sheet must have at least as many
        ' columns as Sheet1 (19). Its row count becomes this sheet's row count.
        GGS = frmGapStudyCP.vaGapData.ActiveSheet
        With vaGapData_Sheet1

            '-------- SET THE QUAD/GAP HEADINGS --------
            .FrozenRowCount = 1 'Freeze the Quad rows
            .RowCount = GGS.RowCount
            For Col = 0 To CShort(.ColumnCount - 1)
                .ColumnHeader.Columns(Col).BackColor = Color.Black
                .ColumnHeader.Columns(Col).ForeColor = Color.LightCyan
                If Col = .ColumnCount - 1 Then      'Set up the 32+ gap header next to the interval header to the right (label in column 18, not 3)
                    .ColumnHeader.Columns(Col).Label = "32+"
                ElseIf Col > 2 Then                 'Set up the interval headers
                    .ColumnHeader.Columns(Col).Label = fnGapHeader(Col)
                End If
            Next Col

            '-------- SET FIRST COLUMN DATA --------
            Col = 0
            ' Row is a Short, so a source row count above 32767 overflows CShort here.
            For Row = 0 To CShort(.RowCount - 1)
                .Cells(Row, Col).Text = GGS.Cells(Row, Col).Text
            Next

            '-------- MERGE THE FIRST COL IN GROUPS OF 4 ROWS --------
            Col = 0
            ' The first group of 4 rows is left unmerged; each later group gets one cell in column
            ' 0 spanning its 4 rows.
            For Row = 4 To CShort(.RowCount - 1) Step 4
                .AddSpanCell(Row, Col, 4, 1)
            Next

            '-------- SET GAP COLUMN DATA & VISIBILITY (QUADRANT) --------
            For Row = 0 To CShort(.RowCount - 1)

                'Set the data in intervals in the correct place
                For Col = 1 To CShort(.ColumnCount - 1)
                    .Cells(Row, Col).Text = GGS.Cells(Row, Col).Text
                Next

                'Hide all the rows in the destination grid
                .SetRowVisible(Row, False)
            Next Row

            'Display the appropriate rows depending on which quadrant data was
            'collected.
            For Row = 0 To CShort(.RowCount - 1) Step 4
                If frmGapStudyCP.chkNB.Checked = True Then .SetRowVisible(Row, True)
                If frmGapStudyCP.chkEB.Checked = True Then .SetRowVisible(Row + 1, True)
                If frmGapStudyCP.chkSB.Checked = True Then .SetRowVisible(Row + 2, True)
                If frmGapStudyCP.chkWB.Checked = True Then .SetRowVisible(Row + 3, True)
            Next Row
        End With
    End Sub
    Private Function fnGapHeader(ByVal Col As Short) As String
        Dim Num1 As Short
        Dim Num2 As Short

        ' Two seconds per column from column 3: column 3 gives "2 - 4", column 17 gives "30 - 32".
        ' The last column is labelled "32+" instead.
        Num1 = CShort(((Col - 2) * 2))
        Num2 = CShort((Num1 + 2))

        Return (CStr(Num1) & " - " & CStr(Num2))

    End Function
    Private Sub Export2Excel()
        'SUB	: frmExportGapStudy/Export2Excel
        'PURPOSE: Export the contents of the vaGapData spread to the hard drive.

        Dim IsSuccess As Boolean
        Dim ExportFile As String

        ' Mode 1 (demo) and mode 2 (evaluation) stop here before anything is written to disk.
        If gProgramRunMode = 1 Then
            MsgBox("Exporting is disabled in Demo Mode.")
            Exit Sub
        ElseIf gProgramRunMode = 2 Then
            MsgBox("Exporting is disabled in Evaluation Mode.")
            Exit Sub
        End If

        ' Refreshes Sheet2 so the saved file carries edits made in the text boxes after the grids
        ' were first filled.
        UpdateStudyParmGrid()

        SP.VideoFileName = Trim(txtFileName.Text)
        SYS.StudyFilePath = Trim(txtXLSFilePath.Text)
        ' Path and name are joined with no separator, so the path must end in "\": "C:\Studies\" &
        ' "Main" & ".xls" gives "C:\Studies\Main.xls". EditXLSExportPath adds that backslash.
        ExportFile = SYS.StudyFilePath & SP.VideoFileName & ".xls"
        IsSuccess = vaGapData.SaveExcel(ExportFile, FarPoint.Excel.ExcelSaveFlags.SaveAsFiltered)

        If IsSuccess = True Then
            MsgBox("Excel file exported successfully.")
        Else
            Beep()
            MsgBox("Problem exporting Excel file. Contact Tech Support.")
        End If
        ShowStatusMessage(0)

    End Sub

    Private Sub UpdateStudyParmGrid()
        'SUB: frmExportGapStudy/UpdateStudyParmGrid
        'PURPOSE: Update the vaGapData_Sheet2 (grid that holds parameters)
        '         spread with data collected from the other form settings.
        Dim Row As Short
        Dim Col As Short
        With vaGapData_Sheet2
            .RowCount = 10
            '-------- EXPORT PARAMETERS --------
            Col = 1
            Row = 0 : .Cells(Row, Col).Text = txtXLSFilePath.Text   'Excel File Path
            Row = 1 : .Cells(Row, Col).Text = txtFileName.Text      'Excel File Name
            Row = 2 : .Cells(Row, Col).Text = txtStudyDate.Text     'Date
            Row = 3 : .Cells(Row, Col).Text = txtStartTime.Text     'Start Time
            Row = 4 : .Cells(Row, Col).Text = txtInterval.Text      'Interval

            Row = 5 : .Cells(Row, Col).Text = txtSiteCode.Text      'SiteCode
            Row = 6 : .Cells(Row, Col).Text = txtStreetNameNB.Text  'NB Street
            Row = 7 : .Cells(Row, Col).Text = txtStreetNameSB.Text  'SB Street
            Row = 8 : .Cells(Row, Col).Text = txtStreetNameEB.Text  'EB Street
            Row = 9 : .Cells(Row, Col).Text = txtStreetNameWB.Text  'WB Street
        End With
    End Sub

    Private Sub EditXLSExportPath()
        'SUB: frmExportGapStudy/EditXLSExportPath
        'PURPOSE: Allow user to save files in other directories.
        diaExportPath.SelectedPath = SYS.StudyFilePath
        If diaExportPath.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' FolderBrowserDialog returns no trailing separator, so one is added for the join in
            ' Export2Excel.
            SYS.StudyFilePath = diaExportPath.SelectedPath & "\"
            txtXLSFilePath.Text = SYS.StudyFilePath
        End If
    End Sub
    Private Sub ShowStatusMessage(ByVal MsgNum As Short)
        'SUB: frmExportGapStudy/ShowStatusMessage
        'PURPOSE: Called from multiple subs.
        '         Shows a status message in the form's message block.
        '         This message block tells the user what is going on in the form.        
        Dim Msg As String

        ' Message 0 and any unknown number hide the status label.
        Select Case MsgNum
            Case 0 : Msg = ""
            Case 1 : Msg = "Preparing data for export. Please wait..."
            Case 2 : Msg = "Data ready for export."
            Case Else : Msg = ""
        End Select

        If Msg = "" Then
            lblStatus.Visible = False
            lblStatus.Text = ""
        Else
            lblStatus.Visible = True
            lblStatus.Text = Msg
        End If
        ' Lets the label repaint before the caller goes on with long work on the UI thread.
        Application.DoEvents()
    End Sub
    Private Sub btnXLSPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXLSPath.Click

        EditXLSExportPath()

    End Sub
    Private Sub btnExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToExcel.Click
        Export2Excel()
    End Sub
    Private Sub btnCopyNB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyNB.Click
        txtStreetNameSB.Text = txtStreetNameNB.Text
    End Sub

    Private Sub btmCopyEB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmCopyEB.Click
        txtStreetNameWB.Text = txtStreetNameEB.Text
    End Sub

    Private Sub lblFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExcelFilePath.Click
        If vaGapData.Visible = True Then
            vaGapData.Visible = False
        Else
            vaGapData.Visible = False
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
