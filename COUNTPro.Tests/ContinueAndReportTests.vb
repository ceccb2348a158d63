' Continue a saved study (frmSelectStudy, then the study's form) and reports on a saved
' study (frmSelectStudy, frmReportOptions, frmReportTurn / frmReportGapStudy1).
Public Class ContinueAndReportTests

    Private Shared ChainInstalled As Boolean

    ' SB Thru cars and NB Right trucks per 15-minute interval from 07:00: the All sheet's interval
    ' totals are 0, 80, 0, 10, 60, 50, 40, 0.
    Private Shared ReadOnly CarsSBThru As Integer() = {0, 80, 0, 10, 40, 40, 30, 0}
    Private Shared ReadOnly TrucksNBRight As Integer() = {0, 0, 0, 0, 20, 10, 10, 0}

    ''' <summary>The globals a test starts from, with Main's modal-chain filter as the program has it.</summary>
    Private Shared Function Start(reportMode As Boolean) As String
        gProgramRunMode = 0
        gUserOs = 0
        ReadSystemSettings()
        If Not ChainInstalled Then Application.AddMessageFilter(New clsModalChain) : ChainInstalled = True
        Dim dir = NewFolder()
        SYS.PCTASFilePath = dir
        SYS.TemplateFilePath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates") & Path.DirectorySeparatorChar
        SYS.SaveTempFileAfterInterval = False
        SYS.DataInputMode = cCOUNTpadInput
        SP = New StudyParameters
        SP.ReportModeSelected = reportMode
        MakeAvi(dir & "site.avi", 7200)
        Return dir
    End Function

    ''' <summary>
    ''' A .pct in the layout the study forms save (version 1.2): 8 intervals of 15 minutes from
    ''' 07:00, rows of 40 columns after NumBanks leading rows, each cell followed by a comma.
    ''' </summary>
    Private Shared Sub WritePct(file As String, studyType As Integer, numBanks As Integer, rows As List(Of String()), Optional template As String = "Turn Count CountPad")
        Dim lines As New List(Of String) From {"1.2", fnPathName(file), "1", "site.avi", "1",
            "06/15/26", "07:00:00", "7200", "10", "1", "07:10:00", CStr(studyType), "15", "8", "None",
            "True", "True", "True", If(studyType = 22, "False", "True"), "False", "False", "False", "False",
            "False", "False", "False", "False", "False", "False", "False", "False",
            If(studyType = 22, "Gap Study", template), "False", "False", "False",
            "07:00:00", CStr(rows(0).Length + 1), CStr(8 * numBanks + numBanks), CStr(numBanks)}
        For Each r In rows
            lines.Add(String.Join("", r.Select(Function(v) v & ",")))
        Next
        IO.File.WriteAllLines(file, lines)
    End Sub

    ''' <summary>The turn study of CarsSBThru and TrucksNBRight: per interval a trucks row, then a cars row.</summary>
    Private Shared Sub WriteTurnStudy(file As String)
        Dim rows As New List(Of String())
        For i = 0 To 7
            Dim trucks(38) As String, cars(38) As String
            For c = 0 To 38 : trucks(c) = "" : cars(c) = "" : Next
            trucks(22 - 1) = CStr(TrucksNBRight(i))   ' grid column 22, NB Right
            cars(3 - 1) = CStr(CarsSBThru(i))          ' grid column 3, SB Thru
            rows.Add(trucks) : rows.Add(cars)
        Next
        WritePct(file, 2, 2, rows)
    End Sub

    ''' <summary>
    ''' A gap study where NB, EB and SB were counted (WB not): per interval a row for NB, EB, SB, WB.
    ''' Vehicle counts (column 1): NB 1, EB 10, SB 100 in every interval.
    ''' </summary>
    Private Shared Function GapRows() As List(Of String())
        Dim rows As New List(Of String())
        For i = 0 To 7
            For Each v In {"1", "10", "100", ""}
                Dim r(17) As String
                For c = 0 To 17 : r(c) = "" : Next
                r(0) = v
                rows.Add(r)
            Next
        Next
        Return rows
    End Function

    Private Shared Function Cell(sh As FarPoint.Win.Spread.SheetView, r As Integer, c As Integer) As String
        Return sh.Cells(r, c).Text
    End Function

    Private Shared Function RowOf(sh As FarPoint.Win.Spread.SheetView, label As String) As Integer
        For r = 0 To sh.RowCount - 1
            If Cell(sh, r, 0) = label Then Return r
        Next
        Return -1
    End Function

    ''' <summary>Opens frmReportOptions in report mode on the saved study, as frmSelectStudy leaves SP.</summary>
    Private Shared Function PreparedReportOptions(dir As String) As frmReportOptions
        SP.PCTASFilename = "site.pct"
        SP.PCTASStudySelected = True
        ReadPCTASStudyParms(SP, dir & "site.pct")
        SP.StudyName = "site"
        SP.ReturnFormMode = 0
        Dim o = COUNTPro.My.MyProject.Forms.frmReportOptions
        o.Show()
        Dim until = Date.Now.AddSeconds(10)
        Do Until o.btnGenerateReport.Visible OrElse Date.Now > until
            Pump(50)
        Loop
        Return o
    End Function

    <Fact>
    Public Sub ReportOptionsComputeHourAndGrandTotalsPercentagesPeakHourAndPhf()
        Dim dir = Start(True)
        WriteTurnStudy(dir & "site.pct")
        Dim o = PreparedReportOptions(dir)
        Try
            Dim all = o.vaTurnReportData_All
            ' Hour totals: 07:00 hour 90, 08:00 hour 150 (column 25), SB approach total column 6.
            Dim firstTotal = RowOf(all, "Total")
            Assert.Equal("90", Cell(all, firstTotal, 25))
            Assert.Equal("90", Cell(all, firstTotal, 6))
            Assert.Equal("150", Cell(all, firstTotal + 6, 25))
            Dim gt = RowOf(all, "Grand Total")
            Assert.Equal("240", Cell(all, gt, 25))
            Assert.Equal("200", Cell(all, gt, 3))       ' SB Thru
            Assert.Equal("40", Cell(all, gt, 14))       ' NB Right
            Assert.Equal("100", Cell(all, gt + 1, 3))   ' Appr %
            Assert.Equal("83.3", Cell(all, gt + 2, 3))  ' Total %: 200 of 240
            Assert.Equal("16.7", Cell(all, gt + 2, 14))
            ' Busiest four intervals: 07:45-08:30, 160 vehicles, busiest interval 60.
            Dim am = RowOf(all, "AM Pk Hr")
            Assert.Equal("07:45", Cell(all, am, 25))
            Assert.Equal("160", Cell(all, am + 1, 25))
            Assert.Equal("0.667", Cell(all, am + 2, 25))
            ' Each movement reports that same hour: SB Thru 10+40+40+30 over 4 x 40.
            Assert.Equal("120", Cell(all, am + 1, 3))
            Assert.Equal("0.750", Cell(all, am + 2, 3))
            Assert.Equal("07:00", o.txtReportStartTime.Text)
            Assert.Equal("09:00", o.txtReportEndTime.Text)

            ' Skipping the empty leading and trailing intervals moves the report times.
            o.chkSkipEmptyIntervals.Checked = True
            Assert.Equal("07:15", o.txtReportStartTime.Text)
            Assert.Equal("08:45", o.txtReportEndTime.Text)
            Assert.Equal("240", Cell(all, RowOf(all, "Grand Total"), 25))
        Finally
            o.Close()
            o.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub GapReportTotalsEachPrintedApproachInItsOwnRow()
        Dim dir = Start(True)
        WritePct(dir & "site.pct", 22, 4, GapRows())
        Dim o = PreparedReportOptions(dir)
        Dim totals As New List(Of String), pages = 0
        Try
            o.chkEBPrint.Checked = False
            Answering(Sub() o.btnGenerateReport.PerformClick(),
                      Function(f)
                          Dim g = TryCast(f, frmReportGapStudy1)
                          If g Is Nothing Then Return True
                          If g.C1PrintDocument1.PageCount = 0 Then Return False
                          Dim tbl = g.C1PrintDocument1.Body.Children.OfType(Of C1.C1Preview.RenderTable)().Last()
                          For r = 0 To tbl.Rows.Count - 1
                              If tbl.Cells(r, 0).Text = "Grand Total" Then
                                  totals.Add(tbl.Cells(r, 1).Text)
                                  totals.Add(tbl.Cells(r + 1, 1).Text)
                              End If
                          Next
                          pages = g.C1PrintDocument1.PageCount
                          Return Later(g, Sub()
                                              g.btnExportToPDF.PerformClick()
                                              g.btnExit.PerformClick()
                                          End Sub)
                      End Function)
        Finally
            o.Close()
            o.Dispose()
        End Try
        Assert.Equal({"8", "800"}, totals)
        Dim pdf = Text.Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(dir & "site.pdf"))
        Assert.Equal(pages, Text.RegularExpressions.Regex.Matches(pdf, "/Type\s*/Page\b(?!s)").Count)
    End Sub

    ''' <summary>
    ''' Picks the study in frmSelectStudy (shown as the start screen's Continue or Reports shows it,
    ''' but not modally: a test can't unwind Mono's nested loops below a disposed modal form) and
    ''' clicks Ok; answer(form) answers the forms that open from there, as Answering does.
    ''' </summary>
    Private Shared Sub SelectStudy(answer As Func(Of Form, Boolean))
        Dim s = COUNTPro.My.MyProject.Forms.frmSelectStudy
        s.Show()
        Answering(Sub() s.btnOk.PerformClick(), answer)
    End Sub

    <Fact>
    Public Sub ContinueReopensASavedTurnStudyWithItsGrid()
        Dim dir = Start(False)
        WriteTurnStudy(dir & "site.pct")
        Dim cells As String() = Nothing
        SelectStudy(Function(f)
                        Dim t = TryCast(f, frmTurnCountPad2)
                        If t Is Nothing Then Return CloseStartScreen(f)
                        If Not t.vaTurn2Data.Visible Then Return False
                        ' Read on one tick, closed on the next: the form's own tick may still be running.
                        If cells IsNot Nothing Then Return Later(f, AddressOf t.Close)
                        Dim sh = t.vaTurn2Data_Sheet1
                        cells = {sh.Cells(2, 0).Text, sh.Cells(5, 3).Text, sh.Cells(10, 22).Text, t.lblVideoTime.Text}
                        Return False
                    End Function)
        ' Interval 07:15 cars SB Thru 80, 08:00 trucks NB Right 20; the video stands at 07:10:00.
        Assert.Equal({"07:00", "80", "20", "07:10:00"}, cells)

        ' Without its video the study form says so and closes; one still open after 5 s is closed here.
        File.Delete(dir & "site.avi")
        Dim opened = Date.Now, leftOpen = False
        SelectStudy(Function(f)
                        Dim t = TryCast(f, frmTurnCountPad2)
                        If t Is Nothing Then Return CloseStartScreen(f)
                        If Date.Now < opened.AddSeconds(5) Then Return False
                        leftOpen = True
                        Return Later(f, AddressOf t.Close)
                    End Function)
        Assert.False(leftOpen)
    End Sub

    <Fact>
    Public Sub ReportsOnASavedTurnStudyShowTheReportPagesAndWriteTheirPdf()
        Dim dir = Start(True)
        WriteTurnStudy(dir & "site.pct")
        Dim pages = 0, kinds As String = Nothing
        SelectStudy(Function(f)
                        Dim o = TryCast(f, frmReportOptions)
                        If o IsNot Nothing Then
                            If Not o.btnGenerateReport.Visible Then Return False
                            ' Closed, not left by Exit: Exit's dispose-and-open-the-start-screen chain
                            ' can't be unwound by a test (Continue tests take that path).
                            Return Later(f, Sub()
                                                o.btnGenerateReport.PerformClick()
                                                o.Close()
                                            End Sub)
                        End If
                        Dim r = TryCast(f, frmReportTurn)
                        If r Is Nothing Then Return CloseStartScreen(f)
                        If Not r.frPreview.Visible Then Return False
                        pages = r.C1PrintDocument1.PageCount
                        kinds = String.Join(",", r.C1PrintDocument1.Body.Children.Cast(Of Object)().Select(Function(c) c.GetType().Name).Distinct())
                        Return Later(f, Sub()
                                            r.btnExportToPDF.PerformClick()
                                            r.btnExit.PerformClick()
                                        End Sub)
                    End Function)
        COUNTPro.My.MyProject.Forms.frmReportOptions.Dispose()
        ' Cars, Trucks and All Vehicles tables, the totals and AM peak hour drawings, two volume plots.
        Assert.Equal(7, pages)
        Assert.Contains("RenderImage", kinds)
        Dim pdf = Text.Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(dir & "site.pdf"))
        Assert.StartsWith("%PDF", pdf)
        Assert.Equal(pages, Text.RegularExpressions.Regex.Matches(pdf, "/Type\s*/Page\b(?!s)").Count)
    End Sub

    <Fact>
    Public Sub ContinueReopensASavedGapStudyBehindTheKeypadCheck()
        Dim dir = Start(False)
        WritePct(dir & "site.pct", 22, 4, GapRows())
        Dim pad = PIEHid32Net.PIEDevice.Attach()
        Dim cells As String() = Nothing
        Try
            SelectStudy(Function(f)
                            Dim g = TryCast(f, frmGapStudyCP)
                            If g Is Nothing Then Return CloseStartScreen(f)
                            If Application.OpenForms.Count > 1 Then Return False
                            ' Behind the keypad check, as the form goes on after it.
                            If Not g.Timer1.Enabled AndAlso Not g.frStartTime.Visible Then
                                g.Enumerate() : g.SetCallback() : g.Timer1.Enabled = True
                            End If
                            If Not g.vaGapData.Visible Then Return False
                            If cells IsNot Nothing Then Return Later(f, AddressOf g.Close)
                            Dim sh = g.vaGapData.ActiveSheet
                            cells = {sh.Cells(4, 0).Text, sh.Cells(4, 1).Text, sh.Cells(5, 1).Text, sh.Cells(6, 1).Text}
                            Return False
                        End Function)
        Finally
            pad.Detach()
        End Try
        Assert.Equal({"07:00", "1", "10", "100"}, cells)
    End Sub

    <Fact>
    Public Sub ContinueOfAKeyboardStudyCountsByItsOwnKeyTable()
        Dim dir = Start(False)
        Dim rows = Enumerable.Range(0, 32).Select(Function(i) Enumerable.Repeat("", 39).ToArray()).ToList()
        WritePct(dir & "site.pct", 8, 4, rows, "Turn Count KBQuattro")
        Dim typed = False, cells As String() = Nothing
        SelectStudy(Function(f)
                        Dim t = TryCast(f, frmTurnDX1Template)
                        If t Is Nothing Then Return CloseStartScreen(f)
                        If Not t.btnStartStudy.Visible OrElse t.Timer1.Enabled Then Return False
                        If Not typed Then
                            typed = True
                            ' KBQuattro's ] is its Buses bank: SB Right once in Cars, once in Buses.
                            t.BeginInvoke(Sub()
                                              t.btnStartStudy.PerformClick()
                                              Type(t, "1]1")
                                          End Sub)
                            Return False
                        End If
                        If cells IsNot Nothing Then Return Later(f, AddressOf t.Close)
                        Dim sh = t.vaTurn2Data_Sheet1
                        cells = {t.lblCurrentTemplate.Text, sh.Cells(4, 1).Text, sh.Cells(6, 1).Text}
                        Return False
                    End Function)
        ' Interval 07:00 (the video stands at 07:10): rows 4 to 7 are Cars, Trucks, Buses, Other.
        Assert.Equal({"Turn Count KBQuattro", "1", "1"}, cells)
    End Sub

End Class
