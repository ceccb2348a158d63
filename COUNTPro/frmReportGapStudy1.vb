''' <summary>
''' Builds a landscape gap-study report into C1PrintDocument1, shows it in frPreview, and can export
''' it to PDF. Load sizes the form and starts a timer, and the first tick builds the report once,
''' reflows it and reveals the preview. PrintGapReport clears the document, sets margins and a page
''' footer, then adds the title, the header block and the gap table when the first report flag is
''' set. RenderGap1 copies the visible rows of the options form's gap sheet into a table and keeps
''' running per-column sums for each approach position, which it prints as a Grand Total block. The
''' PDF button exports the same document under the study name.
''' </summary>
Public Class frmReportGapStudy1

    Public cRepTotals As Short = 1
    Public cRepAMPeak As Short = 2
    Public cRepPMPeak As Short = 3

    Public cNB As Short = 1
    Public cSB As Short = 2
    Public cEB As Short = 3
    Public cWB As Short = 4

    Public gfntAxis As Font = New Font("Arial", 7.0!, FontStyle.Bold)
    Public gfntBold As Font = New Font("Arial", 9.0!, FontStyle.Bold)

    Structure PlotParms
        Dim MaxNumVeh As Integer
        Dim MaxTime As Integer
        Dim LineColor As Color
        Dim Start As Integer
    End Structure

    Public PP() As PlotParms

    Private Sub frmReportGapStudy1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitControls()
        ' Building the report is deferred to Timer1_Tick, which runs only after Load has returned
        ' and the form is showing.
        Timer1.Interval = 1000
        Timer1.Enabled = True
        
    End Sub

    Private Sub InitControls()

        ' The form takes 90% of the screen, e.g. 1920x1080 gives a 1728 by 972 form. The layout
        ' below is derived from that size.
        Me.Height = SYS.ScreenHeightResolution * 0.9
        Me.Width = SYS.ScreenWidthResolution * 0.9

        CenterToScreen()

        frPreview.Width = Me.Width - 40
        frPreview.Height = Me.Height - 80

        ' Exit is right-aligned with the preview's right edge, and the PDF button sits 60 pixels
        ' to its left on the same row.
        btnExit.Left = frPreview.Left + frPreview.Width - btnExit.Width
        btnExit.Top = Me.Height - btnExit.Height - 40
        btnExportToPDF.Top = btnExit.Top
        btnExportToPDF.Left = btnExit.Left - btnExportToPDF.Width - 60

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first, so the report is built on one tick only.
        Timer1.Enabled = False

        PrintGapReport(C1PrintDocument1)
        ' Reflow runs after all content is added, so layout and the [PageNo]/[PageCount] footer
        ' fields are resolved before the preview is shown.
        C1PrintDocument1.Reflow()

        frPreview.Visible = True

    End Sub

    Private Sub GoToNewPage(ByRef doc As C1.C1Preview.C1PrintDocument)

        ' An empty render object whose BreakAfter is Page forces the next body item onto a new
        ' page.
        Dim ren As New C1.C1Preview.RenderEmpty
        ren.BreakAfter = C1.C1Preview.BreakEnum.Page
        doc.Body.Children.Add(ren)

    End Sub

    Private Sub PrintGapReport(ByVal doc As C1.C1Preview.C1PrintDocument)

        ' Clearing first means a rebuild replaces the earlier content instead of appending to it.
        doc.Clear()
        doc.DefaultUnit = C1.C1Preview.UnitTypeEnum.Inch
        doc.PageLayout.PageSettings.BottomMargin = CType("0.5in", C1.C1Preview.Unit)
        doc.PageLayout.PageSettings.TopMargin = CType("0.15in", C1.C1Preview.Unit)
        doc.PageLayout.PageSettings.LeftMargin = CType("0.5in", C1.C1Preview.Unit)
        doc.PageLayout.PageSettings.RightMargin = CType("0.5in", C1.C1Preview.Unit)
        doc.PageLayout.PageSettings.Landscape = True

        Dim tbl As New C1.C1Preview.RenderTable
        ' The library substitutes [PageNo] and [PageCount] on each page when the footer is
        ' rendered.
        tbl.Cells(0, 0).Text = "COUNTpro Gap Report: Page [PageNo] of [PageCount]"
        tbl.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        tbl.Cells(0, 0).Style.Font = New Font("Arial", 8.0!, FontStyle.Regular)
        tbl.Cells(0, 0).Style.Borders.Top = C1.C1Preview.LineDef.DefaultBold
        tbl.Cells(0, 0).Style.Spacing.Top = "2mm"

        tbl.Cells(0, 1).Text = "trafficsurveys.example"
        tbl.Cells(0, 1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        tbl.Cells(0, 1).Style.Font = New Font("Arial", 8.0!, FontStyle.Regular)
        tbl.Cells(0, 1).Style.Borders.Top = C1.C1Preview.LineDef.DefaultBold
        tbl.Cells(0, 1).Style.Spacing.Top = "2mm"

        doc.PageLayout.PageFooter = tbl

        ' If this flag is false, the document keeps only its page settings and footer and gets no
        ' body.
        If Rep.PrintRep(1) Then
            RenderReportTitle(doc)
            RenderReportHeader(doc)
            RenderGap1(doc, frmReportOptions.vaGapData_Sheet1)
        End If

    End Sub

    Private Sub RenderReportTitle(ByVal doc As C1.C1Preview.C1PrintDocument)

        Dim s1 As String
        Dim s2 As String
        Dim s3 As String
        Dim rp1 As New C1.C1Preview.RenderParagraph
        Dim rp2 As New C1.C1Preview.RenderParagraph
        Dim rp3 As New C1.C1Preview.RenderParagraph
        Dim rptemp As New C1.C1Preview.RenderParagraph

        ' A trailing line break is appended to each title before it becomes its own centred
        ' paragraph.
        s1 = Rep.ReportTitle1 & vbCrLf
        s2 = Rep.ReportTitle2 & vbCrLf
        s3 = Rep.ReportTitle3 & vbCrLf


        rp1.Style.Font = New Font("Arial", 16.0!, FontStyle.Bold)
        rp1.Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rp1.Style.TextColor = Color.Blue
        rp1.Content.AddText(s1)
        doc.Body.Children.Add(rp1)

        rp2.Style.Font = New Font("Arial", 12.0!, FontStyle.Bold)
        rp2.Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rp2.Style.TextColor = Color.Black
        rp2.Content.AddText(s2)
        doc.Body.Children.Add(rp2)

        rp3.Style.Font = New Font("Arial", 10.0!, FontStyle.Bold)
        rp3.Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rp3.Style.TextColor = Color.Black
        rp3.Content.AddText(s3)
        ' A 2pt rule under the third title separates the titles from the header table.
        rp3.Style.Borders.Bottom = New C1.C1Preview.LineDef("2pt", Color.Black)
        rp3.Content.AddText(" ")
        doc.Body.Children.Add(rp3)

    End Sub

    Private Sub RenderReportHeader(ByVal doc As C1.C1Preview.C1PrintDocument)

        Dim tbl As New C1.C1Preview.RenderTable
        Dim rpTemp As New C1.C1Preview.RenderParagraph

        tbl.Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        tbl.Style.BackColor = Color.White
        tbl.Style.GridLines.All = Nothing

        ' The code sets three rows but writes cells in row 3. Widths across the six columns add up
        ' to 10.2 inches, and columns 2 and 3 act as blank spacers.
        tbl.Rows.Count = 3

        tbl.Cells(0, 0).Text = "File Name:"
        tbl.Cells(1, 0).Text = "Location:"
        tbl.Cells(2, 0).Text = ""
        tbl.Cells(3, 0).Text = ""

        tbl.Cells(0, 1).Text = Rep.StudyName
        tbl.Cells(1, 1).Text = Rep.Location1
        tbl.Cells(2, 1).Text = Rep.Location2
        tbl.Cells(3, 1).Text = ""

        tbl.Cells(0, 2).Text = ""
        tbl.Cells(1, 2).Text = ""

        tbl.Cells(0, 4).Text = "Site Code: "
        tbl.Cells(1, 4).Text = "Study Date:"
        tbl.Cells(2, 4).Text = ""

        tbl.Cells(0, 5).Text = Rep.SiteCode
        tbl.Cells(1, 5).Text = Rep.StudyDate


        tbl.Rows(0).Height = 0.18
        tbl.Rows(1).Height = 0.18
        tbl.Rows(2).Height = 0.18
        tbl.Rows(3).Height = 0.18
        tbl.Width = "auto"

        tbl.Cols(0).Width = 0.8
        tbl.Cols(0).Style.Font = New Font("Arial", 8.0!, FontStyle.Bold)
        tbl.Cols(1).Width = 2.5
        tbl.Cols(1).Style.Font = New Font("Arial", 8.0!, FontStyle.Regular)
        tbl.Cols(2).Width = 3.8
        tbl.Cols(2).Style.Font = New Font("Arial", 10.0!, FontStyle.Bold)
        tbl.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        tbl.Cells(1, 2).Style.TextColor = Color.Blue
        tbl.Cols(3).Width = 1.3
        tbl.Cols(4).Width = 0.8
        tbl.Cols(4).Style.Font = New Font("Arial", 8.0!, FontStyle.Bold)
        tbl.Cols(5).Width = 1.0
        tbl.Cols(5).Style.Font = New Font("Arial", 8.0!, FontStyle.Regular)

        doc.Body.Children.Add(tbl)

        ' A 2pt top border on a one-space paragraph draws the rule between the header and the gap
        ' table.
        rpTemp.Style.Borders.Top = New C1.C1Preview.LineDef("2.0pt", Color.Black)
        rpTemp.Content.AddText(" ")
        doc.Body.Children.Add(rpTemp)

    End Sub

    Private Sub RenderGap1(ByVal doc As C1.C1Preview.C1PrintDocument, ByVal vaXX As FarPoint.Win.Spread.SheetView)

        Dim r As Short
        Dim c As Short
        Dim rptr As Short
        Dim Trow As Short
        Dim Asum(,) As Object
        Dim sX As String
        Dim tbl As New C1.C1Preview.RenderTable
        Dim VehBin As Short
        Dim mVolSets As Short
        Dim vCnt As Short

        ' Asum is indexed by sheet column (0–18) and approach slot (1–4). The loops below
        ' therefore expect at most 19 sheet columns and at most four selected approaches.
        ReDim Asum(18, 4)

        tbl.Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        tbl.Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        tbl.Style.BackColor = Color.White
        tbl.Style.GridLines.All = C1.C1Preview.LineDef.Default
        tbl.Style.GridLines.Vert = New C1.C1Preview.LineDef("0.5pt", Color.LightBlue)
        tbl.Style.GridLines.Horz = New C1.C1Preview.LineDef("0.5pt", Color.LightBlue)
        tbl.Style.Font = New Font("Arial", 8.0!, FontStyle.Bold)

        mVolSets = Rep.NumGapApprSelected
        VehBin = 19
        ' Integer counts come from the sheet size. For example, 101 sheet rows give vCnt = 96/4 =
        ' 24, and with two approaches Trow = 24*2 + 2 + 1 = 51.
        vCnt = (vaXX.RowCount - 5) / 4
        Trow = (vCnt * mVolSets) + mVolSets + 1

        ' Rows 0 through mVolSets form the header group, which repeats at the top of every page.
        tbl.RowGroups(0, mVolSets + 1).Header = C1.C1Preview.TableHeaderEnum.Page
        tbl.RowGroups(0, 1).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        tbl.Cells(0, 0).Text = "Time"
        tbl.Cells(0, 1).Text = "Veh" & vbCrLf & "Count"
        tbl.Cells(0, 2).Text = "Gap" & vbCrLf & "Totals"

        ' Columns 3–17 get their labels from fnGapHeader, and column 18 is the open-ended "32+"
        ' bin.
        For c = 3 To 18
            If c = 18 Then
                tbl.Cells(0, c).Text = "32+"
            Else
                tbl.Cells(0, c).Text = fnGapHeader(c)
            End If
        Next c

        'Display column (time) subheadings: the approach names of the rows the report prints
        rptr = 0
        For r = 0 To 3
            ' Each visible sheet row among 0–3 adds one header row, filled with the column-0 text
            ' of the following sheet row. The number of header rows depends on visibility, not on
            ' mVolSets.
            If fnGapGridRowEnabled(vaXX, r) Then rptr = rptr + 1 : tbl.Cells(rptr, 0).Text = fnCellDta(vaXX, r + 1, 0)
        Next r

        'Merge Cells for time column sub headings
        For rptr = mVolSets + 1 To Trow Step mVolSets
            ' Each time label spans one table row per approach. With mVolSets = 2, the spans start
            ' at rows 3, 5, 7 and so on, each two rows tall.
            tbl.Cells(rptr, 0).SpanRows = mVolSets
        Next rptr

        Trow = mVolSets + 1

        For r = 5 To vaXX.RowCount - 1
            sX = fnCellDta(vaXX, r, 0)
            If sX <> "" Then
                ' Each non-blank time label from sheet row 5 onward goes into the first row of the
                ' next span.
                tbl.Cells(Trow, 0).Text = sX
                Trow = Trow + mVolSets
            End If
        Next r

        tbl.Rows(0).Height = 0.3
        tbl.Cols(0).Width = 0.5
        tbl.Cols(0).Style.BackColor = Color.White

        Dim Crow As Short
        Dim Ccol As Short
        Dim CT As FarPoint.Win.Spread.Cell
        Dim sVal As String
        Dim mCrow As Short
        Dim mVrow As Short

        With vaXX
            ' Data copying starts at sheet row 4 and table row mVolSets+1. Hidden rows are skipped
            ' without advancing Trow or mVrow, so the visible rows fill the table contiguously.
            Crow = 4
            Trow = mVolSets
            mCrow = mVolSets
            mVrow = 1
            Do
                If fnGapGridRowEnabled(vaXX, Crow) Then
                    tbl.Rows(Trow + 1).Height = 0.15
                    For Ccol = 1 To .ColumnCount - 1
                        CT = .Cells(Crow, Ccol)
                        sVal = CT.Text
                        tbl.Cells(Trow + 1, Ccol).Text = sVal
                        If sVal <> "" Then
                            ' mVrow cycles from 1 to mVolSets, so the nth visible row of each
                            ' group adds to slot n. With two approaches, visible rows alternate
                            ' between slots 1 and 2. Empty cells are skipped, and non-numeric text
                            ' makes CInt throw.
                            Asum(Ccol, mVrow) = Asum(Ccol, mVrow) + CInt(sVal)
                        End If
                    Next Ccol
                    Trow = Trow + 1
                    Crow = Crow + 1
                    mCrow = mCrow + 1
                    mVrow = mVrow + 1
                    If mVrow > mVolSets Then mVrow = 1
                    If mCrow > 40 Then mCrow = mVolSets
                Else
                    Crow = Crow + 1
                End If
            Loop While Crow <= .RowCount - 1

            'blank row 
            Trow = Trow + 3
            tbl.Cells(Trow, 0).Text = ""
            Trow = Trow + 1
            ' Grand Total 
            tbl.Cells(Trow + 1, 0).Text = "Grand Total"
            tbl.Cells(Trow + 1, 0).CellStyle.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
            ' The Grand Total label spans the mVolSets total rows, one row per approach slot.
            tbl.Cells(Trow + 1, 0).SpanRows = mVolSets


            For mVrow = 1 To mVolSets
                tbl.Rows(Trow + mVrow).Height = 0.3
                For Ccol = 1 To .ColumnCount - 1
                    ' A column that never received a number leaves Asum Nothing, which prints as
                    ' an empty string. A total of exactly -1 is printed as "-".
                    sX = Asum(Ccol, mVrow)
                    If sX = "-1" Then sX = "-"
                    tbl.Cells(Trow + mVrow, Ccol).Text = sX
                    tbl.Cells(Trow + mVrow, Ccol).CellStyle.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
                Next Ccol
            Next mVrow

        End With

        doc.Body.Children.Add(tbl)

    End Sub

    Private Function fnGapIntervalTime(ByVal vaXX As FarPoint.Win.Spread.SheetView, ByVal Row As Integer) As String

        Dim sTemp As String

        With vaXX
            ' If fnCellDta returns Nothing, the comparison with "" is False and the function
            ' returns "", so callers always get a string.
            sTemp = fnCellDta(vaXX, Row, 0)
            If sTemp <> "" Then
                Return sTemp
            Else
                Return ""
            End If
        End With

    End Function


    Private Function fnGapGridRowEnabled(ByVal vaXX As FarPoint.Win.Spread.SheetView, ByVal Row As Integer) As Boolean

        With vaXX
            ' Rows at or past RowCount count as disabled instead of raising an index error. This
            ' matters because RenderGap1 probes rows 0–3 whatever the sheet size is.
            If Row < .RowCount Then
                If .Rows(Row).Visible Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End With

    End Function

    Private Sub btnExportToPDF_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToPDF.Click

        Dim PDFExporter As New C1.C1Preview.Export.PdfExporter
        Dim FileString As String

        ' The study name is appended directly to SYS.PCTASFilePath, so that path must already end
        ' with a folder separator.
        FileString = SYS.PCTASFilePath & Rep.StudyName & ".pdf"

        Try
            PDFExporter.Document = C1PrintDocument1
            PDFExporter.ShowOptions = False
            PDFExporter.Export(FileString)

            MsgBox("PDF file created and saved.")

        Catch
            MsgBox("Problem creating PDF file. Contact Tech Support.")
        End Try

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        ' The form is closed and then disposed, releasing the preview and print document along
        ' with it.
        Me.Close()
        Me.Dispose()

    End Sub

End Class
