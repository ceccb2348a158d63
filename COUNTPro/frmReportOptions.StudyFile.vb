' Loads a saved study file into this form's spreadsheet grids, lays out the turn-count grid, and
' copies report grid counts into a four-dimensional array indexed by row, bank, entry leg and exit
' leg. LoadSelectedPCTASStudy reads the file one line at a time. Its first line selects a layout:
' "1.0", "1.2", or any other value, which is taken as the video path. It then fills the shared SP,
' PL and SYS settings and parses one comma-separated data line per grid row through GridRowData.
' InitTurn2Grid reads SP.NumBanks, SP.NumIntervals, SP.Interval and SP.GridStartTime, which the
' loader sets. LoadGridToArray maps each report column through LegNumbers to an entry and exit
' leg.
Partial Public Class frmReportOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The sequence of ReadLine calls below is the file format itself, so adding, removing or
    ''' moving any read shifts every field read after it.
    ''' </summary>
    Private Sub LoadSelectedPCTASStudy()

        Dim iFile As System.IO.FileStream
        Dim iReader As System.IO.StreamReader
        Dim iLine As String
        Dim i As Short
        Dim sRowData() As String
        Dim iCell As FarPoint.Win.Spread.Cell
        Dim iSheet As FarPoint.Win.Spread.SheetView
        Dim iRowCount As Short
        Dim r As Short
        Dim c As Short
        Dim sFullPathDrive As String
        Dim sFullPathAndFilename As String
        Dim isApprDelaySingleScreen As Boolean
        Dim isDiverterSingleScreen As Boolean
        Dim s As String

        sFullPathDrive = SYS.PCTASFilePath
        sFullPathAndFilename = sFullPathDrive & SP.PCTASFilename

        ' The stream is opened before the Try, so if opening fails the Finally cleanup never runs;
        ' FileMode.Open throws when the file is absent.
        iFile = New System.IO.FileStream(sFullPathAndFilename, IO.FileMode.Open)
        iReader = New System.IO.StreamReader(iFile)
        Try

        iLine = iReader.ReadLine

        ' The "1.0" layout holds the video path and name on their own lines after the version
        ' line. It is a single-video layout that also carries the extended selection block read
        ' further down.
        If iLine = "1.0" Then
            SP.PCTVersion = iLine
            SP.VideoFileFullPath = iReader.ReadLine
            SP.VideoFileName = iReader.ReadLine
            PL.NumFilesInPlaylist = 1
            isApprDelaySingleScreen = True
            isDiverterSingleScreen = False

        ElseIf iLine = "1.2" Then
            ' In the "1.2" playlist layout, sFullPathDrive is overwritten with the playlist folder
            ' read from the file.
            SP.PCTVersion = iLine

            ' First line in playlist is the path
            sFullPathDrive = iReader.ReadLine

            ' Next line is the number of files in the play list
            PL.NumFilesInPlaylist = CInt(iReader.ReadLine)
            ' The upper bound is the file count, so three files give indices 0..3; index 0 stays
            ' unused and the loop fills 1..3.
            ReDim PL.FileName(PL.NumFilesInPlaylist)
            ReDim PL.VideoID(PL.NumFilesInPlaylist)

            ' Now load the playlist with the video file names.
            For i = 1 To PL.NumFilesInPlaylist
                PL.FileName(i) = iReader.ReadLine
            Next i

            ' Next line is the number of the current file to be played, 1..number of files.
            PL.CurVideoNum = CShort(iReader.ReadLine)

            ' CurVideoNum is a 1-based position in PL.FileName; a value outside
            ' 1..NumFilesInPlaylist throws here.
            SP.VideoFileFullPath = sFullPathDrive & PL.FileName(PL.CurVideoNum)

            ' Set the path to the video files.
            SYS.VideoFilePath = fnPathName(SP.VideoFileFullPath)

            ' SP.StudyType still holds its value from before this load, because the study type
            ' line is read further down. The grid sizes set here are replaced by the values read
            ' in the extended block.
            If SP.StudyType <> SP.enumStudytype.GAP_STUDY Then
                SP.NumColsInGrid = vaTurn2Data.ActiveSheet.ColumnCount
                SP.NumRowsInGrid = vaTurn2Data.ActiveSheet.RowCount
            End If

            isApprDelaySingleScreen = False
            isDiverterSingleScreen = True

        Else
            ' In an unversioned file the first line itself is the video path, and SP.PCTVersion is
            ' left unchanged.
            SP.VideoFileFullPath = iLine
            PL.NumFilesInPlaylist = 1
            SP.VideoFileName = iReader.ReadLine
            isApprDelaySingleScreen = False
            isDiverterSingleScreen = False
        End If

        SP.StartDate = iReader.ReadLine
        SP.StartTime = iReader.ReadLine
        ' VideoDuration is a count of seconds that is used below to derive SP.EndTime; a
        ' non-numeric line throws.
        SP.VideoDuration = CInt(iReader.ReadLine)

        s = iReader.ReadLine
        ' A blank zoom line defaults the zoom to 10.
        If s = "" Then
            SP.CurZoom = 10
        Else
            SP.CurZoom = CShort(s)
        End If

        SP.PlaybackSpeed = iReader.ReadLine
        SP.CurVideoTime = iReader.ReadLine
        SP.StudyType = iReader.ReadLine
        SP.Interval = iReader.ReadLine
        SP.NumIntervals = iReader.ReadLine
        SP.OtherTitle = iReader.ReadLine

        SP.NBSelected = iReader.ReadLine
        SP.SBSelected = iReader.ReadLine
        SP.EBSelected = iReader.ReadLine
        SP.WBSelected = iReader.ReadLine

        ' Only the "1.0" and "1.2" layouts contain this block of extra approach, bank and option
        ' selections plus the stored grid size.
        If isApprDelaySingleScreen Or isDiverterSingleScreen Then
            SP.NWBSelected = iReader.ReadLine
            SP.SWBSelected = iReader.ReadLine
            SP.NEBSelected = iReader.ReadLine
            SP.SEBSelected = iReader.ReadLine
            SP.Bank1Selected = iReader.ReadLine
            SP.Bank2Selected = iReader.ReadLine
            SP.Bank3Selected = iReader.ReadLine
            SP.Bank4Selected = iReader.ReadLine

            SP.ApprOpt1Selected = iReader.ReadLine
            SP.ApprOpt2Selected = iReader.ReadLine
            SP.ApprOpt3Selected = iReader.ReadLine
            SP.ApprOpt4Selected = iReader.ReadLine

            SP.CurrentTemplate = iReader.ReadLine

            SP.UTurnSelected = iReader.ReadLine
            SP.BikesSelected = iReader.ReadLine
            SP.PedsSelected = iReader.ReadLine

            ' Only the "1.2" layout stores its own grid start time; "1.0" reuses the study start
            ' time.
            If isDiverterSingleScreen Then
                SP.GridStartTime = iReader.ReadLine
            Else
                SP.GridStartTime = SP.StartTime
            End If

            SP.NumColsInGrid = iReader.ReadLine
            SP.NumRowsInGrid = iReader.ReadLine
            SP.NumBanks = iReader.ReadLine

        Else
            ' The unversioned layout stores only the three option flags, so two banks are assumed
            ' and the grid starts at the study start.
            SP.UTurnSelected = iReader.ReadLine
            SP.BikesSelected = iReader.ReadLine
            SP.PedsSelected = iReader.ReadLine
            SP.NumBanks = 2
            SP.GridStartTime = SP.StartTime
        End If

        ' This test uses the study type just read from the file. Rows = NumIntervals * NumBanks +
        ' NumBanks; for example, 12 intervals with 2 banks give 26 rows. Rows 0..1 stay as they
        ' are, and each of rows 2..25 consumes one file line.
        If SP.StudyType <> SP.enumStudytype.GAP_STUDY Then
            iSheet = vaTurn2Data.ActiveSheet
            iSheet.RowCount = SP.NumIntervals * SP.NumBanks + SP.NumBanks

            ' Sizing the array to ColumnCount gives indices 0..ColumnCount, which covers
            ' GridRowData writing from index 1 upward.
            ReDim sRowData(iSheet.ColumnCount)

            iRowCount = iSheet.RowCount

            For r = SP.NumBanks To iRowCount - 1
                iLine = iReader.ReadLine
                GridRowData(iLine, sRowData)

                ' Column 0 is never written from the file, so it keeps the interval time labels.
                For c = 1 To iSheet.ColumnCount - 1 Step 1
                    iCell = iSheet.Cells(r, c)
                    iCell.Text = sRowData(c)
                Next c
            Next r

            iSheet = Nothing
        Else
            ' Gap studies use the same row layout and parsing, but on the gap sheet.
            iSheet = vaGapData_Sheet1
            iSheet.RowCount = SP.NumIntervals * SP.NumBanks + SP.NumBanks

            ReDim sRowData(iSheet.ColumnCount)

            iRowCount = iSheet.RowCount

            For r = SP.NumBanks To iRowCount - 1
                iLine = iReader.ReadLine
                GridRowData(iLine, sRowData)

                For c = 1 To iSheet.ColumnCount - 1 Step 1
                    iCell = iSheet.Cells(r, c)
                    iCell.Text = sRowData(c)
                Next c
            Next r

            iSheet = Nothing
        End If

        Finally
        ' Because cleanup sits in Finally, the reader and file are released even when a conversion
        ' or parse step throws part way through.
        iReader.Close()
        iFile.Close()
        iReader.Dispose()
        iFile.Dispose()
        End Try

        ' EndTime is the start time plus the duration in seconds; for example, 08:00:00 plus 3600
        ' gives 09:00:00.
        gdOrigStartTime = SP.StartTime
        SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
    End Sub

    ''' <summary>
    ''' Builds the turn grid as one row block per interval, each NumBanks rows tall, below NumBanks
    ''' leading rows. There are 40 columns: column 0 holds times, and three separator columns split
    ''' four bank groups.
    ''' </summary>
    Private Sub InitTurn2Grid()

        Dim c As Short
        Dim r As Short
        Dim IntervalNum As Short
        Dim iCell As FarPoint.Win.Spread.Cell
        Dim iGrid As FarPoint.Win.Spread.SheetView
        Dim TimeString As String
        Dim NewTime As Date

        With vaTurn2Data
            .AddViewport(0, 0)
            .SetViewportPreferredHeight(0, -1.0)
            .SetViewportPreferredHeight(1, 0.0)
            .SetViewportPreferredWidth(0, -1.0)
            .SetViewportPreferredWidth(1, 0.0)
        End With

        iGrid = vaTurn2Data.ActiveSheet
        iGrid.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        ' Freezing keeps the time column and the top two rows in view while scrolling; the frozen
        ' row count is fixed at 2 whatever NumBanks is.
        iGrid.FrozenColumnCount = 1
        iGrid.FrozenRowCount = 2

        iGrid.RowCount = SP.NumBanks * SP.NumIntervals + SP.NumBanks
        iGrid.ColumnCount = 40

        c = 0
        ' Column 0 is merged across each interval's NumBanks rows, so one time label covers the
        ' whole block; with 2 banks, spans start at rows 2, 4, 6 and so on.
        For r = SP.NumBanks To iGrid.RowCount - 1 Step SP.NumBanks
            iGrid.AddSpanCell(r, c, SP.NumBanks, 1)
        Next r

        c = 0
        IntervalNum = 0
        ' The upper bound NumBanks * NumIntervals is the first row of the last interval. Each
        ' label is GridStartTime plus (n - 1) * Interval minutes; for example, a 15-minute
        ' interval from 07:00 gives 07:00, 07:15, 07:30.
        For r = SP.NumBanks To SP.NumBanks * SP.NumIntervals Step SP.NumBanks
            IntervalNum = IntervalNum + 1
            NewTime = DateAdd(DateInterval.Minute, (IntervalNum - 1) * SP.Interval, SP.GridStartTime)
            TimeString = Format(NewTime, "HH:mm")

            iCell = iGrid.Cells(r, c)
            iCell.Text = TimeString
            iCell.BackColor = Drawing.Color.LightYellow
            iCell.ForeColor = Drawing.Color.Black
        Next r

        iGrid.ColumnHeader.Columns(0).BackColor = Drawing.Color.CornflowerBlue
        iGrid.ColumnHeader.Columns(0).ForeColor = Drawing.Color.White
        For c = 1 To 39 Step 1
            iGrid.ColumnHeader.Columns(c).BackColor = Drawing.Color.CornflowerBlue
            iGrid.ColumnHeader.Columns(c).ForeColor = Drawing.Color.White
        Next c

        'Bank 1 - SB
        iGrid.ColumnHeader.Columns(1).Label = "Bikes Peds"
        iGrid.ColumnHeader.Columns(2).Label = "SB Right"
        iGrid.ColumnHeader.Columns(3).Label = "SB Thru"
        iGrid.ColumnHeader.Columns(4).Label = "SB Left"
        iGrid.ColumnHeader.Columns(5).Label = "SB UTrn"
        ' Columns 6 to 9 of each bank group are always hidden; the same pattern repeats at 16-19,
        ' 26-29 and 36-39.
        For c = 6 To 9 Step 1
            iGrid.SetColumnVisible(c, False)
        Next c

        'sep column
        iGrid.Columns(10).Width = 8.0
        ' Columns 10, 20 and 30 are narrow coloured separators between the bank groups.
        iGrid.Columns(10).BackColor = Color.SkyBlue
        iGrid.ColumnHeader.Columns(10).Label = " "

        'Bank 2 - WB
        iGrid.ColumnHeader.Columns(11).Label = "Bikes Peds"
        iGrid.ColumnHeader.Columns(12).Label = "WB Right"
        iGrid.ColumnHeader.Columns(13).Label = "WB Thru"
        iGrid.ColumnHeader.Columns(14).Label = "WB Left"
        iGrid.ColumnHeader.Columns(15).Label = "WB UTrn"
        For c = 16 To 19 Step 1
            iGrid.SetColumnVisible(c, False)
        Next c

        'sep column
        iGrid.Columns(20).Width = 8.0
        iGrid.Columns(20).BackColor = Color.SkyBlue
        iGrid.ColumnHeader.Columns(20).Label = " "

        'Bank 3 - NB
        iGrid.ColumnHeader.Columns(21).Label = "Bikes Peds"
        iGrid.ColumnHeader.Columns(22).Label = "NB Right"
        iGrid.ColumnHeader.Columns(23).Label = "NB Thru"
        iGrid.ColumnHeader.Columns(24).Label = "NB Left"
        iGrid.ColumnHeader.Columns(25).Label = "NB UTrn"
        For c = 26 To 29 Step 1
            iGrid.SetColumnVisible(c, False)
        Next c

        'sep column
        iGrid.Columns(30).Width = 8.0
        iGrid.Columns(30).BackColor = Color.SkyBlue
        iGrid.ColumnHeader.Columns(30).Label = " "

        'Bank 4 - EB
        iGrid.ColumnHeader.Columns(31).Label = "Bikes Peds"
        iGrid.ColumnHeader.Columns(32).Label = "EB Right"
        iGrid.ColumnHeader.Columns(33).Label = "EB Thru"
        iGrid.ColumnHeader.Columns(34).Label = "EB Left"
        iGrid.ColumnHeader.Columns(35).Label = "EB UTrn"
        For c = 36 To 39 Step 1
            iGrid.SetColumnVisible(c, False)
        Next c

        ' The Bikes Peds column of each group is hidden only when both bikes and pedestrians are
        ' off.
        If SP.BikesSelected = False And SP.PedsSelected = False Then
            iGrid.SetColumnVisible(1, False)
            iGrid.SetColumnVisible(11, False)
            iGrid.SetColumnVisible(21, False)
            iGrid.SetColumnVisible(31, False)
        End If
        ' The U-turn column of every bank group is hidden together when U-turns are not selected.
        If SP.UTurnSelected = False Then
            iGrid.SetColumnVisible(5, False)
            iGrid.SetColumnVisible(15, False)
            iGrid.SetColumnVisible(25, False)
            iGrid.SetColumnVisible(35, False)
        End If

        iGrid = Nothing
    End Sub

    ''' <summary>
    ''' Splits a line on commas into sRowDta starting at index 1. A field is stored only when a
    ''' comma follows it, so "5,7,0," fills indices 1..3, while "5,7,0" stores only 5 and 7. Indices
    ''' a line does not reach keep whatever an earlier call left, because the caller reuses one
    ''' array for every row. More fields than the array holds throw.
    ''' </summary>
    Private Sub GridRowData(ByVal sLine As String, ByRef sRowDta() As String)
        Dim s As String
        Dim sTempValue As String
        Dim DataLen As Short
        Dim p As Short
        Dim q As Short

        s = ""
        sTempValue = ""

        DataLen = Len(sLine)
        p = 1
        q = 1

        Do
            s = Mid(sLine, p, 1)
            If s = "," Then
                sRowDta(q) = sTempValue
                q = q + 1
                sTempValue = ""
            Else
                sTempValue = sTempValue & s
            End If

            p = p + 1
        Loop While p <= DataLen

    End Sub

    Private Sub btnGenerateReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerateReport.Click

        ' The study type decides which report is built and which dialog shows it; each report is
        ' generated before its dialog opens modally.
        If SP.StudyType = SP.enumStudytype.GAP_STUDY Then
            GenerateGapStudyReport()
            frmReportGapStudy1.ShowDialog()
        Else
            GenerateTurnCountReport()
            frmReportTurn.ShowDialog()
        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
        ' When the form was opened from the startup screen, that screen is shown again modally
        ' after this form closes.
        If SP.ReturnFormMode = SP.enumReturnForm.StartupPCT Then frmStartupCP.ShowDialog()
    End Sub

    Private Sub lblStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStatus.Click

        ' Clicking the status label fills the site and street boxes with fixed sample text.
        txtSiteCode.Text = "12345678"
        txtLocation1.Text = "Location 1"
        txtLocation2.Text = "Location 2"
        txtStreetNameNB.Text = "NB"
        txtStreetNameSB.Text = "SB"
        txtStreetNameEB.Text = "EB"
        txtStreetNameWB.Text = "WB"

    End Sub

    ''' <summary>
    ''' Copies car, truck and optional bank 3 and bank 4 report grids into gTMData(row, bank, legIn,
    ''' legOut). Cars fill bank 1 and trucks bank 2; the bank 3 and bank 4 grids are read only when
    ''' Bank1Selected.
    ''' </summary>
    Private Sub LoadGridToArray()
        Dim Rows As Short
        Dim Row As Short
        Dim Col As Short
        Dim Count As Short
        Dim Bank As Short
        Dim aCell As FarPoint.Win.Spread.Cell
        Dim iGrid As FarPoint.Win.Spread.SheetView
        Dim s As String
        Dim Value As Short
        Dim LegIn As Short
        Dim LegOut As Short
        Dim iRights As Short

        ' The row bound comes from the cars grid alone; any other grid with more rows would index
        ' past the array.
        Rows = vaTurnReportData_Cars.RowCount - 1

        If SP.Bank1Selected Then
            iRights = 4
        Else
            iRights = 2
        End If

        ' ReDim without Preserve discards earlier counts; leg indices run 0..8, and LegNumbers
        ' uses only 1..8.
        ReDim gTMData(Rows, iRights, 8, 8)

        ' Cars
        Bank = 1
        iGrid = vaTurnReportData_Cars

        For Row = 1 To iGrid.RowCount - 1
            For Col = 0 To 3
                For Count = 1 To 5
                    ' Value = Col * 5 + Count walks report columns 1..20 in groups of five. For
                    ' example, Col 2 and Count 3 give column 13, which maps from leg 5 to leg 1.
                    ' Value is then reused to hold the cell's count.
                    Value = Col * 5 + Count
                    LegNumbers(Value, LegIn, LegOut)
                    aCell = iGrid.Cells(Row, Value)
                    s = aCell.Text
                    ' A blank cell counts as 0; otherwise the cell value is converted to Short.
                    If s = "" Then Value = 0 Else Value = aCell.Value
                    gTMData(Row, Bank, LegIn, LegOut) = Value
                Next Count
            Next Col
        Next Row

        iGrid = Nothing
        Bank = 2
        iGrid = vaTurnReportData_Trucks

        For Row = 1 To iGrid.RowCount - 1
            For Col = 0 To 3
                For Count = 1 To 5
                    Value = Col * 5 + Count
                    LegNumbers(Value, LegIn, LegOut)
                    aCell = iGrid.Cells(Row, Value)
                    s = aCell.Text
                    If s = "" Then Value = 0 Else Value = aCell.Value
                    gTMData(Row, Bank, LegIn, LegOut) = Value
                Next Count
            Next Col
        Next Row

        iGrid = Nothing
        If SP.Bank1Selected Then
            Bank = 3

            iGrid = vaTurnReportData_Bank3
            For Row = 1 To iGrid.RowCount - 1
                For Col = 0 To 3
                    For Count = 1 To 5
                        Value = Col * 5 + Count
                        LegNumbers(Value, LegIn, LegOut)
                        aCell = iGrid.Cells(Row, Value)
                        s = aCell.Text
                        If s = "" Then Value = 0 Else Value = aCell.Value
                        gTMData(Row, Bank, LegIn, LegOut) = Value
                    Next Count
                Next Col
            Next Row

            iGrid = Nothing
            Bank = 4

            iGrid = vaTurnReportData_Bank4
            For Row = 1 To iGrid.RowCount - 1
                For Col = 0 To 3
                    For Count = 1 To 5
                        Value = Col * 5 + Count
                        LegNumbers(Value, LegIn, LegOut)
                        aCell = iGrid.Cells(Row, Value)
                        s = aCell.Text
                        If s = "" Then Value = 0 Else Value = aCell.Value
                        gTMData(Row, Bank, LegIn, LegOut) = Value
                    Next Count
                Next Col
            Next Row

            iGrid = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Maps report column 1..20 to an entry and exit leg. Columns 1-5 enter from leg 1, 6-10 from
    ''' leg 3, 11-15 from leg 5 and 16-20 from leg 7, and the first column of each group exits the
    ''' same leg. Any other column leaves LegIn and LegOut unchanged.
    ''' </summary>
    Private Sub LegNumbers(ByRef Col As Short, ByRef LegIn As Short, ByRef LegOut As Short)

        Select Case Col
            Case 1
                LegIn = 1
                LegOut = 1
            Case 2
                LegIn = 1
                LegOut = 7
            Case 3
                LegIn = 1
                LegOut = 5
            Case 4
                LegIn = 1
                LegOut = 3
            Case 5
                LegIn = 1
                LegOut = 2
            Case 6
                LegIn = 3
                LegOut = 3
            Case 7
                LegIn = 3
                LegOut = 1
            Case 8
                LegIn = 3
                LegOut = 7
            Case 9
                LegIn = 3
                LegOut = 5
            Case 10
                LegIn = 3
                LegOut = 4
            Case 11
                LegIn = 5
                LegOut = 5
            Case 12
                LegIn = 5
                LegOut = 3
            Case 13
                LegIn = 5
                LegOut = 1
            Case 14
                LegIn = 5
                LegOut = 7
            Case 15
                LegIn = 5
                LegOut = 6
            Case 16
                LegIn = 7
                LegOut = 7
            Case 17
                LegIn = 7
                LegOut = 5
            Case 18
                LegIn = 7
                LegOut = 3
            Case 19
                LegIn = 7
                LegOut = 1
            Case 20
                LegIn = 7
                LegOut = 8
        End Select

    End Sub

End Class
