' Builds a landscape, multi-section turning-movement report into C1PrintDocument1, shows it in a
' preview control and can export it to PDF. Load sizes the controls and starts a one-second timer.
' The first tick stops the timer, calls PrintTM1Report to rebuild the document, reflows it and
' shows the preview. PrintTM1Report chooses sections and vehicle banks from the shared Rep
' settings and calls renderers that read counts from SheetView grids on frmReportOptions, mostly
' vaTurnReportData_All. Those renderers assume a fixed sheet layout: column 0 holds the time, each
' approach takes six columns starting at 1, 7, 13 and 19, column 25 holds the intersection total,
' and statistics rows sit at fixed offsets from Rep.TotalsRow. In the chart path, SetXAxis must
' run before the plot array is sized, because fnPlotUnitMajor sets Rep.PlotInterval and
' Rep.NumIntervals, which fnVolPlot1 and PlotVolumeData then read.
Option Strict Off
Option Explicit On

Imports C1.C1Preview
Imports FarPoint.Win.Spread

Public Class frmReportTurn

    ''' <summary>
    ''' Report-type codes passed to RenderTurnIntDrawing1 and the CreateApproachTable methods.
    ''' cRepTotals reads Rep.TotalsRow. cRepAMPeak reads the AM statistics (Rep.AMPeakRow for the
    ''' title, Rep.TotalsRow + 5 for the movement volumes). cRepPMPeak reads the PM statistics
    ''' (Rep.PMPeakRow and Rep.TotalsRow + 9). Changing these values changes which branch each of
    ''' those methods takes.
    ''' </summary>
    Public cRepTotals As Short = 1
    Public cRepAMPeak As Short = 2
    Public cRepPMPeak As Short = 3

    ''' <summary>
    ''' Approach codes, used only as Select Case keys in fnTotalsIn and fnTotalsOut. Their order
    ''' (NB, SB, EB, WB) is not the sheet's column order, which puts SB first (columns 1 to 6), then
    ''' WB, NB and EB.
    ''' </summary>
    Public cNB As Short = 1
    Public cSB As Short = 2
    Public cEB As Short = 3
    Public cWB As Short = 4

    ''' <summary>
    ''' Shared fonts. gfntAxis labels both chart axes. gfntBold is used for the peak-statistic row
    ''' labels in RenderTurnCount1.
    ''' </summary>
    Public gfntAxis As New Font("Arial", 7, FontStyle.Bold)
    Public gfntBold As New Font("Arial", 9, FontStyle.Bold)

    Public Structure PlotParms
        Public LineColor As System.Drawing.Color
        Public MaxNumVeh As Integer
        Public MaxTime As Integer
        Public Start As Integer
    End Structure
    Public PP() As PlotParms

    ''' <summary>
    ''' Only sizes the window and arms the timer, so the report is built one second after Load has
    ''' returned rather than inside it.
    ''' </summary>
    Private Sub frmReportTurn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitControls()
        ' Interval is in milliseconds: 1000 gives a single one-second delay before the report is
        ' built.
        Timer1.Interval = 1000
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs the build exactly once: the timer is disabled first, so later ticks cannot rebuild the
    ''' document while it is being built or shown.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        PrintTM1Report(C1PrintDocument1)
        ' Reflow lays out the newly added render objects into pages before the preview is made
        ' visible. Without it, the page count and the footer's page numbers may not match the
        ' content.
        C1PrintDocument1.Reflow()
        frPreview.Visible = True
    End Sub

    ''' <summary>
    ''' Closes the form and then disposes it, which releases the preview, chart and print document
    ''' controls it owns.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole document on every call. Sections come in a fixed order, each switched by
    ''' Rep.PrintRep(1..6). A section adds a page break before itself only when an earlier section
    ''' was printed, so the first printed section opens page 1. Inside sections 1 and 6, banks 2 to
    ''' 4 start with a break only when an earlier bank of that section was printed.
    ''' </summary>
    Private Sub PrintTM1Report(ByVal doc As C1PrintDocument)

        ' Clear empties the body so a repeat call does not append a second copy. DefaultUnit set
        ' to inches makes every bare numeric size and position below (row heights such as 0.18,
        ' X/Y such as 4.3) mean inches.
        doc.Clear()
        doc.DefaultUnit = UnitTypeEnum.Inch

        ' Margins are given as strings with units. Landscape gives the 26-column turn tables their
        ' width.
        doc.PageLayout.PageSettings.BottomMargin = "0.5in"
        doc.PageLayout.PageSettings.TopMargin = "0.15in"
        doc.PageLayout.PageSettings.LeftMargin = "0.5in"
        doc.PageLayout.PageSettings.RightMargin = "0.5in"
        doc.PageLayout.PageSettings.Landscape = True

        ' One-row, two-cell table used as the page footer. [PageNo] and [PageCount] are C1
        ' document tags that are filled in for each page at layout time. Both cells draw a bold
        ' top rule, which makes the footer line.
        Dim tTitle As New RenderTable
        tTitle.Cells(0, 0).Text = "COUNTpro Turning Movement Report: Page [PageNo] of [PageCount]"
        tTitle.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Left
        tTitle.Cells(0, 0).Style.Font = New Font("Arial", 8, FontStyle.Regular)
        tTitle.Cells(0, 0).Style.Borders.Top = LineDef.DefaultBold
        tTitle.Cells(0, 0).Style.Spacing.Top = "2mm"

        tTitle.Cells(0, 1).Text = "trafficreports.example"
        tTitle.Cells(0, 1).Style.TextAlignHorz = AlignHorzEnum.Right
        tTitle.Cells(0, 1).Style.Font = New Font("Arial", 8, FontStyle.Regular)
        tTitle.Cells(0, 1).Style.Borders.Top = LineDef.DefaultBold
        tTitle.Cells(0, 1).Style.Spacing.Top = "2mm"

        ' Assigning the table to PageLayout.PageFooter repeats it on every page instead of placing
        ' it once in the body.
        doc.PageLayout.PageFooter = tTitle

        ' Section 1 prints one count table for each selected bank. Rep.CurBankName must be set
        ' before RenderReportHeader, because the header shows that value in its centre column.
        If Rep.PrintRep(1) = True Then
            If Rep.PrintBank1 = True Then
                Rep.CurBankName = "Cars and Peds"
                RenderReportTitle(doc)
                RenderReportHeader(doc)
                ' Each bank passes its own sheet. fnOtherDesc reads that sheet's SheetName to
                ' label the first column of each approach.
                RenderTurnCount1(doc, frmReportOptions.vaTurnReportData_Cars)
            End If

            If Rep.PrintBank2 = True Then
                If Rep.PrintBank1 = True Then GoToNewPage(doc)
                Rep.CurBankName = "Trucks and Bikes"
                RenderReportTitle(doc)
                RenderReportHeader(doc)
                RenderTurnCount1(doc, frmReportOptions.vaTurnReportData_Trucks)
            End If

            If Rep.PrintBank3 = True Then
                If Rep.PrintBank1 = True Or Rep.PrintBank2 = True Then GoToNewPage(doc)
                Rep.CurBankName = "Bank 3"
                RenderReportTitle(doc)
                RenderReportHeader(doc)
                RenderTurnCount1(doc, frmReportOptions.vaTurnReportData_Bank3)
            End If

            If Rep.PrintBank4 = True Then
                If Rep.PrintBank1 = True Or Rep.PrintBank2 = True Or Rep.PrintBank3 = True Then GoToNewPage(doc)
                Rep.CurBankName = "Bank 4"
                RenderReportTitle(doc)
                RenderReportHeader(doc)
                RenderTurnCount1(doc, frmReportOptions.vaTurnReportData_Bank4)
            End If

        End If

        ' Section 2 is the combined all-bank table. It breaks to a new page only when section 1
        ' also printed.
        If Rep.PrintRep(2) = True Then
            If Rep.PrintRep(1) = True Then
                GoToNewPage(doc)
            End If
            Rep.CurBankName = "All Vehicles"
            RenderReportTitle(doc)
            RenderReportHeader(doc)
            RenderTurnCombo1(doc)
        End If

        ' Section 3 is the intersection diagram of total volumes read from Rep.TotalsRow.
        If Rep.PrintRep(3) = True Then
            If Rep.PrintRep(1) = True Or Rep.PrintRep(2) = True Then
                GoToNewPage(doc)
            End If
            Rep.CurBankName = "All Vehicles"
            RenderReportTitle(doc)
            RenderReportHeader(doc)
            RenderTurnIntDrawing1(doc, cRepTotals)
        End If

        ' Sections 4 and 5 (AM and PM peak diagrams) need PrintBank1 as well as their PrintRep
        ' flag before they render. The page break above depends only on the PrintRep flags of
        ' earlier sections.
        If Rep.PrintRep(4) = True Then
            If Rep.PrintRep(1) = True Or Rep.PrintRep(2) = True Or Rep.PrintRep(3) = True Then
                GoToNewPage(doc)
            End If
            If Rep.PrintBank1 = True Then
                Rep.CurBankName = "All Vehicles"
                RenderReportTitle(doc)
                RenderReportHeader(doc)
                RenderTurnIntDrawing1(doc, cRepAMPeak)
            End If
        End If

        If Rep.PrintRep(5) = True Then
            If Rep.PrintRep(1) = True Or Rep.PrintRep(2) = True Or Rep.PrintRep(3) = True Or Rep.PrintRep(4) = True Then
                GoToNewPage(doc)
            End If
            If Rep.PrintBank1 = True Then
                Rep.CurBankName = "All Vehicles"
                RenderReportTitle(doc)
                RenderReportHeader(doc)
                RenderTurnIntDrawing1(doc, cRepPMPeak)
            End If
        End If

        ' Section 6 draws one volume chart for each selected bank. The bank names here are "Cars"
        ' and "Trucks" rather than section 1's combined names.
        If Rep.PrintRep(6) = True Then
            If Rep.PrintRep(1) = True Or Rep.PrintRep(2) = True Or Rep.PrintRep(3) = True Or Rep.PrintRep(4) = True Or Rep.PrintRep(5) = True Then
                GoToNewPage(doc)
            End If
            If Rep.PrintBank1 = True Then
                Rep.CurBankName = "Cars"
                RenderReportTitle(doc)
                RenderReportHeader(doc)
                ' The third argument is the RepType parameter. RenderTurnPlotVols1 passes only the
                ' sheet on to fnVolPlot1.
                RenderTurnPlotVols1(doc, frmReportOptions.vaTurnReportData_Cars, 0)
            End If

            If Rep.PrintBank2 = True Then
                If Rep.PrintBank1 = True Then GoToNewPage(doc)
                Rep.CurBankName = "Trucks"
                RenderReportTitle(doc)
                RenderReportHeader(doc)
                RenderTurnPlotVols1(doc, frmReportOptions.vaTurnReportData_Trucks, 0)
            End If
            If Rep.PrintBank3 = True Then
                If Rep.PrintBank1 = True Or Rep.PrintBank2 = True Then GoToNewPage(doc)
                Rep.CurBankName = "Bank 3"
                RenderReportTitle(doc)
                RenderReportHeader(doc)
                RenderTurnPlotVols1(doc, frmReportOptions.vaTurnReportData_Bank3, 0)
            End If
            If Rep.PrintBank4 = True Then
                If Rep.PrintBank1 = True Or Rep.PrintBank2 = True Or Rep.PrintBank3 = True Then GoToNewPage(doc)
                Rep.CurBankName = "Bank 4"
                RenderReportTitle(doc)
                RenderReportHeader(doc)
                RenderTurnPlotVols1(doc, frmReportOptions.vaTurnReportData_Bank4, 0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds an empty render object whose BreakAfter is Page, so whatever is added to the body next
    ''' starts on a new page. This is the only page-break mechanism that PrintTM1Report uses.
    ''' </summary>
    Private Sub GoToNewPage(ByRef doc As C1PrintDocument)
        Dim rpage As New RenderEmpty
        rpage.BreakAfter = BreakEnum.Page
        doc.Body.Children.Add(rpage)
    End Sub

    ''' <summary>
    ''' Adds three centred paragraphs from Rep.ReportTitle1 to ReportTitle3 at 16, 12 and 10 point
    ''' bold, the first in blue. Each string gets a trailing vbCrLf, which leaves an empty line
    ''' under each title.
    ''' </summary>
    Private Sub RenderReportTitle(ByVal doc As C1PrintDocument)
        Dim sTitle1 As String
        Dim sTitle2 As String
        Dim sTitle3 As String

        Dim pTitle1 As New RenderParagraph
        Dim pTitle2 As New RenderParagraph
        Dim pTitle3 As New RenderParagraph
        Dim pTitle4 As New RenderParagraph

        sTitle1 = Rep.ReportTitle1 + vbCrLf
        sTitle2 = Rep.ReportTitle2 + vbCrLf
        sTitle3 = Rep.ReportTitle3 + vbCrLf

        pTitle1.Style.Font = New System.Drawing.Font("Arial", 16, FontStyle.Bold)
        pTitle1.Style.TextAlignHorz = AlignHorzEnum.Center
        pTitle1.Style.TextColor = Color.Blue
        pTitle1.Content.AddText(sTitle1)
        doc.Body.Children.Add(pTitle1)

        pTitle2.Style.Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        pTitle2.Style.TextAlignHorz = AlignHorzEnum.Center
        pTitle2.Style.TextColor = Color.Black
        pTitle2.Content.AddText(sTitle2)
        doc.Body.Children.Add(pTitle2)

        pTitle3.Style.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        pTitle3.Style.TextAlignHorz = AlignHorzEnum.Center
        pTitle3.Style.TextColor = Color.Black
        pTitle3.Content.AddText(sTitle3)
        ' A 2pt bottom border on the third paragraph draws a rule under the title block. The extra
        ' space appended below adds a little text after the line break, so the border sits below a
        ' full line.
        pTitle3.Style.Borders.Bottom = New LineDef("2pt", Color.Black)
        pTitle3.Content.AddText(" ")
        doc.Body.Children.Add(pTitle3)

    End Sub

    ''' <summary>
    ''' Lays out a borderless, six-column header: labels in columns 0 and 4, values in columns 1 and
    ''' 5, and Rep.CurBankName centred in blue in column 2. Column 3 is a 1.3 inch spacer. The fixed
    ''' widths add up to 10.2 inches.
    ''' </summary>
    Private Sub RenderReportHeader(ByVal doc As C1PrintDocument)

        Dim p As New RenderParagraph
        Dim t As New RenderTable

        t.Style.TextAlignHorz = AlignHorzEnum.Left
        t.Style.BackColor = Color.White
        t.Style.GridLines.All = Nothing

        ' Cells are still written to row 3 below, and rows 0 to 3 each get a height of 0.18
        ' inches.
        t.Rows.Count = 3

        t.Cells(0, 0).Text = "File Name:"
        t.Cells(1, 0).Text = "Location:"
        t.Cells(2, 0).Text = ""
        t.Cells(3, 0).Text = ""

        t.Cells(0, 1).Text = Rep.StudyName
        t.Cells(1, 1).Text = Rep.Location1
        t.Cells(2, 1).Text = Rep.Location2
        t.Cells(3, 1).Text = ""

        t.Cells(0, 2).Text = ""
        t.Cells(1, 2).Text = Rep.CurBankName

        t.Cells(0, 4).Text = "Site Code: "
        t.Cells(1, 4).Text = "Study Date:"
        t.Cells(2, 4).Text = ""
        t.Cells(0, 5).Text = Rep.SiteCode
        t.Cells(1, 5).Text = Rep.StudyDate

        t.Rows(0).Height = 0.18
        t.Rows(1).Height = 0.18
        t.Rows(2).Height = 0.18
        t.Rows(3).Height = 0.18

        t.Width = "auto"

        t.Cols(0).Width = 0.8
        t.Cols(0).Style.Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        t.Cols(1).Width = 2.5
        t.Cols(1).Style.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        t.Cols(2).Width = 3.8
        t.Cols(2).Style.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        t.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Center

        t.Cells(1, 2).Style.TextColor = Color.Blue

        t.Cols(3).Width = 1.3
        t.Cols(4).Width = 0.8
        t.Cols(4).Style.Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        t.Cols(5).Width = 1.0
        t.Cols(5).Style.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)

        doc.Body.Children.Add(t)

        ' An empty paragraph with a 2pt top border draws the rule under the header. The single
        ' space gives the paragraph content, so it takes up a line.
        p.Style.Borders.Top = New LineDef("2.0pt", Color.Black)
        p.Content.AddText(" ")
        doc.Body.Children.Add(p)

    End Sub

    ''' <summary>
    ''' Copies one bank's sheet into a 26-column table. Rows 0 and 1 are headers that repeat on
    ''' every page. Data rows follow from the report start time up to, but not including, the end
    ''' time. Then come Grand Total, Appr % and Total %, and optional AM and PM peak blocks read at
    ''' fixed offsets from the totals row. The sheet's "-1" values are shown as "-".
    ''' </summary>
    Private Sub RenderTurnCount1(ByVal doc As C1PrintDocument, ByVal vaXX As SheetView)

        Dim t As New RenderTable
        t.Style.TextAlignHorz = AlignHorzEnum.Center
        t.Style.TextAlignVert = AlignVertEnum.Center
        t.Style.BackColor = Color.White
        t.Style.GridLines.All = LineDef.Default
        t.Style.GridLines.Vert = New LineDef("0.5pt", Color.LightBlue)
        t.Style.GridLines.Horz = New LineDef("0.5pt", Color.LightBlue)
        t.Style.Font = New Font("Arial", 8, FontStyle.Bold)

        Dim MaxRows As Short = 26

        Dim CurDataRow As Short
        Dim CurTime As String

        Dim CurCell As FarPoint.Win.Spread.Cell

        Dim CellBkColor As System.Drawing.Color

        Dim cData As Short
        Dim nData As Short
        Dim TotRow As Short

        With t
            ' RowGroups(0, 2) marks table rows 0 and 1 as a page header, so the approach names and
            ' movement labels repeat at the top of every page the table spans.
            .RowGroups(0, 2).Header = TableHeaderEnum.Page
            .RowGroups(0, 1).Style.TextAlignVert = AlignVertEnum.Center

            ' Each approach name spans the six columns of its block: SB 1 to 6, WB 7 to 12, NB 13
            ' to 18 and EB 19 to 24. Column 25 is the intersection total.
            .Cells(0, 1).SpanCols = 6
            .Cells(0, 7).SpanCols = 6
            .Cells(0, 13).SpanCols = 6
            .Cells(0, 19).SpanCols = 6

            .Cells(0, 1).Text = Rep.SBApprName + vbCrLf + "Southbound"
            .Cells(0, 7).Text = Rep.WBApprName + vbCrLf + "Westbound"
            .Cells(0, 13).Text = Rep.NBApprName + vbCrLf + "Northbound"
            .Cells(0, 19).Text = Rep.EBApprName + vbCrLf + "Eastbound"

            .RowGroups(1, 1).Style.TextAlignVert = AlignVertEnum.Center

            .Cells(1, 0).Text = "Time"
            ' The first column of each approach takes its label from the bank sheet's name: for
            ' example "Peds" for the Cars sheet and "Bikes" for the Trucks sheet.
            .Cells(1, 1).Text = fnOtherDesc(vaXX)
            .Cells(1, 2).Text = "Right"
            .Cells(1, 3).Text = "Thru"
            .Cells(1, 4).Text = "Left"
            .Cells(1, 5).Text = "U-Turn"
            .Cells(1, 6).Text = "Appr Total"
            .Cells(1, 7).Text = fnOtherDesc(vaXX)
            .Cells(1, 8).Text = "Right"
            .Cells(1, 9).Text = "Thru"
            .Cells(1, 10).Text = "Left"
            .Cells(1, 11).Text = "U-Turn"
            .Cells(1, 12).Text = "Appr Total"
            .Cells(1, 13).Text = fnOtherDesc(vaXX)
            .Cells(1, 14).Text = "Right"
            .Cells(1, 15).Text = "Thru"
            .Cells(1, 16).Text = "Left"
            .Cells(1, 17).Text = "U-Turn"
            .Cells(1, 18).Text = "Appr Total"
            .Cells(1, 19).Text = fnOtherDesc(vaXX)
            .Cells(1, 20).Text = "Right"
            .Cells(1, 21).Text = "Thru"
            .Cells(1, 22).Text = "Left"
            .Cells(1, 23).Text = "U-Turn"
            .Cells(1, 24).Text = "Appr Total"
            .Cells(1, 25).Text = "Int Total"

            .Rows(0).Height = 0.3
            .Rows(1).Height = 0.3

            .Cols(0).Width = 0.4
            .Cols(0).Style.BackColor = Color.White

        End With

        ' Only columns 1 to 20 get an explicit 0.375 inch width. Column 0 is 0.4 inches, and
        ' columns 21 to 25 keep the table's default sizing.
        For C As Short = 1 To 20
            t.Cols(C).Width = 0.375
        Next

        With vaXX
            ' Sheet row 0 is skipped. nData starts at 1, and the copy loop writes to table row
            ' nData + 1, so the first data row lands on table row 2, under the two header rows.
            CurDataRow = 1
            nData = 1

            ' Skips sheet row 0 and scans down to the row whose time matches Rep.ReportStartTime.
            ' A start time found in no row before the totals starts the table at row 1.
            Do
                cData = 0
                CurCell = .Cells(CurDataRow, cData)
                CurTime = CurCell.Text
                If fnSameTime(CurTime, Rep.ReportStartTime) = True Then
                    Exit Do
                End If
                CurDataRow += 1
                ' For example, with TotalsRow = 40 the rows tested are 1 to 38. When the counter
                ' reaches 39 it falls back to 1, and the search stops.
                If CurDataRow >= Rep.TotalsRow - 1 Then CurDataRow = 1 : Exit Do
            Loop

            ' Copies one sheet row per pass into table row nData + 1. Rows whose time is "Total"
            ' or "Grand Total" are copied and get a top rule. Any other row whose time matches
            ' Rep.ReportEndTime stops the loop before it is copied, so the end time is exclusive.
            ' The loop also stops once it reaches Rep.TotalsRow.
            Do
                cData = 0
                CurCell = .Cells(CurDataRow, cData)
                CurTime = CurCell.Text
                If CurTime = "Total" Or CurTime = "Grand Total" Then
                    CellBkColor = Color.LightYellow
                Else
                    CellBkColor = Color.White
                    If fnSameTime(CurTime, Rep.ReportEndTime) = True Then
                        Exit Do
                    End If
                End If

                ' Every sheet column is copied as displayed text, including column 0, so the time
                ' string is written as is.
                For cData = 0 To .ColumnCount - 1
                    CurCell = .Cells(CurDataRow, cData)
                    CurTime = CurCell.Text
                    t.Cells(nData + 1, cData).Text = CurTime
                    If Mid(CurTime, 3, 1) = ":" Then
                    Else
                    End If

                    t.Rows(nData + 1).Height = 0.15

                    ' LightYellow is used here only as a marker for a subtotal row. It adds a 1pt
                    ' black top rule to each cell in that row, and the white and yellow values
                    ' themselves are not applied to the cells.
                    If CellBkColor = Color.LightYellow Then
                        t.Cells(nData + 1, cData).CellStyle.Borders.Top = New LineDef("1.0pt", Color.Black)
                    End If
                Next

                CurDataRow += 1
                nData += 1

            Loop While CurDataRow < Rep.TotalsRow

            ' After the loop, nData is the last table row written, so this step puts Grand Total
            ' on the row directly below it.
            nData += 1

            'end rows
            t.Cells(nData, 0).Text = "Grand Total"
            t.Cells(nData, 0).CellStyle.TextAlignVert = AlignVertEnum.Center

            For cData = 1 To .ColumnCount - 1
                ' CurDataRow is Rep.TotalsRow when the copy ran to the totals. When the end-time
                ' match stopped the copy, it is the row of that match. The Grand Total, Appr % and
                ' Total % rows are read from CurDataRow, + 1 and + 2.
                CurCell = .Cells(CurDataRow + 0, cData)
                CurTime = CurCell.Text
                ' The sheet stores -1 where a value does not apply. Its text "-1" is shown as a
                ' dash here and in every block below.
                If CurTime = "-1" Then
                    CurTime = "-"
                End If

                t.Cells(nData, cData).Text = CurTime
                t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
            Next

            ' TotRow keeps the sheet row the three summary rows were read from. The AM and PM
            ' blocks address their rows from it. AM reads TotRow + 4, + 5 and + 6. PM reads TotRow
            ' + 8, + 9 and + 10.
            TotRow = CurDataRow
            nData += 1

            t.Cells(nData, 0).Text = "Appr %"
            t.Cells(nData, 0).CellStyle.TextAlignVert = AlignVertEnum.Center

            ' Appr % and Total % start at column 2, so table column 1 stays empty on these rows.
            ' Columns 7, 13 and 19 are still copied.
            For cData = 2 To .ColumnCount - 1
                CurCell = .Cells(CurDataRow + 1, cData)
                CurTime = CurCell.Text
                If CurTime = "-1" Then
                    CurTime = "-"
                End If

                t.Cells(nData, cData).Text = CurTime
                t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

            Next

            nData += 1
            t.Cells(nData, 0).Text = "Total %"
            t.Cells(nData, 0).CellStyle.TextAlignVert = AlignVertEnum.Center

            For cData = 2 To .ColumnCount - 1
                CurCell = .Cells(CurDataRow + 2, cData)
                CurTime = CurCell.Text
                If CurTime = "-1" Then
                    CurTime = "-"
                End If

                t.Cells(nData, cData).Text = CurTime
                t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
            Next

            If Rep.PrintAMPeakHrStats = True Then
                ' Starting at TotRow + 3 and reading CurDataRow + 1 makes the first AM read hit
                ' TotRow + 4. The two increments further down move it to + 5 and + 6.
                CurDataRow = CShort(TotRow + 3)
                nData += 1

                ' One spacer row with a single space and a white background separates the
                ' percentage rows from the peak statistics.
                t.Cells(nData, 0).Text = " "
                t.Rows(nData).Style.BackColor = Color.White
                nData += 1

                t.Cells(nData, 0).Text = "AM Pk Hr"
                t.Cells(nData, 0).CellStyle.TextAlignVert = AlignVertEnum.Center
                ' Visits the five movement and total columns of each approach, c = 2 to 6, offset
                ' by six per approach. For example, rAppr = 2 and c = 4 give column 16 (NB Left).
                ' Each approach's first column is left blank. Column 25 is copied separately after
                ' the loops.
                For rAppr As Short = 0 To 3
                    For c As Short = 2 To 6
                        cData = CShort(rAppr * 6 + c)
                        CurCell = .Cells(CurDataRow + 1, cData)
                        CurTime = CurCell.Text
                        If CurTime = "-1" Then
                            CurTime = "-"
                        End If
                        t.Cells(nData, cData).Text = CurTime
                        t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
                    Next
                Next

                cData = 25
                CurCell = .Cells(CurDataRow + 1, cData)
                CurTime = CurCell.Text
                If CurTime = "-1" Then
                    CurTime = "-"
                End If
                t.Cells(nData, cData).Text = CurTime
                t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

                nData += 1
                CurDataRow += 1

                ' The volume and PHF rows get the bold 9pt font and a 0.3 inch height. The "AM Pk
                ' Hr" label keeps the table's 8pt font.
                t.Cells(nData, 0).Text = "AM Pk Vol"
                t.Cells(nData, 0).CellStyle.Font = gfntBold
                t.Cells(nData, 0).CellStyle.TextAlignVert = AlignVertEnum.Center
                t.Rows(nData).Height = 0.3

                For rAppr As Short = 0 To 3
                    For c As Short = 2 To 6
                        cData = CShort(rAppr * 6 + c)

                        CurCell = .Cells(CurDataRow + 1, cData)
                        CurTime = CurCell.Text
                        If CurTime = "-1" Then
                            CurTime = "-"
                        End If

                        t.Cells(nData, cData).Text = CurTime
                        t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
                    Next
                Next

                cData = 25
                CurCell = .Cells(CurDataRow + 1, cData)
                CurTime = CurCell.Text
                If CurTime = "-1" Then
                    CurTime = "-"
                End If
                t.Cells(nData, cData).Text = CurTime
                t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
                t.Rows(nData).Height = 0.3

                nData += 1
                CurDataRow += 1
                t.Rows(nData).Height = 0.3

                t.Cells(nData, 0).Text = "AM PHF"
                t.Cells(nData, 0).CellStyle.Font = gfntBold
                t.Cells(nData, 0).CellStyle.TextAlignVert = AlignVertEnum.Center

                For rAppr As Short = 0 To 3
                    For c As Short = 2 To 6
                        cData = CShort(rAppr * 6 + c)

                        CurCell = .Cells(CurDataRow + 1, cData)
                        CurTime = CurCell.Text
                        If CurTime = "-1" Then
                            CurTime = "-"
                        End If

                        t.Cells(nData, cData).Text = CurTime
                        t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
                    Next
                Next
                cData = 25
                CurCell = .Cells(CurDataRow + 1, cData)
                CurTime = CurCell.Text
                If CurTime = "-1" Then
                    CurTime = "-"
                End If
                t.Cells(nData, cData).Text = CurTime
                t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

            End If

            If Rep.PrintPMPeakHrStats = True Then
                ' Unlike the AM block, the PM reads use CurDataRow itself with no + 1. Starting at
                ' TotRow + 8, that gives rows + 8, + 9 and + 10.
                CurDataRow = CShort(TotRow + 8)
                nData += 1
                t.Cells(nData, 0).Text = " "
                t.Rows(nData).Style.BackColor = Color.White

                nData += 1
                t.Cells(nData, 0).Text = "PM Pk Hr"
                t.Cells(nData, 0).CellStyle.Font = gfntBold
                t.Cells(nData, 0).CellStyle.TextAlignVert = AlignVertEnum.Center

                For rAppr As Short = 0 To 3
                    For c As Short = 2 To 6
                        cData = CShort(rAppr * 6 + c)
                        CurCell = .Cells(CurDataRow, cData)
                        CurTime = CurCell.Text
                        If CurTime = "-1" Then
                            CurTime = "-"
                        End If
                        t.Cells(nData, cData).Text = CurTime
                        t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
                    Next
                Next

                cData = 25
                CurCell = .Cells(CurDataRow, cData)
                CurTime = CurCell.Text
                If CurTime = "-1" Then
                    CurTime = "-"
                End If
                t.Cells(nData, cData).Text = CurTime
                t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

                nData = nData + 1
                CurDataRow += 1

                t.Cells(nData, 0).Text = "PM Pk Vol"
                t.Cells(nData, 0).CellStyle.Font = gfntBold
                t.Cells(nData, 0).CellStyle.TextAlignVert = AlignVertEnum.Center
                t.Rows(nData).Height = 0.3

                For rAppr As Short = 0 To 3
                    For c As Short = 2 To 6
                        cData = CShort(rAppr * 6 + c)

                        CurCell = .Cells(CurDataRow, cData)
                        CurTime = CurCell.Text
                        If CurTime = "-1" Then
                            CurTime = "-"
                        End If

                        t.Cells(nData, cData).Text = CurTime
                        t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
                    Next
                Next
                cData = 25
                CurCell = .Cells(CurDataRow, cData)
                CurTime = CurCell.Text
                If CurTime = "-1" Then
                    CurTime = "-"
                End If
                t.Cells(nData, cData).Text = CurTime
                t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
                t.Rows(nData).Height = 0.3
                nData += 1
                CurDataRow += 1
                t.Rows(nData).Height = 0.3

                t.Cells(nData, 0).Text = "PM PHF"
                t.Cells(nData, 0).CellStyle.Font = gfntBold
                t.Cells(nData, 0).CellStyle.TextAlignVert = AlignVertEnum.Center

                For rAppr As Short = 0 To 3
                    For c As Short = 2 To 6
                        cData = CShort(rAppr * 6 + c)
                        CurCell = .Cells(CurDataRow, cData)
                        CurTime = CurCell.Text
                        If CurTime = "-1" Then
                            CurTime = "-"
                        End If
                        t.Cells(nData, cData).Text = CurTime
                        t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
                    Next
                Next
                cData = 25
                CurCell = .Cells(CurDataRow, cData)
                CurTime = CurCell.Text
                If CurTime = "-1" Then
                    CurTime = "-"
                End If
                t.Cells(nData, cData).Text = CurTime
                t.Cells(nData, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
            End If

        End With

        ' The table is added to the body only after every row is filled, so the header-row repeat
        ' and the page breaks are worked out over the whole table at layout.
        doc.Body.Children.Add(t)

    End Sub

    ''' <summary>
    ''' Gives the label for the first column of each approach from the sheet's SheetName. "Cars"
    ''' gives Peds, "Trucks" gives Bikes, and "Bank3" and "Bank4" both give Other. Any other name
    ''' gives "???". The match is exact and case-sensitive.
    ''' </summary>
    Private Function fnOtherDesc(ByVal vaXX As SheetView) As String
        Dim sText As String
        sText = vaXX.SheetName
        Select Case sText
            Case "Cars"
                fnOtherDesc = "Peds"
            Case "Trucks"
                fnOtherDesc = "Bikes"
            Case "Bank3"
                fnOtherDesc = "Other"
            Case "Bank4"
                fnOtherDesc = "Other"
            Case Else
                fnOtherDesc = "???"
        End Select
    End Function

    ''' <summary>
    ''' Builds the combined table from vaTurnReportData_All. It has the same 26-column layout as
    ''' RenderTurnCount1, but the first column of each approach is blanked. After the data rows it
    ''' adds Grand Total, Appr % and Total %, which it computes itself from the Grand Total row. It
    ''' also adds % Trucks from the bank 2 to 4 sheets, plus AM and PM peak blocks read through
    ''' FindPeakHourStats.
    ''' </summary>
    Private Sub RenderTurnCombo1(ByVal doc As C1PrintDocument)

        Dim t As New RenderTable

        Dim VolTot(4) As Integer
        Dim CarTot As Integer
        Dim intTemp As Integer

        Dim strTemp As String
        Dim strTemp2 As String
        Dim PeakHr As String = ""
        Dim PeakVol As String = ""
        Dim PeakPHF As String = ""

        t.Style.TextAlignHorz = AlignHorzEnum.Center
        t.Style.TextAlignVert = AlignVertEnum.Center
        t.Style.BackColor = Color.White
        t.Style.GridLines.All = LineDef.Default
        t.Style.GridLines.Vert = New LineDef("0.5pt", Color.LightBlue)
        t.Style.GridLines.Horz = New LineDef("0.5pt", Color.LightBlue)
        t.Style.Font = New Font("Arial", 8, FontStyle.Bold)

        Dim MaxRows As Short = 26
        Dim CurDataRow As Short
        Dim CellBkColor As System.Drawing.Color

        With t
            .RowGroups(0, 2).Header = TableHeaderEnum.Page
            .RowGroups(0, 1).Style.TextAlignVert = AlignVertEnum.Center
            .Cells(0, 1).SpanCols = 6
            .Cells(0, 7).SpanCols = 6
            .Cells(0, 13).SpanCols = 6
            .Cells(0, 19).SpanCols = 6

            .Cells(0, 1).Text = Rep.SBApprName + vbCrLf + "Southbound"
            .Cells(0, 7).Text = Rep.WBApprName + vbCrLf + "Westbound"
            .Cells(0, 13).Text = Rep.NBApprName + vbCrLf + "Northbound"
            .Cells(0, 19).Text = Rep.EBApprName + vbCrLf + "Eastbound"

            .RowGroups(1, 1).Style.TextAlignVert = AlignVertEnum.Center

            .Cells(1, 0).Text = "Time"
            .Cells(1, 1).Text = ""
            .Cells(1, 2).Text = "Right"
            .Cells(1, 3).Text = "Thru"
            .Cells(1, 4).Text = "Left"
            .Cells(1, 5).Text = "U-Turn"
            .Cells(1, 6).Text = "Appr Total"
            .Cells(1, 7).Text = ""
            .Cells(1, 8).Text = "Right"
            .Cells(1, 9).Text = "Thru"
            .Cells(1, 10).Text = "Left"
            .Cells(1, 11).Text = "U-Turn"
            .Cells(1, 12).Text = "Appr Total"
            .Cells(1, 13).Text = ""
            .Cells(1, 14).Text = "Right"
            .Cells(1, 15).Text = "Thru"
            .Cells(1, 16).Text = "Left"
            .Cells(1, 17).Text = "U-Turn"
            .Cells(1, 18).Text = "Appr Total"
            .Cells(1, 19).Text = ""
            .Cells(1, 20).Text = "Right"
            .Cells(1, 21).Text = "Thru"
            .Cells(1, 22).Text = "Left"
            .Cells(1, 23).Text = "U-Turn"
            .Cells(1, 24).Text = "Appr Total"
            .Cells(1, 25).Text = "Int Total"

            .Rows(0).Height = 0.3
            .Rows(1).Height = 0.3
            .Cols(0).Width = 0.4
            .Cols(0).Style.BackColor = Color.White

        End With

        For c As Short = 1 To 20
            t.Cols(c).Width = 0.375
        Next

        ' Scans the combined sheet from row 1 for a time equal to Rep.ReportStartTime. The data
        ' copy then begins at the first match.
        CurDataRow = 1
        Dim cData As Short
        Dim rRep As Short = 1   'rows on report
        Do
            cData = 0
            strTemp = fnCellDta(frmReportOptions.vaTurnReportData_All, CurDataRow, cData)
            If fnSameTime(strTemp, Rep.ReportStartTime) = True Then
                Exit Do
            End If
            CurDataRow += 1
        Loop

        ' Same stop rules as in RenderTurnCount1. Total rows are copied with a top rule. A
        ' non-total row matching Rep.ReportEndTime stops the loop before it is copied, and the
        ' loop also stops on reaching Rep.TotalsRow. rRep plays the role of nData.
        Do
            cData = 0
            strTemp = fnCellDta(frmReportOptions.vaTurnReportData_All, CurDataRow, cData)
            If strTemp = "Total" Or strTemp = "Grand Total" Then
                CellBkColor = Color.LightYellow
            Else
                CellBkColor = Color.White
                If fnSameTime(strTemp, Rep.ReportEndTime) = True Then
                    Exit Do
                End If
            End If
            ' With column 0, fnAllBanksTotal returns the cell's text unchanged. It is written into
            ' table column 0 because cData is still 0 at this point.
            strTemp = fnAllBanksTotal(CurDataRow, 0)
            t.Cells(rRep + 1, cData).Text = strTemp
            If Mid(strTemp, 3, 1) = ":" Then
            Else
            End If

            ' A time cell holding a single space marks a spacer row. The whole table row is
            ' blanked with white cells instead of reading numbers.
            If strTemp = " " Then
                For c As Short = 1 To 25
                    t.Cells(rRep + 1, c).CellStyle.BackColor = Color.White
                    t.Cells(rRep + 1, c).Text = " "
                Next
            Else
                For c As Short = 1 To 25
                    ' Columns 1, 7, 13 and 19 are blanked. Every other column goes through
                    ' fnAllBanksTotal, which converts the cell Value with CInt, so an empty cell
                    ' comes out as "0".
                    If c <> 1 And c <> 7 And c <> 13 And c <> 19 Then
                        strTemp = fnAllBanksTotal(CurDataRow, c)
                        t.Cells(rRep + 1, c).Text = strTemp
                        If Mid(strTemp, 3, 1) = ":" Then
                        Else
                        End If

                        t.Rows(rRep + 1).Height = 0.15

                        If CellBkColor = Color.LightYellow Then
                            t.Cells(rRep + 1, c).CellStyle.Borders.Top = New LineDef("1.0pt", Color.Black)
                        End If

                    Else
                        t.Cells(rRep + 1, c).CellStyle.BackColor = Color.White
                        t.Cells(rRep + 1, c).Text = " "
                    End If
                Next
            End If

            CurDataRow += 1
            rRep += 1

        Loop While CurDataRow < Rep.TotalsRow

        ' rRep is the last table row written, so Grand Total goes on the next row, the same as in
        ' RenderTurnCount1.
        rRep += 1

        'end rows

        t.Cells(rRep, 0).Text = "Grand Total"
        t.Cells(rRep, 0).CellStyle.TextAlignVert = AlignVertEnum.Center

        ' Reads from CurDataRow, which is Rep.TotalsRow unless the end-time match stopped the copy
        ' earlier. Columns 7, 13 and 19 are only painted white. Column 1 is not touched, so it
        ' stays empty.
        For c As Short = 2 To 25
            If c <> 7 And c <> 13 And c <> 19 Then
                strTemp = fnAllBanksTotal(CurDataRow, c)
                If strTemp = "-1" Then
                    strTemp = "-"
                End If
                t.Cells(rRep, c).Text = strTemp
                t.Cells(rRep, c).CellStyle.TextAlignVert = AlignVertEnum.Center
            Else
                t.Cells(rRep, c).CellStyle.BackColor = Color.White
            End If
        Next

        t.Cells(rRep + 1, 0).Text = "Appr %"
        t.Cells(rRep + 1, 0).CellStyle.TextAlignVert = AlignVertEnum.Center
        t.Cells(rRep + 2, 0).Text = "Total %"
        t.Cells(rRep + 2, 0).CellStyle.TextAlignVert = AlignVertEnum.Center
        t.Cells(rRep + 3, 0).Text = "% Trucks"
        t.Cells(rRep + 3, 0).CellStyle.TextAlignVert = AlignVertEnum.Center

        ' The percentage base is the four movements of each approach, columns g * 6 + 2 to g * 6 +
        ' 5, taken from the Grand Total row just written rather than from the sheet's Appr Total.
        ' CarTot is the same sum over all four approaches. A dash in these cells counts as 0.
        For aData As Short = 0 To 3
            For c As Short = 2 To 5   'add across the appr for percentage basis
                cData = CShort(aData * 6 + c)
                strTemp = t.Cells(rRep, cData).Text

                ' Only a dash is treated as zero. Any other non-numeric text in these cells would
                ' make CInt throw.
                If strTemp = "-" Then intTemp = 0 Else intTemp = CInt(strTemp)
                VolTot(aData) = VolTot(aData) + intTemp
                CarTot = CarTot + intTemp

            Next
        Next

        ' Worked example. With SB Right, Thru, Left and U-Turn at 30, 50, 20 and 0, VolTot(0) is
        ' 100, so Right shows "30.0". If CarTot is 400, Total % for Right is 7.5, which "#00.0"
        ' shows as "07.5". A zero base shows "-" instead of dividing.
        For aData As Short = 0 To 3
            For c As Short = 2 To 5 'calc % approach

                cData = CShort(aData * 6 + c)

                strTemp = t.Cells(rRep, cData).Text

                If strTemp = "-" Then intTemp = 0 Else intTemp = CInt(strTemp)

                If VolTot(aData) = 0 Then
                    t.Cells(rRep + 1, cData).Text = "-"
                Else
                    t.Cells(rRep + 1, cData).Text = Format(intTemp / VolTot(aData) * 100, "#00.0")
                End If
                t.Cells(rRep + 1, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

                If CarTot = 0 Then
                    t.Cells(rRep + 2, cData).Text = "-"
                Else
                    t.Cells(rRep + 2, cData).Text = Format(intTemp / CarTot * 100, "#00.0")
                End If
                t.Cells(rRep + 2, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

            Next
        Next

        ' % Trucks divides the bank 2 to 4 sum from fnTrucksTotal by the all-bank value at the
        ' same cell. For example, 10 trucks out of 200 gives "05.0". An all-bank "-1" or 0 shows
        ' "-". Only the banks selected in Rep add to the truck count.
        For c As Short = 2 To 25
            If c <> 7 And c <> 13 And c <> 19 Then
                strTemp = fnAllBanksTotal(CurDataRow, c)

                If strTemp = "-1" Then
                    t.Cells(rRep + 3, c).Text = "-"
                Else
                    strTemp2 = fnTrucksTotal(CurDataRow, c)
                    intTemp = CInt(strTemp)
                    Dim Trucks As Integer = CInt(strTemp2)
                    If intTemp = 0 Then
                        t.Cells(rRep + 3, c).Text = "-"
                    Else
                        t.Cells(rRep + 3, c).Text = Format(Trucks / intTemp * 100, "#00.0")
                    End If

                End If

                t.Cells(rRep + 3, c).CellStyle.TextAlignVert = AlignVertEnum.Center
            Else
                t.Cells(rRep + 3, c).CellStyle.BackColor = Color.White
            End If

        Next

        If Rep.PrintAMPeakHrStats = True Then
            ' rRep is the Grand Total row at this point, and rows + 1 to + 3 are Appr %, Total %
            ' and % Trucks. Row + 4 becomes a white spacer, and the three AM rows follow it.
            rRep = CShort(rRep + 4)

            t.Cells(rRep, 0).Text = " "
            t.Rows(rRep).Style.BackColor = Color.White

            rRep += 1

            t.Cells(rRep + 0, 0).Text = "AM Pk Hr"
            t.Cells(rRep + 0, 0).CellStyle.TextAlignVert = AlignVertEnum.Center
            t.Rows(rRep + 0).Height = 0.3
            t.Cells(rRep + 1, 0).Text = "AM Pk Vol"
            t.Cells(rRep + 1, 0).CellStyle.TextAlignVert = AlignVertEnum.Center
            t.Rows(rRep + 1).Height = 0.3
            t.Cells(rRep + 2, 0).Text = "AM PHF"
            t.Cells(rRep + 2, 0).CellStyle.TextAlignVert = AlignVertEnum.Center
            t.Rows(rRep + 2).Height = 0.3


            ' Column 25, the intersection total, is filled first. The loop then handles columns 2
            ' to 24 except 7, 13 and 19. Every value comes from the sheet rows at Rep.AMPeakRow, +
            ' 1 and + 2, not from the table.
            cData = 25
            FindPeakHourStats(t, True, cData, PeakHr, PeakVol, PeakPHF)
            strTemp = PeakHr
            If strTemp = "-1" Then
                strTemp = "-"
            End If
            t.Cells(rRep, cData).Text = strTemp
            t.Cells(rRep, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

            strTemp = PeakVol
            t.Cells(rRep + 1, cData).Text = strTemp
            t.Cells(rRep + 1, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

            strTemp = PeakPHF
            t.Cells(rRep + 2, cData).Text = strTemp
            t.Cells(rRep + 2, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

            For cData = 2 To 24
                If cData <> 7 And cData <> 13 And cData <> 19 Then
                    FindPeakHourStats(t, True, cData, PeakHr, PeakVol, PeakPHF)
                    strTemp = PeakHr
                    If strTemp = "-1" Then
                        strTemp = "-"
                    End If
                    t.Cells(rRep, cData).Text = strTemp
                    t.Cells(rRep, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
                    strTemp = PeakVol
                    If strTemp = "-1" Then
                        strTemp = "-"
                    End If
                    t.Cells(rRep + 1, cData).Text = strTemp
                    t.Cells(rRep + 1, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

                    strTemp = PeakPHF
                    If strTemp = "-1" Then
                        strTemp = "-"
                    End If
                    t.Cells(rRep + 2, cData).Text = strTemp
                    t.Cells(rRep + 2, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
                Else
                End If
            Next

        End If

        If Rep.PrintPMPeakHrStats = True Then
            ' Moves four rows past wherever rRep ended. After the AM block, rRep is the AM Pk Hr
            ' row, so one empty row is left before the PM spacer row. Without the AM block, the
            ' spacer directly follows % Trucks.
            rRep = CShort(rRep + 4)

            t.Cells(rRep, 0).Text = " "
            t.Rows(rRep).Style.BackColor = Color.White

            rRep += 1

            t.Cells(rRep + 0, 0).Text = "PM Pk Hr"
            t.Cells(rRep + 0, 0).CellStyle.TextAlignVert = AlignVertEnum.Center
            t.Rows(rRep + 0).Height = 0.3
            t.Cells(rRep + 1, 0).Text = "PM Pk Vol"
            t.Cells(rRep + 1, 0).CellStyle.TextAlignVert = AlignVertEnum.Center
            t.Rows(rRep + 1).Height = 0.3
            t.Cells(rRep + 2, 0).Text = "PM PHF"
            t.Cells(rRep + 2, 0).CellStyle.TextAlignVert = AlignVertEnum.Center
            t.Rows(rRep + 2).Height = 0.3

            cData = 25
            FindPeakHourStats(t, False, cData, PeakHr, PeakVol, PeakPHF)
            strTemp = PeakHr
            If strTemp = "-1" Then
                strTemp = "-"
            End If
            t.Cells(rRep, cData).Text = strTemp
            t.Cells(rRep, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

            strTemp = PeakVol
            If strTemp = "-1" Then
                strTemp = "-"
            End If
            t.Cells(rRep + 1, cData).Text = strTemp
            t.Cells(rRep + 1, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

            strTemp = PeakPHF
            If strTemp = "-1" Then
                strTemp = "-"
            End If
            t.Cells(rRep + 2, cData).Text = strTemp
            t.Cells(rRep + 2, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

            For cData = 2 To 24
                If cData <> 7 And cData <> 13 And cData <> 19 Then
                    FindPeakHourStats(t, False, cData, PeakHr, PeakVol, PeakPHF)

                    strTemp = PeakHr
                    If strTemp = "-1" Then
                        strTemp = "-"
                    End If
                    t.Cells(rRep, cData).Text = strTemp
                    t.Cells(rRep, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

                    strTemp = PeakVol
                    If strTemp = "-1" Then
                        strTemp = "-"
                    End If
                    t.Cells(rRep + 1, cData).Text = strTemp
                    t.Cells(rRep + 1, cData).CellStyle.TextAlignVert = AlignVertEnum.Center

                    strTemp = PeakPHF
                    If strTemp = "-1" Then
                        strTemp = "-"
                    End If
                    t.Cells(rRep + 2, cData).Text = strTemp
                    t.Cells(rRep + 2, cData).CellStyle.TextAlignVert = AlignVertEnum.Center
                Else
                End If
            Next

        End If

        doc.Body.Children.Add(t)

    End Sub

    ''' <summary>
    ''' Returns the text of three consecutive cells in column Col of the combined sheet, starting at
    ''' Rep.AMPeakRow or Rep.PMPeakRow: peak-hour start, peak volume, then PHF. No peak is computed
    ''' here, so those rows must already hold the results. The RenderTable argument is not read.
    ''' </summary>
    Private Sub FindPeakHourStats(ByVal rt As RenderTable, ByVal bAMPeak As Boolean, ByVal Col As Short, ByRef sPeakHr As String, ByRef sPeakVol As String, ByRef sPHF As String)

        Dim t As SheetView = frmReportOptions.vaTurnReportData_All
        Dim rAt As Short
        If bAMPeak = True Then
            rAt = CShort(Rep.AMPeakRow)
        Else
            rAt = CShort(Rep.PMPeakRow)
        End If

        Dim Cell As FarPoint.Win.Spread.Cell

        Cell = t.Cells(rAt, Col)
        sPeakHr = Cell.Text
        Cell = t.Cells(rAt + 1, Col)
        sPeakVol = Cell.Text
        Cell = t.Cells(rAt + 2, Col)
        sPHF = Cell.Text

        t = Nothing

    End Sub

    ''' <summary>
    ''' Computes a peak hour from a RenderTable rather than the sheet. For each candidate start row
    ''' it sums Col over the next four rows whose time is neither blank nor "Total", and keeps the
    ''' largest sum (a tie goes to the later start). PHF is the sum divided by four times the
    ''' largest single interval. Column 25 tries every row from FirstAMRow + 1 to LastAMRow + 1 (or
    ''' the PM pair). Any other column tries only the row after the peak row.
    ''' </summary>
    Private Sub FindPeakHourStatsOld(ByVal rt As RenderTable, ByVal bAMPeak As Boolean, ByVal Col As Short, ByRef sPeakHr As String, ByRef sPeakVol As String, ByRef sPHF As String)
        'find peakhour, peakvolume and phf starting with peak row 
        'if you look out 4 intervals, you should find the max volume the PHF is the dominant volume in all intervals in that hour 
        'you must add up each 4 count intervals to find peak hour if largest sequence

        Dim iPkHrVol As Integer
        Dim iPkHrrow As Integer

        Dim MaxVol As Integer
        Dim IPHF As Double
        Dim iTotRow As Short
        Dim pkHrRow As Short
        Dim PkStartRow As Short

        Dim lastRow As String = ""
        Dim strVOL As String = ""

        Dim GetVol As Integer
        Dim r As Short

        If Col = 25 Then
            If bAMPeak = True Then
                iTotRow = CShort(Rep.FirstAMRow + 1)
                pkHrRow = CShort(Rep.LastAMRow + 1)
            Else
                iTotRow = CShort(Rep.FirstPMRow + 1)
                pkHrRow = CShort(Rep.LastPMRow + 1)
            End If
        Else
            If bAMPeak = True Then
                iTotRow = CShort(Rep.AMPeakRow + 1)
                pkHrRow = CShort(Rep.AMPeakRow + 1)
            Else
                iTotRow = CShort(Rep.PMPeakRow + 1)
                pkHrRow = CShort(Rep.PMPeakRow + 1)
            End If
        End If

        ' Worked example: intervals of 100, 120, 110 and 90 sum to 420 with a maximum of 120, so
        ' the PHF is 420 / 480 = 0.875. MaxVol is not reset between start rows, so it holds the
        ' largest interval seen across all starts tried so far.
        For r = iTotRow To pkHrRow
            Dim nSumShortDta As Integer = 0
            Dim nInterval As Short = 0
            Dim j As Integer = r
            Do
                lastRow = rt.Cells(j, 0).Text
                If Trim(lastRow) = "" Or lastRow = "Total" Then
                Else
                    strVOL = rt.Cells(j, Col).Text
                    GetVol = CInt(strVOL)
                    nSumShortDta += GetVol
                    If GetVol > MaxVol Then MaxVol = GetVol

                    nInterval = CShort(nInterval + 1)
                    If nInterval = 1 Then
                        PkStartRow = CShort(j)
                    End If
                    ' Stops once four intervals are counted. The outer While also ends the scan at
                    ' Rep.TotalsRow, so a start near the end can sum fewer than four intervals.
                    If nInterval > 3 Then
                        Exit Do
                    End If
                End If

                j = j + 1
            Loop While j <= Rep.TotalsRow

            If nSumShortDta >= iPkHrVol Then
                iPkHrVol = nSumShortDta
                iPkHrrow = iPkHrVol
                sPeakHr = rt.Cells(PkStartRow, 0).Text
                If MaxVol > 0 Then
                    IPHF = iPkHrrow / (MaxVol * 4)
                Else
                    IPHF = 0
                End If

            End If
        Next

        ' "#,###,000" pads to at least three digits and groups thousands: 42 shows as "042" and
        ' 1234 as "1,234". "0.000" keeps three decimals for the PHF.
        sPeakVol = Format(iPkHrrow, "#,###,000")
        sPHF = Format(IPHF, "0.000")

    End Sub

    ''' <summary>
    ''' Returns the displayed text of one cell of the given sheet. A cell with no text gives an
    ''' empty string.
    ''' </summary>
    Private Function fnCellDta(ByVal vaXX As SheetView, ByVal Row As Short, ByVal Col As Short) As String
        Dim t As SheetView = vaXX
        Dim CurCell As FarPoint.Win.Spread.Cell = t.Cells(Row, Col)
        fnCellDta = CurCell.Text
        t = Nothing
    End Function

    ''' <summary>
    ''' Reads the combined sheet. Column 0 returns the time text as is. Any other column converts
    ''' the cell Value with CInt and returns it as a string, so an empty cell gives "0", and a -1
    ''' value gives "-1", which callers turn into a dash.
    ''' </summary>
    Private Function fnAllBanksTotal(ByVal Row As Short, ByVal Col As Short) As String
        Dim t As SheetView = frmReportOptions.vaTurnReportData_All
        Dim CurCell As FarPoint.Win.Spread.Cell
        Dim Total As Integer
        If Col = 0 Then
            CurCell = t.Cells(Row, Col)
            fnAllBanksTotal = CurCell.Text
        Else
            CurCell = t.Cells(Row, Col)
            Total = CInt(CurCell.Value)
            fnAllBanksTotal = CStr(Total)
        End If
        t = Nothing
    End Function

    ''' <summary>
    ''' Column 0 returns the time text from the Cars sheet. Any other column adds the integer values
    ''' of the Trucks, Bank3 and Bank4 sheets at the same cell, but only for banks whose PrintBank
    ''' flag is set. An unselected bank adds 0. For example, with only bank 2 selected and 12
    ''' trucks, the result is "12".
    ''' </summary>
    Private Function fnTrucksTotal(ByVal Row As Short, ByVal Col As Short) As String
        Dim Trucks As Integer
        Dim Bikes As Integer
        Dim Other As Integer
        Dim CurCell As FarPoint.Win.Spread.Cell

        If Col = 0 Then
            Dim t As SheetView = frmReportOptions.vaTurnReportData_Cars
            CurCell = t.Cells(Row, Col)
            fnTrucksTotal = CurCell.Text
            t = Nothing
        Else
            If Rep.PrintBank2 = True Then
                Dim t2 As SheetView = frmReportOptions.vaTurnReportData_Trucks
                CurCell = t2.Cells(Row, Col)
                Trucks = CInt(CurCell.Value)
                t2 = Nothing
            End If

            If Rep.PrintBank3 = True Then
                Dim t3 As SheetView = frmReportOptions.vaTurnReportData_Bank3
                CurCell = t3.Cells(Row, Col)
                Bikes = CInt(CurCell.Value)
                t3 = Nothing
            End If

            If Rep.PrintBank4 = True Then
                Dim t4 As SheetView = frmReportOptions.vaTurnReportData_Bank4
                CurCell = t4.Cells(Row, Col)
                Other = CInt(CurCell.Value)
                t4 = Nothing
            End If

            Dim ttl As Integer = Trucks + Bikes + Other
            fnTrucksTotal = CStr(ttl)
        End If

    End Function

    Private Function fnAllBanksApprPercentage(ByVal rt As RenderTable, ByVal RepRow As Short, ByVal RepCol As Short) As Single

        Dim VolTot(4) As Integer
        Dim IntTot As Integer

        For aData As Short = 1 To 4
            For c As Short = 1 To 5   'add across approach for percentage basis
                Dim cData As Short = CShort((aData - 1) * 6 + c)
                Dim strTemp As String = rt.Cells(RepRow, cData).Text
                VolTot(aData) = VolTot(aData) + CInt(strTemp)
                IntTot = IntTot + CInt(strTemp)

            Next
        Next

        Return (0)

    End Function

    ''' <summary>
    ''' Draws the intersection diagram for one RepType. It first copies the needed column-25 values
    ''' into Rep, because the centre title is built from those Rep fields. It then adds the title
    ''' and four approach tables, placed with X and Y in inches: SB at the top, NB at the bottom, EB
    ''' on the left and WB on the right. Totals use the IntTotals tables, which include In and Out
    ''' figures. Peak types use the CreateApproachTable versions.
    ''' </summary>
    Private Sub RenderTurnIntDrawing1(ByVal doc As C1PrintDocument, ByVal RepType As Short)

        Dim rtSB As New RenderTable
        Dim rtNB As New RenderTable
        Dim rtWB As New RenderTable
        Dim rtEB As New RenderTable
        Dim p As New RenderParagraph
        Dim a As New RenderArea
        Dim strTitle As String = ""
        Dim CellSB As FarPoint.Win.Spread.Cell

        Dim t As SheetView = frmReportOptions.vaTurnReportData_All

        ' The totals volume comes from Rep.TotalsRow. Each peak type reads its start, volume and
        ' factor from its peak row, + 1 and + 2, the same three-row layout that FindPeakHourStats
        ' reads.
        If RepType = cRepTotals Then
            CellSB = t.Cells(Rep.TotalsRow, 25)
            Rep.IntTotalVol = CellSB.Text
        Else
            If RepType = cRepAMPeak Then
                CellSB = t.Cells(Rep.AMPeakRow, 25)
                Rep.AMPeakHourStart = CellSB.Text
                CellSB = t.Cells(Rep.AMPeakRow + 1, 25)
                Rep.AMPeakHourVol = CellSB.Text
                CellSB = t.Cells(Rep.AMPeakRow + 2, 25)
                Rep.AMPeakHourFactor = CellSB.Text
            ElseIf RepType = cRepPMPeak Then
                CellSB = t.Cells(Rep.PMPeakRow, 25)
                Rep.PMPeakHourStart = CellSB.Text
                CellSB = t.Cells(Rep.PMPeakRow + 1, 25)
                Rep.PMPeakHourVol = CellSB.Text
                CellSB = t.Cells(Rep.PMPeakRow + 2, 25)
                Rep.PMPeakHourFactor = CellSB.Text
            End If
        End If
        t = Nothing

        If RepType = cRepTotals Then
            strTitle = "Total Volumes" + vbCrLf
            strTitle = strTitle + Rep.ReportStartTime + " to " + Rep.ReportEndTime + vbCrLf
            strTitle = strTitle + "Volume = " + Rep.IntTotalVol
            ' The title's Y is set in inches, and it sits lower for totals (4.5) than for the
            ' four-line peak titles (4.3), which places it in the space between the four approach
            ' tables.
            p.Y = 4.5

        ElseIf RepType = cRepAMPeak Then
            strTitle = "AM Peak Hour Statistics" + vbCrLf
            strTitle = strTitle + "AM Peak Hour Begins: " + Rep.AMPeakHourStart + vbCrLf
            strTitle = strTitle + "AM Peak Hour Volume: " + Rep.AMPeakHourVol + vbCrLf
            strTitle = strTitle + "AM Peak Hour Factor: " + Rep.AMPeakHourFactor
            p.Y = 4.3

        ElseIf RepType = cRepPMPeak Then
            strTitle = "PM Peak Hour Statistics" + vbCrLf
            strTitle = strTitle + "PM Peak Hour Begins: " + Rep.PMPeakHourStart + vbCrLf
            strTitle = strTitle + "PM Peak Hour Volume: " + Rep.PMPeakHourVol + vbCrLf
            strTitle = strTitle + "PM Peak Hour Factor: " + Rep.PMPeakHourFactor
            p.Y = 4.3

        End If

        p.Style.Font = New Font("Arial", 10, FontStyle.Bold)
        p.Style.TextAlignHorz = AlignHorzEnum.Center
        p.Style.TextColor = Color.Black
        p.Content.AddText(strTitle)
        doc.Body.Children.Add(p)

        If RepType = cRepTotals Then
            IntTotalsSB(rtSB)
            rtSB.X = 4.3
            rtSB.Y = 2.2
            doc.Body.Children.Add(rtSB)

            IntTotalsNB(rtNB)
            rtNB.X = 4.3
            rtNB.Y = 5.8
            doc.Body.Children.Add(rtNB)

            IntTotalsEB(rtEB)
            rtEB.X = 2.0
            rtEB.Y = 3.7
            doc.Body.Children.Add(rtEB)

            IntTotalsWB(rtWB)
            rtWB.X = 7.2
            rtWB.Y = 3.7
            doc.Body.Children.Add(rtWB)
        Else
            CreateApproachTableSB(rtSB, RepType)
            rtSB.X = 4.3
            rtSB.Y = 2.3
            doc.Body.Children.Add(rtSB)
            CreateApproachTableNB(rtNB, RepType)
            rtNB.X = 4.3
            rtNB.Y = 5.7
            doc.Body.Children.Add(rtNB)
            CreateApproachTableEB(rtEB, RepType)
            rtEB.X = 2.2
            rtEB.Y = 3.6
            doc.Body.Children.Add(rtEB)
            CreateApproachTableWB(rtWB, RepType)
            rtWB.X = 7.2
            rtWB.Y = 3.6
            doc.Body.Children.Add(rtWB)
        End If

    End Sub

    ''' <summary>
    ''' Builds the south-bound block for the totals diagram. Row 0 holds the approach name across
    ''' four columns. Row 1 holds In and Out, each spanning two columns. Rows 2 and 3 hold each
    ''' movement's volume in a merged cell. Row 4 holds the labels and row 5 the arrow images. The
    ''' volumes come from columns 2 to 5 of Rep.TotalsRow, in the order Right, Thru, Left, U-Turn.
    ''' </summary>
    Private Sub IntTotalsSB(ByRef rt As RenderTable)

        rt.Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Style.TextAlignVert = AlignVertEnum.Center
        rt.Style.BackColor = Color.White
        rt.Style.GridLines.All = LineDef.Default
        rt.Style.GridLines.Vert = New LineDef("0.5pt", Color.LightBlue)
        rt.Style.GridLines.Horz = New LineDef("0.5pt", Color.LightBlue)

        rt.Cells(0, 0).SpanCols = 4
        rt.Cells(1, 0).SpanCols = 2
        rt.Cells(1, 2).SpanCols = 2
        rt.Cells(1, 0).Text = "In = " + fnTotalsIn(cSB)
        rt.Cells(1, 0).Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Cells(1, 2).Text = "Out = " + fnTotalsOut(cSB)
        rt.Cells(1, 2).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        For I As Short = 0 To 3
            rt.Cells(2, I).SpanRows = 2
        Next

        rt.Cells(4, 0).Text = "Right"
        rt.Cells(3, 0).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        rt.Cells(4, 1).Text = "Thru"
        rt.Cells(3, 1).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        rt.Cells(4, 2).Text = "Left"
        rt.Cells(3, 2).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        rt.Cells(4, 3).Text = "U-Turn"
        rt.Cells(3, 3).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        ' Arrow images are loaded from SYS.TemplateFilePath with fixed file names. Image.FromFile
        ' throws if a file is missing, which stops the whole report build.
        Dim RightSB As Image = Image.FromFile(SYS.TemplateFilePath & "RightArrowSB.bmp")
        rt.Cells(5, 0).Image = RightSB
        Dim ThruSB As Image = Image.FromFile(SYS.TemplateFilePath & "ThruArrowSB.bmp")
        rt.Cells(5, 1).Image = ThruSB
        Dim LeftSB As Image = Image.FromFile(SYS.TemplateFilePath & "LeftArrowSB.bmp")
        rt.Cells(5, 2).Image = LeftSB
        Dim UTurnSB As Image = Image.FromFile(SYS.TemplateFilePath & "UTurnArrowSB.bmp")
        rt.Cells(5, 3).Image = UTurnSB

        rt.Rows(0).Height = 0.2
        rt.Rows(1).Height = 0.3
        rt.Rows(2).Height = 0.2
        rt.Rows(3).Height = 0.2
        rt.Rows(4).Height = 0.3
        rt.Rows(5).Height = 0.3

        For col As Short = 0 To 3
            rt.Cols(col).Width = 0.5
        Next

        rt.Cells(0, 0).Text = Rep.SBApprName

        Dim CellP As FarPoint.Win.Spread.Cell
        Dim CP As String
        Dim r As Short = Rep.TotalsRow
        Dim c As Short
        Dim t As SheetView = frmReportOptions.vaTurnReportData_All

        c = 2
        CellP = t.Cells(r, c)
        CP = CellP.Text
        If CP = "-1" Then
            CP = "-"
        End If

        rt.Cells(2, 0).Text = CP

        c = 3
        CellP = t.Cells(r, c)
        CP = CellP.Text
        If CP = "-1" Then
            CP = "-"
        End If

        rt.Cells(2, 1).Text = CP

        c = 4
        CellP = t.Cells(r, c)
        CP = CellP.Text
        If CP = "-1" Then
            CP = "-"
        End If

        rt.Cells(2, 2).Text = CP

        c = 5
        CellP = t.Cells(r, c)
        CP = CellP.Text
        If CP = "-1" Then
            CP = "-"
        End If

        rt.Cells(2, 3).Text = CP

        t = Nothing

    End Sub

    ''' <summary>
    ''' North-bound block, laid out upside down compared with SB: arrows in row 0, labels in row 1
    ''' (U-Turn, Left, Thru, Right), volumes in rows 2 and 3, In and Out in row 4 and the name in
    ''' row 5. The sheet columns are written in reverse so each value sits under its label: column
    ''' 14 (Right) goes to table column 3 and column 17 (U-Turn) to column 0.
    ''' </summary>
    Private Sub IntTotalsNB(ByRef rt As RenderTable)

        rt.Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Style.TextAlignVert = AlignVertEnum.Center
        rt.Style.BackColor = Color.White
        rt.Style.GridLines.All = LineDef.Default
        rt.Style.GridLines.Vert = New LineDef("0.5pt", Color.LightBlue)
        rt.Style.GridLines.Horz = New LineDef("0.5pt", Color.LightBlue)

        For I As Short = 0 To 3
            rt.Cells(2, I).SpanRows = 2
        Next
        rt.Cells(4, 0).SpanCols = 2
        rt.Cells(4, 2).SpanCols = 2
        rt.Cells(4, 0).Text = "In = " + fnTotalsIn(cNB)
        rt.Cells(4, 0).Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Cells(4, 2).Text = "Out = " + fnTotalsOut(cNB)
        rt.Cells(4, 2).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        rt.Cells(5, 0).SpanCols = 4

        rt.Cells(1, 0).Text = "U-Turn"
        rt.Cells(1, 0).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        rt.Cells(1, 1).Text = "Left"
        rt.Cells(1, 1).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        rt.Cells(1, 2).Text = "Thru"
        rt.Cells(1, 2).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        rt.Cells(1, 3).Text = "Right"
        rt.Cells(1, 3).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        Dim UTurnNB As Image = Image.FromFile(SYS.TemplateFilePath & "UTurnArrowNB.bmp")
        rt.Cells(0, 0).Image = UTurnNB
        Dim LeftNB As Image = Image.FromFile(SYS.TemplateFilePath & "LeftArrowNB.bmp")
        rt.Cells(0, 1).Image = LeftNB
        Dim ThruNB As Image = Image.FromFile(SYS.TemplateFilePath & "ThruArrowNB.bmp")
        rt.Cells(0, 2).Image = ThruNB
        Dim RightNB As Image = Image.FromFile(SYS.TemplateFilePath & "RightArrowNB.bmp")
        rt.Cells(0, 3).Image = RightNB

        rt.Rows(0).Height = 0.3
        rt.Rows(1).Height = 0.3
        rt.Rows(2).Height = 0.2
        rt.Rows(3).Height = 0.2
        rt.Rows(4).Height = 0.3
        rt.Rows(5).Height = 0.2

        For col As Short = 0 To 3
            rt.Cols(col).Width = 0.5
        Next

        rt.Cells(5, 0).Text = Rep.NBApprName

        Dim CellP As FarPoint.Win.Spread.Cell
        Dim CP As String
        Dim r As Short = Rep.TotalsRow
        Dim c As Short
        Dim t As SheetView = frmReportOptions.vaTurnReportData_All

        c = 14
        CellP = t.Cells(r, c)
        CP = CellP.Text
        If CP = "-1" Then
            CP = "-"
        End If

        rt.Cells(2, 3).Text = CP

        c = 15
        CellP = t.Cells(r, c)
        CP = CellP.Text
        If CP = "-1" Then
            CP = "-"
        End If

        rt.Cells(2, 2).Text = CP

        c = 16
        CellP = t.Cells(r, c)
        CP = CellP.Text
        If CP = "-1" Then
            CP = "-"
        End If

        rt.Cells(2, 1).Text = CP

        c = 17
        CellP = t.Cells(r, c)
        CP = CellP.Text
        If CP = "-1" Then
            CP = "-"
        End If

        rt.Cells(2, 0).Text = CP

        t = Nothing

    End Sub

    ''' <summary>
    ''' East-bound block, rotated with TextAngle 90 so rows stand for movements. Column 0 holds the
    ''' name across four rows, column 1 holds Out over In, columns 2 and 3 hold the merged volume
    ''' cells, column 4 the labels and column 5 the arrows. Sheet column 20 (Right) lands on row 3
    ''' and column 23 (U-Turn) on row 0, to match the labels.
    ''' </summary>
    Private Sub IntTotalsEB(ByRef rt As RenderTable)

        rt.Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Style.TextAlignVert = AlignVertEnum.Center
        rt.Style.BackColor = Color.White
        rt.Style.GridLines.All = LineDef.Default
        rt.Style.GridLines.Vert = New LineDef("0.5pt", Color.LightBlue)
        rt.Style.GridLines.Horz = New LineDef("0.5pt", Color.LightBlue)
        rt.CellStyle.TextAngle = 90

        rt.Cells(0, 0).SpanRows = 4
        rt.Cells(0, 1).SpanRows = 2
        rt.Cells(2, 1).SpanRows = 2

        rt.Cells(0, 1).Text = "Out = " + fnTotalsOut(cEB)
        rt.Cells(0, 1).Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Cells(2, 1).Text = "In = " + fnTotalsIn(cEB)
        rt.Cells(2, 1).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        For I As Short = 0 To 3
            rt.Cells(I, 2).SpanCols = 2
        Next

        rt.Cells(0, 4).Text = "U-Turn"
        rt.Cells(0, 4).Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Cells(1, 4).Text = "Left"
        rt.Cells(1, 4).Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Cells(2, 4).Text = "Thru"
        rt.Cells(2, 4).Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Cells(3, 4).Text = "Right"
        rt.Cells(3, 4).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        Dim UTurnEB As Image = Image.FromFile(SYS.TemplateFilePath & "UTurnArrowEB.bmp")
        rt.Cells(0, 5).Image = UTurnEB
        Dim LeftEB As Image = Image.FromFile(SYS.TemplateFilePath & "LeftArrowEB.bmp")
        rt.Cells(1, 5).Image = LeftEB
        Dim ThruEB As Image = Image.FromFile(SYS.TemplateFilePath & "ThruArrowEB.bmp")
        rt.Cells(2, 5).Image = ThruEB
        Dim RightEB As Image = Image.FromFile(SYS.TemplateFilePath & "RightArrowEB.bmp")
        rt.Cells(3, 5).Image = RightEB

        rt.Rows(0).Height = 0.5
        rt.Rows(1).Height = 0.5
        rt.Rows(2).Height = 0.5
        rt.Rows(3).Height = 0.5
        rt.Cols(0).Width = 0.2
        rt.Cols(1).Width = 0.3
        rt.Cols(2).Width = 0.2
        rt.Cols(3).Width = 0.2
        rt.Cols(4).Width = 0.3
        rt.Cols(5).Width = 0.3

        rt.Cells(0, 0).Text = Rep.EBApprName
        Dim CellU As FarPoint.Win.Spread.Cell
        Dim CU As String
        Dim r As Short = Rep.TotalsRow
        Dim c As Short

        Dim t As SheetView = frmReportOptions.vaTurnReportData_All

        c = 20
        CellU = t.Cells(r, c)
        CU = CellU.Text
        If CU = "-1" Then
            CU = "-"
        End If
        rt.Cells(3, 2).Text = CU

        c = 21
        CellU = t.Cells(r, c)
        CU = CellU.Text
        If CU = "-1" Then
            CU = "-"
        End If
        rt.Cells(2, 2).Text = CU

        c = 22
        CellU = t.Cells(r, c)
        CU = CellU.Text
        If CU = "-1" Then
            CU = "-"
        End If
        rt.Cells(1, 2).Text = CU

        c = 23
        CellU = t.Cells(r, c)
        CU = CellU.Text
        If CU = "-1" Then
            CU = "-"
        End If
        rt.Cells(0, 2).Text = CU

        t = Nothing

    End Sub

    ''' <summary>
    ''' West-bound block, rotated -90 degrees as the mirror of EB: arrows in column 0, labels in
    ''' column 1, volumes in columns 2 and 3, In over Out in column 4 and the name in column 5.
    ''' Sheet columns 8 to 11 (Right, Thru, Left, U-Turn) map to rows 0 to 3 in the same order.
    ''' </summary>
    Private Sub IntTotalsWB(ByRef rt As RenderTable)

        rt.Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Style.TextAlignVert = AlignVertEnum.Center
        rt.Style.BackColor = Color.White
        rt.Style.GridLines.All = LineDef.Default
        rt.Style.GridLines.Vert = New LineDef("0.5pt", Color.LightBlue)
        rt.Style.GridLines.Horz = New LineDef("0.5pt", Color.LightBlue)

        rt.CellStyle.TextAngle = -90

        rt.Cells(0, 5).SpanRows = 4
        rt.Cells(0, 4).SpanRows = 2
        rt.Cells(2, 4).SpanRows = 2

        For I As Short = 0 To 3
            rt.Cells(I, 2).SpanCols = 2
        Next

        rt.Cells(0, 1).Text = "Right"
        rt.Cells(0, 1).Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Cells(1, 1).Text = "Thru"
        rt.Cells(1, 1).Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Cells(2, 1).Text = "Left"
        rt.Cells(2, 1).Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Cells(3, 1).Text = "U-Turn"
        rt.Cells(3, 1).Style.Font = New Font("Arial", 9, FontStyle.Bold)


        Dim RightWB As Image = Image.FromFile(SYS.TemplateFilePath & "RightArrowWB.bmp")
        rt.Cells(0, 0).Image = RightWB
        Dim ThruWB As Image = Image.FromFile(SYS.TemplateFilePath & "ThruArrowWB.bmp")
        rt.Cells(1, 0).Image = ThruWB
        Dim LeftWB As Image = Image.FromFile(SYS.TemplateFilePath & "LeftArrowWB.bmp")
        rt.Cells(2, 0).Image = LeftWB
        Dim UTurnWB As Image = Image.FromFile(SYS.TemplateFilePath & "UTurnArrowWB.bmp")
        rt.Cells(3, 0).Image = UTurnWB

        rt.Cells(0, 4).Text = "In = " + fnTotalsIn(cWB)
        rt.Cells(0, 4).Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Cells(2, 4).Text = "Out = " + fnTotalsOut(cWB)
        rt.Cells(2, 4).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        rt.Rows(0).Height = 0.5
        rt.Rows(1).Height = 0.5
        rt.Rows(2).Height = 0.5
        rt.Rows(3).Height = 0.5
        rt.Cols(0).Width = 0.3
        rt.Cols(1).Width = 0.3
        rt.Cols(2).Width = 0.2
        rt.Cols(3).Width = 0.2
        rt.Cols(4).Width = 0.3
        rt.Cols(5).Width = 0.2

        rt.Cells(0, 5).Text = Rep.WBApprName

        Dim CellQ As FarPoint.Win.Spread.Cell
        Dim CQ As String
        Dim r As Short = Rep.TotalsRow
        Dim c As Short

        Dim t As SheetView = frmReportOptions.vaTurnReportData_All

        c = 8
        CellQ = t.Cells(r, c)
        CQ = CellQ.Text
        If CQ = "-1" Then
            CQ = "-"
        End If
        rt.Cells(0, 2).Text = CQ

        c = 9
        CellQ = t.Cells(r, c)
        CQ = CellQ.Text
        If CQ = "-1" Then
            CQ = "-"
        End If
        rt.Cells(1, 2).Text = CQ

        c = 10
        CellQ = t.Cells(r, c)
        CQ = CellQ.Text
        If CQ = "-1" Then
            CQ = "-"
        End If
        rt.Cells(2, 2).Text = CQ

        c = 11
        CellQ = t.Cells(r, c)
        CQ = CellQ.Text
        If CQ = "-1" Then
            CQ = "-"
        End If
        rt.Cells(3, 2).Text = CQ

        t = Nothing

    End Sub

    ''' <summary>
    ''' Returns the sum of four movement columns from Rep.TotalsRow of the combined sheet, one from
    ''' each approach block. For cNB these are column 10 (WB Left), 3 (SB Thru), 20 (EB Right) and
    ''' 17 (NB U-Turn). An Appr value that matches no case returns "0".
    ''' </summary>
    Private Function fnTotalsIn(ByVal Appr As Short) As String
        Dim c As Short
        Dim r As Short = Rep.TotalsRow
        Dim CellT As FarPoint.Win.Spread.Cell
        Dim Total As Integer = 0
        Dim t As SheetView = frmReportOptions.vaTurnReportData_All

        Select Case Appr
            Case cNB
                c = 10
                CellT = t.Cells(r, c)
                Total += CellT.Value

                c = 3
                CellT = t.Cells(r, c)
                Total += CellT.Value

                c = 20
                CellT = t.Cells(r, c)
                Total += CellT.Value

                c = 17
                CellT = t.Cells(r, c)
                Total += CellT.Value
            Case cSB
                c = 8
                CellT = t.Cells(r, c)
                Total += CellT.Value

                c = 15
                CellT = t.Cells(r, c)
                Total += CellT.Value

                c = 22
                CellT = t.Cells(r, c)
                Total += CellT.Value

                c = 5
                CellT = t.Cells(r, c)
                Total += CellT.Value
            Case cEB
                c = 9
                CellT = t.Cells(r, c)
                Total += CellT.Value

                c = 2
                CellT = t.Cells(r, c)
                Total += CellT.Value

                c = 16
                CellT = t.Cells(r, c)
                Total += CellT.Value

                c = 23
                CellT = t.Cells(r, c)
                Total += CellT.Value
            Case cWB
                c = 14
                CellT = t.Cells(r, c)
                Total += CellT.Value

                c = 4
                CellT = t.Cells(r, c)
                Total += CellT.Value

                c = 21
                CellT = t.Cells(r, c)
                Total += CellT.Value

                c = 11
                CellT = t.Cells(r, c)
                Total += CellT.Value
        End Select

        t = Nothing

        Return (CStr(Total))

    End Function

    ''' <summary>
    ''' Returns the approach's own Appr Total column from Rep.TotalsRow: column 18 for NB, 6 for SB,
    ''' 24 for EB and 12 for WB. An unmatched code returns "0".
    ''' </summary>
    Private Function fnTotalsOut(ByVal Appr As Short) As String
        Dim c As Short
        Dim r As Short = Rep.TotalsRow
        Dim CellT As FarPoint.Win.Spread.Cell
        Dim Total As Integer
        Dim t As SheetView = frmReportOptions.vaTurnReportData_All

        Select Case Appr
            Case cNB
                c = 18
                CellT = t.Cells(r, c)
                Total = CellT.Value
            Case cSB
                c = 6
                CellT = t.Cells(r, c)
                Total = CellT.Value
            Case cEB
                c = 24
                CellT = t.Cells(r, c)
                Total = CellT.Value
            Case cWB
                c = 12
                CellT = t.Cells(r, c)
                Total = CellT.Value
        End Select

        t = Nothing

        fnTotalsOut = CStr(Total)

    End Function

    ''' <summary>
    ''' South-bound block for the peak or totals diagram. It follows the IntTotalsSB layout but
    ''' without the In and Out row, so the volumes are in rows 1 and 2, the 7pt labels in row 3 and
    ''' the arrows in row 4. The sheet row is chosen by RepType. A RepType other than the three
    ''' codes leaves ApproachRow at 0 and reads sheet row 0.
    ''' </summary>
    Private Sub CreateApproachTableSB(ByRef rt As RenderTable, ByVal RepType As Short)

        Dim ApproachRow As Short

        rt.Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Style.TextAlignVert = AlignVertEnum.Center
        rt.Style.BackColor = Color.White
        rt.Style.GridLines.All = LineDef.Default
        rt.Style.GridLines.Vert = New LineDef("0.5pt", Color.LightBlue)
        rt.Style.GridLines.Horz = New LineDef("0.5pt", Color.LightBlue)

        rt.Cells(0, 0).SpanCols = 4

        For I As Short = 0 To 3
            rt.Cells(1, I).SpanRows = 2
        Next

        rt.Cells(3, 0).Text = "Right"
        rt.Cells(3, 0).Style.Font = New Font("Arial", 7, FontStyle.Bold)

        rt.Cells(3, 1).Text = "Thru"
        rt.Cells(3, 1).Style.Font = New Font("Arial", 7, FontStyle.Bold)

        rt.Cells(3, 2).Text = "Left"
        rt.Cells(3, 2).Style.Font = New Font("Arial", 7, FontStyle.Bold)

        rt.Cells(3, 3).Text = "U-Turn"
        rt.Cells(3, 3).Style.Font = New Font("Arial", 7, FontStyle.Bold)

        Dim RightSB As Image = Image.FromFile(SYS.TemplateFilePath & "RightArrowSB.bmp")
        rt.Cells(4, 0).Image = RightSB
        Dim ThruSB As Image = Image.FromFile(SYS.TemplateFilePath & "ThruArrowSB.bmp")
        rt.Cells(4, 1).Image = ThruSB
        Dim LeftSB As Image = Image.FromFile(SYS.TemplateFilePath & "LeftArrowSB.bmp")
        rt.Cells(4, 2).Image = LeftSB
        Dim UTurnSB As Image = Image.FromFile(SYS.TemplateFilePath & "UTurnArrowSB.bmp")
        rt.Cells(4, 3).Image = UTurnSB

        rt.Rows(0).Height = 0.2
        rt.Rows(1).Height = 0.2
        rt.Rows(2).Height = 0.2
        rt.Rows(3).Height = 0.3

        For col As Short = 0 To 3
            rt.Cols(col).Width = 0.5
        Next

        rt.Cells(0, 0).Text = Rep.SBApprName

        If RepType = cRepTotals Then
            ApproachRow = CShort(Rep.TotalsRow)
        ElseIf RepType = cRepAMPeak Then
            ' Rep.TotalsRow + 5 and + 9 are the AM and PM peak volume rows, the same rows
            ' RenderTurnCount1 reads as TotRow + 5 and TotRow + 9.
            ApproachRow = CShort(Rep.TotalsRow + 5)
        ElseIf RepType = cRepPMPeak Then
            ApproachRow = CShort(Rep.TotalsRow + 9)
        End If

        Dim CellT As FarPoint.Win.Spread.Cell
        Dim CT As String
        Dim t As SheetView = frmReportOptions.vaTurnReportData_All

        Dim c As Short

        c = 2
        CellT = t.Cells(ApproachRow, c)
        CT = CellT.Text
        If CT = "-1" Then
            CT = "-"
        End If

        rt.Cells(1, 0).Text = CT

        c = 3
        CellT = t.Cells(ApproachRow, c)
        CT = CellT.Text
        If CT = "-1" Then
            CT = "-"
        End If

        rt.Cells(1, 1).Text = CT

        c = 4
        CellT = t.Cells(ApproachRow, c)
        CT = CellT.Text
        If CT = "-1" Then
            CT = "-"
        End If

        rt.Cells(1, 2).Text = CT

        c = 5
        CellT = t.Cells(ApproachRow, c)
        CT = CellT.Text
        If CT = "-1" Then
            CT = "-"
        End If

        rt.Cells(1, 3).Text = CT

        t = Nothing

    End Sub

    ''' <summary>
    ''' North-bound version. It has arrows in row 0, labels in row 1, volumes in rows 2 and 3 and
    ''' the name in row 4. Sheet columns 14 to 17 are placed in reverse so each value sits under its
    ''' matching label.
    ''' </summary>
    Private Sub CreateApproachTableNB(ByRef rt As RenderTable, ByVal RepType As Short)

        Dim ApproachRow As Short
        rt.Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Style.TextAlignVert = AlignVertEnum.Center
        rt.Style.BackColor = Color.White
        rt.Style.GridLines.All = LineDef.Default
        rt.Style.GridLines.Vert = New LineDef("0.5pt", Color.LightBlue)
        rt.Style.GridLines.Horz = New LineDef("0.5pt", Color.LightBlue)

        rt.Cells(4, 0).SpanCols = 4

        For I As Short = 0 To 3
            rt.Cells(2, I).SpanRows = 2
        Next

        rt.Cells(1, 0).Text = "U-Turn"
        rt.Cells(1, 0).Style.Font = New Font("Arial", 7, FontStyle.Bold)

        rt.Cells(1, 1).Text = "Left"
        rt.Cells(1, 1).Style.Font = New Font("Arial", 7, FontStyle.Bold)

        rt.Cells(1, 2).Text = "Thru"
        rt.Cells(1, 2).Style.Font = New Font("Arial", 7, FontStyle.Bold)

        rt.Cells(1, 3).Text = "Right"
        rt.Cells(1, 3).Style.Font = New Font("Arial", 7, FontStyle.Bold)

        Dim UTurnNB As Image = Image.FromFile(SYS.TemplateFilePath & "UTurnArrowNB.bmp")
        rt.Cells(0, 0).Image = UTurnNB
        Dim LeftNB As Image = Image.FromFile(SYS.TemplateFilePath & "LeftArrowNB.bmp")
        rt.Cells(0, 1).Image = LeftNB
        Dim ThruNB As Image = Image.FromFile(SYS.TemplateFilePath & "ThruArrowNB.bmp")
        rt.Cells(0, 2).Image = ThruNB
        Dim RightNB As Image = Image.FromFile(SYS.TemplateFilePath & "RightArrowNB.bmp")
        rt.Cells(0, 3).Image = RightNB

        rt.Rows(0).Height = 0.3
        rt.Rows(1).Height = 0.3
        rt.Rows(2).Height = 0.2
        rt.Rows(3).Height = 0.2
        rt.Rows(4).Height = 0.2

        For col As Short = 0 To 3
            rt.Cols(col).Width = 0.5
        Next

        rt.Cells(4, 0).Text = Rep.NBApprName

        If RepType = cRepTotals Then
            ApproachRow = CShort(Rep.TotalsRow)
        ElseIf RepType = cRepAMPeak Then
            ApproachRow = CShort(Rep.TotalsRow + 5)
        ElseIf RepType = cRepPMPeak Then
            ApproachRow = CShort(Rep.TotalsRow + 9)
        End If

        Dim CellT As FarPoint.Win.Spread.Cell
        Dim CT As String
        Dim t As SheetView = frmReportOptions.vaTurnReportData_All

        Dim c As Short

        c = 14
        CellT = t.Cells(ApproachRow, c)
        CT = CellT.Text
        If CT = "-1" Then
            CT = "-"
        End If

        rt.Cells(2, 3).Text = CT

        c = 15
        CellT = t.Cells(ApproachRow, c)
        CT = CellT.Text
        If CT = "-1" Then
            CT = "-"
        End If

        rt.Cells(2, 2).Text = CT

        c = 16
        CellT = t.Cells(ApproachRow, c)
        CT = CellT.Text
        If CT = "-1" Then
            CT = "-"
        End If

        rt.Cells(2, 1).Text = CT

        c = 17
        CellT = t.Cells(ApproachRow, c)
        CT = CellT.Text
        If CT = "-1" Then
            CT = "-"
        End If

        rt.Cells(2, 0).Text = CT
        t = Nothing

    End Sub

    ''' <summary>
    ''' East-bound version rotated 90 degrees. It has the name in column 0, volumes in columns 1 and
    ''' 2, labels in column 3 and arrows in column 4. Sheet column 20 (Right) goes to row 3 and
    ''' column 23 (U-Turn) to row 0.
    ''' </summary>
    Private Sub CreateApproachTableEB(ByRef rt As RenderTable, ByVal RepType As Short)

        Dim ApproachRow As Short

        rt.Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Style.TextAlignVert = AlignVertEnum.Center
        rt.Style.BackColor = Color.White
        rt.Style.GridLines.All = LineDef.Default
        rt.Style.GridLines.Vert = New LineDef("0.5pt", Color.LightBlue)
        rt.Style.GridLines.Horz = New LineDef("0.5pt", Color.LightBlue)
        rt.CellStyle.TextAngle = 90

        rt.Cells(0, 0).SpanRows = 4

        For I As Short = 0 To 3
            rt.Cells(I, 1).SpanCols = 2
        Next

        rt.Cells(0, 3).Text = "U-Turn"
        rt.Cells(0, 3).Style.Font = New Font("Arial", 7, FontStyle.Bold)
        rt.Cells(1, 3).Text = "Left"
        rt.Cells(1, 3).Style.Font = New Font("Arial", 7, FontStyle.Bold)
        rt.Cells(2, 3).Text = "Thru"
        rt.Cells(2, 3).Style.Font = New Font("Arial", 7, FontStyle.Bold)
        rt.Cells(3, 3).Text = "Right"
        rt.Cells(3, 3).Style.Font = New Font("Arial", 7, FontStyle.Bold)

        Dim UTurnEB As Image = Image.FromFile(SYS.TemplateFilePath & "UTurnArrowEB.bmp")
        rt.Cells(0, 4).Image = UTurnEB
        Dim LeftEB As Image = Image.FromFile(SYS.TemplateFilePath & "LeftArrowEB.bmp")
        rt.Cells(1, 4).Image = LeftEB
        Dim ThruEB As Image = Image.FromFile(SYS.TemplateFilePath & "ThruArrowEB.bmp")
        rt.Cells(2, 4).Image = ThruEB
        Dim RightEB As Image = Image.FromFile(SYS.TemplateFilePath & "RightArrowEB.bmp")
        rt.Cells(3, 4).Image = RightEB

        rt.Rows(0).Height = 0.5
        rt.Rows(1).Height = 0.5
        rt.Rows(2).Height = 0.5
        rt.Rows(3).Height = 0.5
        rt.Cols(0).Width = 0.2
        rt.Cols(1).Width = 0.2
        rt.Cols(2).Width = 0.2
        rt.Cols(3).Width = 0.3
        rt.Cols(4).Width = 0.3

        rt.Cells(0, 0).Text = Rep.EBApprName

        If RepType = cRepTotals Then
            ApproachRow = CShort(Rep.TotalsRow)
        ElseIf RepType = cRepAMPeak Then
            ApproachRow = CShort(Rep.TotalsRow + 5)
        ElseIf RepType = cRepPMPeak Then
            ApproachRow = CShort(Rep.TotalsRow + 9)
        End If

        Dim CellU As FarPoint.Win.Spread.Cell
        Dim CU As String
        Dim t As SheetView = frmReportOptions.vaTurnReportData_All
        Dim c As Short

        c = 20
        CellU = t.Cells(ApproachRow, c)
        CU = CellU.Text
        If CU = "-1" Then
            CU = "-"
        End If
        rt.Cells(3, 1).Text = CU

        c = 21
        CellU = t.Cells(ApproachRow, c)
        CU = CellU.Text
        If CU = "-1" Then
            CU = "-"
        End If
        rt.Cells(2, 1).Text = CU

        c = 22
        CellU = t.Cells(ApproachRow, c)
        CU = CellU.Text
        If CU = "-1" Then
            CU = "-"
        End If
        rt.Cells(1, 1).Text = CU

        c = 23
        CellU = t.Cells(ApproachRow, c)
        CU = CellU.Text
        If CU = "-1" Then
            CU = "-"
        End If
        rt.Cells(0, 1).Text = CU

        t = Nothing

    End Sub

    ''' <summary>
    ''' West-bound version rotated -90 degrees. It has arrows in column 0, labels in column 1,
    ''' volumes in columns 2 and 3 and the name in column 4. Sheet columns 8 to 11 map to rows 0 to
    ''' 3 in order.
    ''' </summary>
    Private Sub CreateApproachTableWB(ByRef rt As RenderTable, ByVal RepType As Short)

        Dim ApproachRow As Short

        rt.Style.Font = New Font("Arial", 9, FontStyle.Bold)
        rt.Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Style.TextAlignVert = AlignVertEnum.Center
        rt.Style.BackColor = Color.White
        rt.Style.GridLines.All = LineDef.Default
        rt.Style.GridLines.Vert = New LineDef("0.5pt", Color.LightBlue)
        rt.Style.GridLines.Horz = New LineDef("0.5pt", Color.LightBlue)

        rt.CellStyle.TextAngle = -90

        rt.Cells(0, 4).SpanRows = 4

        For I As Short = 0 To 3
            rt.Cells(I, 2).SpanCols = 2
        Next

        rt.Cells(0, 1).Text = "Right"
        rt.Cells(0, 1).Style.Font = New Font("Arial", 7, FontStyle.Bold)
        rt.Cells(1, 1).Text = "Thru"
        rt.Cells(1, 1).Style.Font = New Font("Arial", 7, FontStyle.Bold)
        rt.Cells(2, 1).Text = "Left"
        rt.Cells(2, 1).Style.Font = New Font("Arial", 7, FontStyle.Bold)
        rt.Cells(3, 1).Text = "U-Turn"
        rt.Cells(3, 1).Style.Font = New Font("Arial", 7, FontStyle.Bold)


        Dim RightWB As Image = Image.FromFile(SYS.TemplateFilePath & "RightArrowWB.bmp")
        rt.Cells(0, 0).Image = RightWB
        Dim ThruWB As Image = Image.FromFile(SYS.TemplateFilePath & "ThruArrowWB.bmp")
        rt.Cells(1, 0).Image = ThruWB
        Dim LeftWB As Image = Image.FromFile(SYS.TemplateFilePath & "LeftArrowWB.bmp")
        rt.Cells(2, 0).Image = LeftWB
        Dim UTurnWB As Image = Image.FromFile(SYS.TemplateFilePath & "UTurnArrowWB.bmp")
        rt.Cells(3, 0).Image = UTurnWB

        rt.Rows(0).Height = 0.5
        rt.Rows(1).Height = 0.5
        rt.Rows(2).Height = 0.5
        rt.Rows(3).Height = 0.5
        rt.Cols(0).Width = 0.3
        rt.Cols(1).Width = 0.3
        rt.Cols(2).Width = 0.2
        rt.Cols(3).Width = 0.2
        rt.Cols(4).Width = 0.2

        rt.Cells(0, 4).Text = Rep.WBApprName

        If RepType = cRepTotals Then
            ApproachRow = CShort(Rep.TotalsRow)
        ElseIf RepType = cRepAMPeak Then
            ApproachRow = CShort(Rep.TotalsRow + 5)
        ElseIf RepType = cRepPMPeak Then
            ApproachRow = CShort(Rep.TotalsRow + 9)
        End If

        Dim CellQ As FarPoint.Win.Spread.Cell
        Dim CQ As String
        Dim t As SheetView = frmReportOptions.vaTurnReportData_All

        Dim c As Short

        c = 8
        CellQ = t.Cells(ApproachRow, c)
        CQ = CellQ.Text
        If CQ = "-1" Then
            CQ = "-"
        End If

        rt.Cells(0, 2).Text = CQ

        c = 9
        CellQ = t.Cells(ApproachRow, c)
        CQ = CellQ.Text
        If CQ = "-1" Then
            CQ = "-"
        End If

        rt.Cells(1, 2).Text = CQ

        c = 10
        CellQ = t.Cells(ApproachRow, c)
        CQ = CellQ.Text
        If CQ = "-1" Then
            CQ = "-"
        End If

        rt.Cells(2, 2).Text = CQ

        c = 11
        CellQ = t.Cells(ApproachRow, c)
        CQ = CellQ.Text
        If CQ = "-1" Then
            CQ = "-"
        End If

        rt.Cells(3, 2).Text = CQ

        t = Nothing

    End Sub

    ''' <summary>
    ''' Adds the chart returned by fnVolPlot1 for the given sheet as a RenderImage. RepType is not
    ''' passed on.
    ''' </summary>
    Private Sub RenderTurnPlotVols1(ByVal doc As C1PrintDocument, ByVal vaXX As SheetView, ByVal RepType As Short)

        Dim pic As Image = fnVolPlot1(vaXX)
        Dim irPic As New RenderImage(pic)
        doc.Body.Children.Add(irPic)

    End Sub

    ''' <summary>
    ''' Uses the hidden C1Chart0 only to produce an image. It sets the axes, replaces the series in
    ''' group 0 with a single spline XY series, fills that series from PlotVolumeData and returns an
    ''' EMF snapshot. SetXAxis must come first, because it sets Rep.NumIntervals, which sizes the
    ''' coordinates array.
    ''' </summary>
    Private Function fnVolPlot1(ByVal vaXX As SheetView) As Image

        Dim W As C1.Win.C1Chart.ChartGroup
        Dim L As C1.Win.C1Chart.ChartLabels

        With Me.C1Chart0
            .Visible = False
            SetXAxis(.ChartArea.AxisX, vaXX)
            SetYAxis(.ChartArea.AxisY, vaXX)
            .Header.Visible = False
            .Footer.Visible = False

            Dim s As C1.Win.C1Chart.ChartDataSeries
            .ChartGroups(0).ChartType = C1.Win.C1Chart.Chart2DTypeEnum.XYPlot
            .ChartGroups(0).ChartData.SeriesList.RemoveAll()
            W = .ChartGroups(1)
            ' The series of both chart groups are removed, so a previous bank's plot does not
            ' remain in the next image.
            W.ChartData.SeriesList.RemoveAll()

            'one data series per chart
            s = .ChartGroups(0).ChartData.SeriesList.AddNewSeries()
            s.Label = ""
            s.FillStyle.FillType = C1.Win.C1Chart.FillTypeEnum.Solid
            s.LineStyle.Color = Color.Blue
            s.LineStyle.Pattern = C1.Win.C1Chart.LinePatternEnum.Solid
            s.FitType = C1.Win.C1Chart.FitTypeEnum.Spline
            s.LineStyle.Thickness = 2
            s.SymbolStyle.Shape = C1.Win.C1Chart.SymbolShapeEnum.Diamond
            s.SymbolStyle.Size = 10
            s.SymbolStyle.Color = Color.Red


            Dim coordinates() As PointF
            ' The array holds exactly Rep.NumIntervals points (for example 8 for two hours at 15
            ' minutes). When the count is 0 or negative, a two-element array is used, and
            ' PlotVolumeData stores only its first point.
            If Rep.NumIntervals > 0 Then
                ReDim coordinates(Rep.NumIntervals - 1)  'zero based counting
            Else
                ReDim coordinates(1)
            End If

            PlotVolumeData(coordinates, vaXX)
            s.PointData.CopyDataIn(coordinates)
            s.LegendEntry = False

            L = Me.C1Chart0.ChartLabels
            ' All chart labels are cleared just before GetImage, so a label added earlier through
            ' ShowYAxisTitle does not appear in the returned image.
            L.LabelsCollection.Clear()

            Return .GetImage(System.Drawing.Imaging.ImageFormat.Emf)
        End With

    End Function

    ''' <summary>
    ''' Fills Vols with one point per interval. Y comes from column 25 of the sheet, and X is the
    ''' time of day from fnXValue. The sheet is read in blocks of six rows. The loop stops once
    ''' Rep.NumIntervals points are stored or when rData passes RowCount - 8.
    ''' </summary>
    Private Sub PlotVolumeData(ByRef Vols As PointF(), ByVal vaXX As SheetView)

        Dim NumIntervals As Short
        Dim SumCar As Integer

        Dim rData As Short
        Dim row As Short
        Dim psCar As Short
        Dim Cell As FarPoint.Win.Spread.Cell

        ' For 15-minute plots, four consecutive rows are read from each six-row block, then two
        ' are skipped: rows 1 to 4, 7 to 10, 13 to 16, and so on. The Exit Do inside the For
        ' leaves both loops.
        If Rep.PlotInterval = 15 Then
            With vaXX
                psCar = 25
                rData = 1
                Do
                    For j As Short = 0 To 3
                        row = CShort(rData + j)
                        Cell = .Cells(row, psCar)
                        SumCar = Cell.Value
                        Vols(NumIntervals).X = CSng(fnXValue(NumIntervals))
                        Vols(NumIntervals).Y = CSng(SumCar)
                        NumIntervals = CShort(NumIntervals + 1)

                        If NumIntervals >= Rep.NumIntervals Then
                            Exit Do
                        End If

                    Next
                    rData = CShort(rData + 6)

                Loop While rData <= (.RowCount - 8)

            End With
        Else
            With vaXX
                psCar = 25
                ' For hourly plots, one row is read per block, starting at row 5 and stepping by 6
                ' (rows 5, 11, 17), which takes each block's row after its four intervals.
                rData = 5    'start counting into totals which we should plot for now
                Do
                    Cell = .Cells(rData, psCar)
                    SumCar = Cell.Value
                    Vols(NumIntervals).X = CSng(fnXValue(NumIntervals))
                    Vols(NumIntervals).Y = CSng(SumCar)
                    NumIntervals = CShort(NumIntervals + 1)

                    If NumIntervals >= Rep.NumIntervals Then
                        Exit Do
                    End If

                    rData = CShort(rData + 6)

                Loop While rData <= (.RowCount - 8)

            End With
        End If

    End Sub

    ''' <summary>
    ''' Returns the OA date value for the start of interval IntNum. The interval is
    ''' Rep.ReportStartTime plus IntNum × Rep.PlotInterval minutes. The result is cut to "HH:mm" and
    ''' parsed again, so only the time of day remains. For example, a 07:00 start with 15-minute
    ''' intervals and IntNum 3 gives 07:45, about 0.3229 of a day. Times past midnight wrap to small
    ''' values.
    ''' </summary>
    Public Function fnXValue(ByVal IntNum As Short) As Double

        Dim TimeX As Date = Rep.ReportStartTime
        Dim ddX As Date
        Dim timeS As String

        ddX = DateAdd(DateInterval.Minute, IntNum * Rep.PlotInterval, TimeX)
        timeS = Format(ddX, "HH:mm")
        fnXValue = ToOADate(CDate(timeS))

    End Function

    ''' <summary>
    ''' Fixes the time axis from the report's start to end time as OA values, with labels in
    ''' "HH:mm". The major unit comes from fnPlotUnitMajor, which also sets Rep.PlotInterval and
    ''' Rep.NumIntervals as a side effect for the plotting that follows.
    ''' </summary>
    Public Sub SetXAxis(ByVal xa As C1.Win.C1Chart.Axis, ByVal vaXX As SheetView)

        xa.OnTop = True
        xa.Text = "Time"
        xa.ForeColor = Color.Black
        xa.Font = gfntAxis
        ' The first Min assignment is overwritten by the next line. The axis range comes from the
        ' two time conversions.
        xa.Min = 0
        xa.Min = ToOADate(CDate(Rep.ReportStartTime))
        xa.Max = ToOADate(CDate(Rep.ReportEndTime))

        xa.TickMajor = C1.Win.C1Chart.TickMarksEnum.Outside
        xa.TickMinor = C1.Win.C1Chart.TickMarksEnum.None
        xa.TickLabels = C1.Win.C1Chart.TickLabelsEnum.NextToAxis
        xa.Compass = C1.Win.C1Chart.CompassEnum.South
        xa.AutoMax = False
        xa.AutoMin = False
        xa.AutoMajor = False
        xa.AutoMinor = False
        xa.UnitMinor = 0
        xa.UnitMajor = fnPlotUnitMajor()

        xa.Thickness = 1
        xa.AnnoFormat = C1.Win.C1Chart.FormatEnum.DateManual
        xa.AnnoFormatString = "HH:mm"

        xa.GridMajor.AutoSpace = True
        xa.GridMajor.Color = Color.DimGray
        xa.GridMajor.Pattern = C1.Win.C1Chart.LinePatternEnum.Solid
        xa.GridMajor.Visible = True
        xa.GridMinor.AutoSpace = True
        xa.GridMinor.Color = Color.DimGray
        xa.GridMinor.Pattern = C1.Win.C1Chart.LinePatternEnum.Solid
        xa.GridMinor.Visible = False

    End Sub

    ''' <summary>
    ''' Chooses the plot step from the report length in minutes. More than 240 minutes gives
    ''' 60-minute steps, otherwise 15. For example, 06:00 to 18:00 is 720 minutes, giving 12 hourly
    ''' intervals and a major unit of 1/24 of a day. 07:00 to 09:00 gives 8 intervals of 15 minutes.
    ''' Equal start and end times count as a full 1440-minute day. An end before the start gives a
    ''' negative count with 15-minute steps.
    ''' </summary>
    Public Function fnPlotUnitMajor() As Double
        Dim t1 As Date = CDate(Rep.ReportStartTime)
        Dim t2 As Date = CDate(Rep.ReportEndTime)
        Dim intervals As Short = CShort(DateDiff(DateInterval.Minute, t1, t2))
        If intervals = 0 Then intervals = 1440

        If intervals > 4 * 60 Then  'more than 4 hours
            Rep.PlotInterval = 60
            Rep.NumIntervals = CShort(intervals \ 60)
            Return (ToOADate(CDate("01:00")))
        Else
            Rep.PlotInterval = 15
            Rep.NumIntervals = CShort(intervals \ 15)
            Return (ToOADate(CDate("00:15"))) 'plot on 15 minute intervals
        End If

    End Function

    ''' <summary>
    ''' Converts a Date to the OLE Automation double used by the chart's date axes. The whole number
    ''' is days and the fraction is the time of day.
    ''' </summary>
    Public Function ToOADate(ByVal dX As Date) As Double
        Return (dX.ToOADate)
    End Function

    ''' <summary>
    ''' Fixes the volume axis from 0 to fnYMax. The major unit is a tenth of the maximum, so a 1000
    ''' maximum draws gridlines every 100 vehicles.
    ''' </summary>
    Public Sub SetYAxis(ByVal ya As C1.Win.C1Chart.Axis, ByVal vaXX As SheetView)

        ya.Text = "Vehicles"
        ya.ForeColor = Color.Black
        ya.Font = gfntAxis

        ya.Min = 0
        ya.Max = fnYMax(vaXX)
        ya.Reversed = False

        ya.TickMajor = C1.Win.C1Chart.TickMarksEnum.Outside
        ya.TickMinor = C1.Win.C1Chart.TickMarksEnum.None
        ya.TickLabels = C1.Win.C1Chart.TickLabelsEnum.NextToAxis
        ya.AutoMax = False
        ya.AutoMin = False
        ya.AutoMajor = False
        ya.AutoMinor = False
        ya.UnitMinor = 0
        ya.UnitMajor = ya.Max / 10
        ya.Thickness = 1
        ya.AnnoFormat = C1.Win.C1Chart.FormatEnum.NumericGeneral
        ya.AnnoFormatString = " ###,##0"

        ya.GridMajor.AutoSpace = True
        ya.GridMajor.Color = Color.DimGray
        ya.GridMajor.Pattern = C1.Win.C1Chart.LinePatternEnum.Solid
        ya.GridMajor.Visible = True
        ya.GridMinor.AutoSpace = True
        ya.GridMinor.Color = Color.DimGray
        ya.GridMinor.Pattern = C1.Win.C1Chart.LinePatternEnum.Solid
        ya.GridMinor.Visible = False

    End Sub

    ''' <summary>
    ''' Finds the largest column-25 value and rounds it up to a tidy axis maximum. For 15-minute
    ''' plots it scans rows whose time is neither blank nor "Total". For hourly plots it scans only
    ''' "Total" rows. The scan covers rows 1 to RowCount - 8.
    ''' </summary>
    Public Function fnYMax(ByVal vaXX As SheetView) As Double

        Dim ntemp As Integer
        Dim maxCarVol As Integer
        Dim rData As Short
        Dim CarCell As FarPoint.Win.Spread.Cell
        Dim strTemp As String
        Dim rt As Short = 25 'column 26 is 0 based which is column Z 
        Dim ct As Short = 0  'column 1 

        If Rep.PlotInterval = 15 Then
            With vaXX
                rData = 1
                Do
                    CarCell = .Cells(rData, ct)
                    strTemp = CarCell.Text
                    If Trim(strTemp) <> "" And strTemp <> "Total" Then
                        CarCell = .Cells(rData, rt)
                        ntemp = CarCell.Value
                        If ntemp > maxCarVol Then maxCarVol = ntemp
                    End If
                    rData = CShort(rData + 1)
                Loop While rData <= .RowCount - 8
            End With
        Else
            With vaXX
                rData = 1
                Do
                    CarCell = .Cells(rData, ct)
                    strTemp = CarCell.Text
                    If strTemp = "Total" Then
                        CarCell = .Cells(rData, rt)
                        ntemp = CarCell.Value
                        If ntemp > maxCarVol Then maxCarVol = ntemp
                    End If
                    rData = CShort(rData + 1)
                Loop While rData <= .RowCount - 8
            End With
        End If

        ' Rounding rule: below 100 gives 100, 100 to 499 gives 500, and 500 to 999 gives 1000.
        ' From 1000 up it gives the next multiple of 2000 above the value. For example, 350 gives
        ' 500, 1500 gives 2000 and 4000 gives 6000, since integer division adds a full step even
        ' on an exact multiple.
        ntemp = maxCarVol
        If ntemp < 100 Then
            fnYMax = 100
        ElseIf ntemp < 500 Then
            fnYMax = (ntemp \ 500 + 1) * 500
        ElseIf ntemp < 1000 Then
            fnYMax = (ntemp \ 1000 + 1) * 1000
        Else
            fnYMax = (ntemp \ 2000 + 1) * 2000
        End If

    End Function

    ''' <summary>
    ''' Adds a bordered 80 × 15 label with the given text to C1Chart0 at offset (20, 35). fnVolPlot1
    ''' clears the label collection before it takes the image, so a label added before that call is
    ''' gone from the result.
    ''' </summary>
    Public Sub ShowYAxisTitle(ByVal sTitle As String)

        Dim AxisTitleLabel As C1.Win.C1Chart.Label
        Dim L As C1.Win.C1Chart.ChartLabels = Me.C1Chart0.ChartLabels

        AxisTitleLabel = Nothing
        AxisTitleLabel = L.LabelsCollection.AddNewLabel
        AxisTitleLabel.Text = sTitle
        AxisTitleLabel.Style.ForeColor = Color.Black
        AxisTitleLabel.Style.BackColor = Color.White
        AxisTitleLabel.Style.Border.BorderStyle = C1.Win.C1Chart.BorderStyleEnum.Solid
        AxisTitleLabel.Style.HorizontalAlignment = C1.Win.C1Chart.AlignHorzEnum.Center
        AxisTitleLabel.Style.Font = New Font("Arial", 7, FontStyle.Bold)
        AxisTitleLabel.Size = New Size(80, 15)
        AxisTitleLabel.AttachMethodData.X = 20
        AxisTitleLabel.AttachMethodData.Y = 35
        AxisTitleLabel.Visible = True

    End Sub

    ''' <summary>
    ''' Sizes the form to 90% of the screen dimensions in SYS and centres it. The preview fills the
    ''' form less 40 pixels of width and 80 of height. The Exit button is right-aligned with the
    ''' preview near the bottom, and the PDF button sits 60 pixels to its left on the same line.
    ''' </summary>
    Private Sub InitControls()
        Me.Height = SYS.ScreenHeightResolution * 0.9
        Me.Width = SYS.ScreenWidthResolution * 0.9
        Me.CenterToScreen()

        frPreview.Width = Me.Width - 40
        frPreview.Height = Me.Height - 80

        btnExit.Left = frPreview.Left + frPreview.Width - btnExit.Width
        btnExit.Top = Me.Height - btnExit.Height - 40
        btnExportToPDF.Top = btnExit.Top
        btnExportToPDF.Left = btnExit.Left - btnExportToPDF.Width - 60

    End Sub


    ''' <summary>
    ''' Exports whatever C1PrintDocument1 currently holds to a PDF named after Rep.StudyName in
    ''' SYS.PCTASFilePath, without showing the exporter's options dialog. If it is clicked before
    ''' the timer has built the report, the document exported is the one present at that moment. Any
    ''' exception is caught and replaced with a generic message, and its details are not shown.
    ''' </summary>
    Private Sub btnExportToPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToPDF.Click

        Dim exPDF As New C1.C1Preview.Export.PdfExporter
        Dim sFileName As String = SYS.PCTASFilePath & Rep.StudyName & ".pdf"

        Try

            exPDF.Document = C1PrintDocument1
            exPDF.ShowOptions = False
            exPDF.Export(sFileName)
            MsgBox("PDF file created and saved.")

        Catch

            MsgBox("Problem creating PDF file. Contact Tech Support.")

        End Try

    End Sub

End Class
