' Builds the totals, percentage and peak-hour rows shown under the turning-count grids (FarPoint
' Spread sheets), trims those grids to the chosen report start and end times, and copies the
' form's options into Rep. Column 0 holds the interval time, and columns 1–24 form four groups of
' six, one group per approach. Column 6 of each group is that approach's total, and column 25 is
' the overall total. AddGrandTotalsToGrid adds or refreshes an 11-row summary block and sets
' Rep.TotalsRow. FindPeakHrStartAndEndRows uses Rep.TotalsRow to mark the AM and PM interval
' ranges and the rows that receive peak results. PeakHourStats finds the busiest four-interval
' window in column 25 and stores it in the shared gPkHr* arrays, and PeakHourStats2 reports every
' movement column over that same window.
Partial Public Class frmReportOptions
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the summary block under the intervals. With bMode True it inserts and labels the block
    ''' first; with False it assumes the block already exists and only recalculates it. Either way
    ''' it sets Rep.TotalsRow to the Grand Total row.
    ''' </summary>
    Private Sub AddGrandTotalsToGrid(ByVal sSheet As FarPoint.Win.Spread.SheetView, ByVal bMode As Boolean)
        Dim Col As Short
        Dim row As Short
        Dim GrandTotal As Integer
        Dim EndRow As Short
        Dim Col2 As Short = 12
        Dim NumIntervals As Short
        Dim TempText As String
        Dim ColTurnType As Short = 0
        Dim Cell As FarPoint.Win.Spread.Cell
        Dim GrandTotalColRow As Integer
        Dim A As Integer
        Dim colTotal As Integer
        Dim TurnIdx As Short
        Dim VehIdx As Short

        With sSheet
            NumIntervals = CType(.RowCount, Short)
            Col = 0 ' "Interval"

            If bMode Then
                EndRow = NumIntervals - 1
                ' Inserts eleven rows for the block. Labels go in column 0 of rows EndRow+1
                ' through EndRow+11, with blank labels separating the totals, AM and PM groups.
                .AddRows(EndRow, 11)

                Cell = .Cells(EndRow + 1, Col)
                Cell.Text = "Grand Total"

                Cell = .Cells(EndRow + 2, Col)
                Cell.Text = "Appr %"

                Cell = .Cells(EndRow + 3, Col)
                Cell.Text = "Total %"

                Cell = .Cells(EndRow + 4, Col)
                Cell.Text = ""

                Cell = .Cells(EndRow + 5, Col)
                Cell.Text = "AM Pk Hr"

                Cell = .Cells(EndRow + 6, Col)
                Cell.Text = "AM Pk Vol"

                Cell = .Cells(EndRow + 7, Col)
                Cell.Text = "AM PHF"

                Cell = .Cells(EndRow + 8, Col)
                Cell.Text = ""

                Cell = .Cells(EndRow + 9, Col)
                Cell.Text = "PM Pk Hr"

                Cell = .Cells(EndRow + 10, Col)
                Cell.Text = "PM Pk Vol"

                Cell = .Cells(EndRow + 11, Col)
                Cell.Text = "PM PHF"

            Else
                ' The block already exists here, so RowCount − 12 lands on the same row the first
                ' pass used. For example, 30 rows give EndRow 29 and grow to 41 rows, and 41 − 12
                ' = 29.
                EndRow = NumIntervals - Col2 '12
            End If
            ' Peak result rows elsewhere are offsets from this row: +4 for AM Pk Hr and +8 for PM
            ' Pk Hr.
            rep.TotalsRow = EndRow + 1

            For TurnIdx = 0 To 3
                For VehIdx = 1 To 6
                    '*** Total all turn types
                    GrandTotal = 0
                    row = 1
                    Do
                        Cell = .Cells(row, ColTurnType)
                        TempText = Cell.Text
                        ' Only rows whose column-0 text has a colon in the third character (clock
                        ' times such as "07:15") are summed, so header, blank and "Total" rows
                        ' drop out.
                        If Mid(TempText, 3, 1) = ":" Then
                            Col = CType(TurnIdx * 6 + VehIdx, Short)
                            Cell = .Cells(row, Col)
                            If Cell.Text <> "" Then
                                ' Adds the cell text to the integer through Visual Basic's
                                ' implicit string-to-number conversion.
                                GrandTotal = GrandTotal + Cell.Text
                            End If
                        End If
                        row = CType(row + 1, Short)
                    Loop Until row > EndRow
                    row = CType(rep.TotalsRow, Short)
                    Cell = .Cells(row, Col)
                    Cell.Text = CType(GrandTotal, String)
                Next VehIdx
            Next TurnIdx

            '*** Total all turn types for each appr
            For TurnIdx = 0 To 3
                ' Column 6 of the group is the approach total and becomes the denominator for that
                ' approach's percentages.
                Col = CType(TurnIdx * 6 + 6, Short)
                Cell = .Cells(EndRow + 1, Col)
                TempText = Cell.Text
                If TempText <> "" Then
                    GrandTotalColRow = CType(TempText, Integer)
                Else
                    GrandTotalColRow = 0
                End If
                For VehIdx = 2 To 5
                    Col = CType(TurnIdx * 6 + VehIdx, Short)
                    Cell = .Cells(EndRow + 1, Col)
                    TempText = CType(Cell.Text, String)
                    If IsNumeric(Cell.Text) Then
                        A = CType(TempText, Integer)
                    End If
                    Cell = .Cells(EndRow + 2, Col)
                    If GrandTotalColRow <> 0 Then
                        ' For example, a column total of 30 against an approach total of 120 gives
                        ' "25". "#0.#" keeps at most one decimal, so 1 of 3 gives "33.3". A zero
                        ' approach total writes the marker "-2" instead of dividing.
                        Cell.Text = Format(A / GrandTotalColRow * 100, "#0.#")
                    Else
                        Cell.Text = "-2"
                    End If
                Next VehIdx
            Next TurnIdx


            '*** Total all turn types for each veh type
            'add total column to grid and calc veh total
            For row = 1 To rep.TotalsRow - 1
                Col = 0
                Cell = .Cells(row, Col)
                TempText = Trim(Cell.Text)
                ' Blank rows and rows labelled Total are left out, so only interval rows feed the
                ' overall column-25 total. colTotal starts at zero on each call as a fresh local.
                If TempText = "" Or TempText = "Total" Then
                    'nothing to do
                Else
                    Col = 25
                    Cell = .Cells(row, Col)
                    TempText = Trim(Cell.Text)
                    If TempText <> "" Then
                        colTotal = colTotal + CType(TempText, Integer)
                    End If
                End If
            Next row

            Col = 25
            Cell = .Cells(EndRow + 1, Col)
            Cell.Text = colTotal

            'for each appr recalc pct's based on new totals calc'ed above
            For TurnIdx = 0 To 3
                '*** calc appr %'s for each veh type
                For VehIdx = 2 To 5
                    Col = CType(TurnIdx * 6 + VehIdx, Short)
                    Cell = .Cells(EndRow + 1, Col)
                    TempText = CType(Cell.Text, String)
                    If TempText <> "" Then
                        A = CType(TempText, Integer)
                    Else
                        A = 0
                    End If
                    ' The Total % row divides by the overall column-25 total rather than by the
                    ' approach total. A zero overall total writes the marker "-3".
                    Cell = .Cells(EndRow + 3, Col)
                    If colTotal <> 0 Then
                        Cell.Text = Format(A / colTotal * 100, "#0.#")
                    Else
                        Cell.Text = "-3"
                    End If
                Next VehIdx
            Next TurnIdx
        End With
    End Sub


    ''' <summary>
    ''' Sets the AM and PM row ranges in Rep from the cars sheet, whose column positions match every
    ''' vehicle sheet. It reads Rep.TotalsRow, so AddGrandTotalsToGrid must have run first.
    ''' PeakHourStats uses the ranges and the peak label rows set here.
    ''' </summary>
    Private Sub FindPeakHrStartAndEndRows()

        Dim Col As Short
        Dim row As Short
        Dim Interval As DateTime
        Dim Text As String
        Dim sVaTurnReportData As FarPoint.Win.Spread.SheetView
        Dim Cell As FarPoint.Win.Spread.Cell

        Rep.FirstAMRow = -1
        Rep.LastAMRow = -1
        Rep.FirstPMRow = -1
        Rep.LastPMRow = -1

        'Use first col of cars view to detect peak hrs. It will be the same col positions for all vehicle views.
        sVaTurnReportData = vaTurnReportData_Cars
        With sVaTurnReportData
            Col = 0
            Cell = .Cells(1, Col) 'skip the hdr row
            Interval = CType(Cell.Value, DateTime)
            ' An AM range opens only when the first interval is before 11:00. Otherwise FirstAMRow
            ' stays −1, and no later row can set LastAMRow.
            If Interval < #11:00:00 AM# Then
                Rep.FirstAMRow = 1
            End If
            For row = 1 To Rep.TotalsRow - 1
                Cell = .Cells(row, Col)
                Text = Trim(Cell.Text)
                If Text <> "" And Text <> "Total" Then
                    Interval = CType(Cell.Value, DateTime)
                    If Interval < #12:00:00 PM# Then
                        If Rep.FirstAMRow <> -1 Then
                            Rep.LastAMRow = row
                        End If
                    End If

                    ' The noon row closes the AM range and also opens the PM range, so it belongs
                    ' to both.
                    If Interval = #12:00:00 PM# Then
                        If Rep.FirstAMRow <> -1 Then
                            Rep.LastAMRow = row
                        End If
                        Rep.FirstPMRow = row
                    End If

                    ' When there is no noon row, the first afternoon row opens the PM range; later
                    ' rows extend it.
                    If Interval > #12:00:00 PM# Then
                        If Rep.FirstPMRow <> -1 Then
                            Rep.LastPMRow = row
                        Else
                            Rep.FirstPMRow = row
                        End If
                    End If
                End If

            Next row
        End With

        ' Ranges whose first and last rows differ by less than 5 are dropped. Rows 1 to 5 give no
        ' AM peak, while rows 1 to 6 keep it. A range that never opened also lands here.
        If Rep.LastAMRow - Rep.FirstAMRow < 5 Then
            Rep.FirstAMRow = -1
            Rep.LastAMRow = -1
        End If

        If Rep.LastPMRow - Rep.FirstPMRow < 5 Then
            Rep.FirstPMRow = -1
            Rep.LastPMRow = -1
        End If

        ' These match the "AM Pk Hr" and "PM Pk Hr" label rows of the summary block.
        Rep.AMPeakRow = Rep.TotalsRow + 4
        Rep.PMPeakRow = Rep.TotalsRow + 8

    End Sub

    ''' <summary>
    ''' Finds the peak hour on the overall column 25, then reports columns 2–6 of each approach
    ''' group over that same starting row. This makes every movement column describe the one
    ''' intersection peak hour.
    ''' </summary>
    Private Sub AddPeakHourStatsToGrid(ByVal sSheet As FarPoint.Win.Spread.SheetView, ByVal XM As Short)

        Dim VehIdx As Short
        Dim Col As Short
        Dim StartRow As Short

        Dim Text As String
        Dim Cell As FarPoint.Win.Spread.Cell

        With sSheet
            Col = 25 ' "type"
            ' Must run before the next line, because it fills gPkHrStartRow(XM, 25), which is read
            ' there.
            PeakHourStats(sSheet, Col, XM)
            If XM = cAMPeak Then
                StartRow = gPkHrStartRow(XM, 25)
            Else
                StartRow = gPkHrStartRow(XM, 25)
            End If

            Cell = .Cells(StartRow, Col)
            Text = Cell.Text

            For TurnIdx As Short = 0 To 3
                For VehIdx = 2 To 6
                    Col = CType(TurnIdx * 6 + VehIdx, Short)
                    PeakHourStats2(sSheet, Col, XM, StartRow)
                Next VehIdx
            Next TurnIdx

        End With


    End Sub

    ''' <summary>
    ''' Reports one column over the window that starts at StartRow. It sums that column's interval
    ''' values and tracks their largest value, then writes the start time, volume and PHF into the
    ''' AM or PM result rows.
    ''' </summary>
    Private Sub PeakHourStats2(ByVal sSheet As FarPoint.Win.Spread.SheetView, ByVal Col As Short, ByVal XM As Short, ByVal StartRow As Short)

        Dim SumLast3 As Integer
        Dim IntVol As Integer
        Dim NumRows As Short
        Dim HourMax As Integer
        Dim NumIntervals As Short = 12
        Dim row As Short
        Dim LoRow As Short
        Dim PHF As Single
        Dim Cell As FarPoint.Win.Spread.Cell

        If XM = cAMPeak Then
            LoRow = rep.TotalsRow + 4
        Else
            LoRow = rep.TotalsRow + 8
        End If

        With sSheet
            HourMax = 0
            IntVol = 0
            SumLast3 = 0
            ' NumRows starts at 1 and the loop runs while it is at most 4, so at most four
            ' interval rows are summed.
            NumRows = 1
            row = StartRow
            Do
                Cell = .Cells(row, 0) ' "interval time"
                If Trim(Cell.Text) = "" Or Cell.Text = "Total" Then
                    'nothing to do
                Else
                    Cell = .Cells(row, CType(Col, Short))
                    SumLast3 = CType(SumLast3 + Cell.Value, Integer)
                    NumRows = CType(NumRows + 1, Short)

                    If Cell.Value > HourMax Then
                        HourMax = CType(Cell.Value, Integer)
                    End If
                End If
                row = CType(row + 1, Short)
                ' Stops before the last twelve rows even if fewer than four intervals were found,
                ' so the summary block is not read into the sum.
                If row >= CType(.RowCount, Short) - NumIntervals Then
                    Exit Do
                End If
            Loop While NumRows <= 4

            If SumLast3 > 0 Then
                Cell = .Cells(LoRow, CType(Col, Short))
                Cell.Text = fnPeakHourStartStop(StartRow)
                Cell = .Cells(LoRow + 1, CType(Col, Short))
                Cell.Text = CType(SumLast3, String)
                Cell = .Cells(LoRow + 2, CType(Col, Short))
                ' PHF is the hour volume divided by four times the busiest interval. For example,
                ' 100, 120, 90 and 110 give 420 / 480 = 0.875.
                PHF = SumLast3 / (HourMax * 4)
                Cell.Text = Format(PHF, "0.000")
            Else
                ' A zero hour volume writes "-1" into all three result rows.
                Cell = .Cells(LoRow, CType(Col, Short))
                Cell.Text = "-1"
                Cell = .Cells(LoRow + 1, CType(Col, Short))
                Cell.Text = "-1"
                Cell = .Cells(LoRow + 2, CType(Col, Short))
                Cell.Text = "-1"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Slides a four-interval window over each start row in the AM or PM range for one column. It
    ''' keeps the window with the highest volume and records its start row, volume and largest
    ''' interval in the gPkHr* arrays, indexed by XM and column. It then writes the results into the
    ''' matching peak rows.
    ''' </summary>
    Private Sub PeakHourStats(ByVal sSheet As FarPoint.Win.Spread.SheetView, ByVal Col As Short, ByVal XM As Short)

        Dim SumLast3 As Integer
        Dim I As Integer
        Dim PkHrVol As Integer
        Dim IntVol As Integer
        Dim PkHrRow As Short
        Dim NumRows As Short
        Dim NumIntervals As Short = 12
        Dim StartRow As Short
        Dim EndRow As Short
        Dim LoRow As Short
        Dim PHF As Single
        Dim row As Short
        Dim Cell As FarPoint.Win.Spread.Cell
        ' ReDim without Preserve clears all three arrays on every call, so they hold only this
        ' call's result.
        ReDim gPkHrStartRow(2, 26)
        ReDim gPkHrVol(2, 26)
        ReDim gPkHrIntVol(2, 26)
        With sSheet
            PkHrVol = 0
            IntVol = 0
            If XM = cAMPeak Then
                StartRow = rep.FirstAMRow
                EndRow = rep.LastAMRow
                LoRow = rep.AMPeakRow
            Else
                StartRow = rep.FirstPMRow
                EndRow = rep.LastPMRow
                LoRow = rep.PMPeakRow
            End If

            For row = StartRow To EndRow
                SumLast3 = 0
                IntVol = 0
                NumRows = 0
                I = row
                Do
                    Cell = .Cells(I, 0) ' "interval time"
                    If Trim(Cell.Text) = "" Or Cell.Text = "Total" Then
                        'nothing to do
                    Else
                        Cell = .Cells(I, CType(Col, Short))
                        If Cell.Text <> "" Then
                            ' A non-numeric value ends the window early, keeping the partial sum.
                            If IsNumeric(Cell.Value) = False Then
                                Exit Do
                            End If

                            SumLast3 = CType(SumLast3 + Cell.Value, Integer)
                            If Cell.Value > IntVol Then
                                IntVol = CType(Cell.Value, Integer)
                            End If

                            NumRows = CType(NumRows + 1, Short)
                            ' The first counted interval of the window is the row reported as the
                            ' peak-hour start.
                            If NumRows = 1 Then
                                PkHrRow = CType(I, Short)
                            End If

                            If NumRows > 3 Then
                                Exit Do
                            End If

                        End If
                    End If
                    I = I + 1
                    ' When a window runs into the last twelve rows, GoTo leaves the For loop. That
                    ' window and any later start rows are never compared.
                    If I >= CType(.RowCount, Short) - NumIntervals Then
                        GoTo NextRow
                    End If
                Loop

                ' The ">=" test lets a later window with equal volume win. Totals of 400 starting
                ' at rows 3 and 7 report row 7.
                If SumLast3 >= PkHrVol Then 'find last pkhr if tie
                    PkHrVol = CType(SumLast3, Integer)
                    gPkHrVol(XM, Col) = PkHrVol
                    gPkHrStartRow(XM, Col) = PkHrRow
                    gPkHrIntVol(XM, Col) = IntVol
                End If
            Next row

NextRow:
            ' The largest interval is the PHF divisor, so results are written only when it is
            ' above zero; otherwise all three rows get "-1".
            If gPkHrIntVol(XM, Col) > 0 Then
                Cell = .Cells(LoRow, CType(Col, Short))
                Cell.Text = fnPeakHourStartStop(gPkHrStartRow(XM, Col))
                Cell = .Cells(LoRow + 1, CType(Col, Short))
                Cell.Text = CType(gPkHrVol(XM, Col), String)
                Cell = .Cells(LoRow + 2, CType(Col, Short))
                ' For example, a 420 peak volume with a 120 largest interval gives 420 / 480 =
                ' 0.875, shown as "0.875".
                PHF = CType(gPkHrVol(XM, Col) / (gPkHrIntVol(XM, Col) * 4), Single)
                Cell.Text = Format(PHF, "0.000")
            Else
                Cell = .Cells(LoRow, CType(Col, Short))
                Cell.Text = "-1"
                Cell = .Cells(LoRow + 1, CType(Col, Short))
                Cell.Text = "-1"
                Cell = .Cells(LoRow + 2, CType(Col, Short))
                Cell.Text = "-1"
            End If

        End With
    End Sub


    ''' <summary>
    ''' Reads column 0 of vaTurnReportData's active sheet, not the sheet the statistics were
    ''' computed on, so the label comes from whatever sheet is active there.
    ''' </summary>
    Private Function fnPeakHourStartStop(ByVal PkHrStartRow As Short) As String
        'Return the interval text found at PkHrStartRow

        Dim Col As Short
        Dim row As Int16
        Dim Temp As String
        Dim Cell As FarPoint.Win.Spread.Cell

        With vaTurnReportData.ActiveSheet
            Col = 0
            row = PkHrStartRow
            Cell = .Cells(row, Col)
            Temp = Cell.Text
            fnPeakHourStartStop = Temp
        End With

    End Function

    ''' <summary>
    ''' Copies the study fields into column 1, rows 2 through 9, after fixing the sheet at ten rows.
    ''' Rows 0 and 1 are not written here.
    ''' </summary>
    Private Sub UpdateStudyParmGrid()

        Dim row, Col As Short
        Dim Cell As FarPoint.Win.Spread.Cell

        With SheetView1
            .RowCount = 10
            Col = 1
            row = 2
            Cell = .Cells(row, Col)
            Cell.Text = txtStudyDate.Text

            row = 3
            Cell = .Cells(row, Col)
            Cell.Text = txtStudyStartTime.Text

            row = 4
            Cell = .Cells(row, Col)
            Cell.Text = txtInterval.Text

            row = 5
            Cell = .Cells(row, Col)
            Cell.Text = txtSiteCode.Text

            row = 6
            Cell = .Cells(row, Col)
            Cell.Text = txtStreetNameNB.Text

            row = 7
            Cell = .Cells(row, Col)
            Cell.Text = txtStreetNameSB.Text

            row = 8
            Cell = .Cells(row, Col)
            Cell.Text = txtStreetNameEB.Text

            row = 9
            Cell = .Cells(row, Col)
            Cell.Text = txtStreetNameWB.Text

        End With
    End Sub

    Private Function fnOtherColOffset() As Short

        ' Titles other than the four listed return 0.
        fnOtherColOffset = 0
        Select Case SP.OtherTitle
            Case "Peds"
                fnOtherColOffset = 4
            Case "Trucks"
                fnOtherColOffset = 5
            Case "Bikes"
                fnOtherColOffset = 6
            Case "U-Turns"
                fnOtherColOffset = 7
        End Select
    End Function


    ''' <summary>
    ''' Copies the form's titles, names, times and checkbox choices into Rep for report output; no
    ''' grid is read.
    ''' </summary>
    Private Sub GenerateTurnCountReport()

        Rep.ReportTitle1 = txtReportTitle1.Text
        Rep.ReportTitle2 = txtReportTitle2.Text
        Rep.ReportTitle3 = txtReportTitle3.Text
        Rep.StudyName = txtStudyName.Text
        Rep.SiteCode = txtSiteCode.Text
        Rep.StudyDate = txtStudyDate.Text
        Rep.ReportStartTime = txtReportStartTime.Text
        Rep.ReportEndTime = txtReportEndTime.Text
        Rep.Bank3Name = txtBank3Name.Text
        Rep.Bank4Name = txtBank4Name.Text
        ' An end time of "00:00" is taken as the end of the day and stored as "23:59".
        If Rep.ReportEndTime = "00:00" Then
            Rep.ReportEndTime = "23:59"
        End If

        Rep.Location1 = txtLocation1.Text
        Rep.Location2 = txtLocation2.Text

        Rep.SBApprName = txtStreetNameSB.Text
        Rep.WBApprName = txtStreetNameWB.Text
        Rep.NBApprName = txtStreetNameNB.Text
        Rep.EBApprName = txtStreetNameEB.Text

        If chkGroup1.Checked Then
            Rep.PrintBank1 = True
        Else
            Rep.PrintBank1 = False
        End If

        ' Banks beyond SP.NumBanks are turned off whatever their checkbox shows.
        If SP.NumBanks > 1 Then
            If chkGroup2.Checked Then
                Rep.PrintBank2 = True
            Else
                Rep.PrintBank2 = False
            End If
        Else
            Rep.PrintBank2 = False
        End If

        If SP.NumBanks > 2 Then
            If chkGroup3.Checked Then
                Rep.PrintBank3 = True
            Else
                Rep.PrintBank3 = False
            End If
        Else
            Rep.PrintBank3 = False
        End If

        If SP.NumBanks > 3 Then
            If chkGroup4.Checked Then
                Rep.PrintBank4 = True
            Else
                Rep.PrintBank4 = False
            End If
        Else
            Rep.PrintBank4 = False
        End If

        Rep.PrintAMPeakHrStats = chkIntAMPeak.Checked
        Rep.PrintPMPeakHrStats = chkIntPMPeak.Checked

        ' Gives indices 0 to 6, of which only 1 to 6 are set here, each from one checkbox. Slots 4
        ' and 5 repeat the peak-hour flags set just above.
        ReDim Rep.PrintRep(6)
        If chkTurnSummaryReport.Checked Then
            Rep.PrintRep(1) = True
        Else
            Rep.PrintRep(1) = False
        End If

        If chkComboReport.Checked Then
            Rep.PrintRep(2) = True
        Else
            Rep.PrintRep(2) = False
        End If

        If chkIntDiagTotals.Checked Then
            Rep.PrintRep(3) = True
        Else
            Rep.PrintRep(3) = False
        End If

        If chkIntAMPeak.Checked Then
            Rep.PrintRep(4) = True
        Else
            Rep.PrintRep(4) = False
        End If
        If chkIntPMPeak.Checked Then
            Rep.PrintRep(5) = True
        Else
            Rep.PrintRep(5) = False
        End If
        If chkPlotVolVsTime.Checked Then
            Rep.PrintRep(6) = True
        Else
            Rep.PrintRep(6) = False
        End If

    End Sub

    Private Sub txtReportStartTime_TextChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportStartTime.TextChanged
        Dim TempText As String
        TempText = txtReportStartTime.Text()

        ' Study type 22 grids are not trimmed by report time.
        If SP.StudyType = 22 Then Exit Sub

        If gbSkipEvent Then Exit Sub
        ' Only a complete HH:MM value trims the grids, so partial typing such as "07:" changes
        ' nothing.
        If fnTimeOk(TempText) Then
            ' Bank 2–4 sheets are trimmed only when SP.NumBanks includes them; the All sheet is
            ' trimmed every time.
            UpdateGridStartTime(vaTurnReportData_Cars)
            If SP.NumBanks > 1 Then UpdateGridStartTime(vaTurnReportData_Trucks)
            If SP.NumBanks > 2 Then UpdateGridStartTime(vaTurnReportData_Bank3)
            If SP.NumBanks > 3 Then UpdateGridStartTime(vaTurnReportData_Bank4)
            UpdateGridStartTime(vaTurnReportData_All)
            ' Trimming moves the totals row, so the peak ranges are recomputed afterwards. It must
            ' follow the grid updates because it reads Rep.TotalsRow.
            FindPeakHrStartAndEndRows()
        End If

    End Sub

    Private Sub txtReportEndTime_TextChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportEndTime.TextChanged
        Dim TempText As String
        TempText = txtReportEndTime.Text

        If SP.StudyType = 22 Then Exit Sub

        If gbSkipEvent Then Exit Sub
        If fnTimeOk(TempText) Then

            UpdateGridEndTime(vaTurnReportData_Cars)
            If SP.NumBanks > 1 Then UpdateGridEndTime(vaTurnReportData_Trucks)
            If SP.NumBanks > 2 Then UpdateGridEndTime(vaTurnReportData_Bank3)
            If SP.NumBanks > 3 Then UpdateGridEndTime(vaTurnReportData_Bank4)
            UpdateGridEndTime(vaTurnReportData_All)
            ' Recomputed after trimming for the same reason as the start-time handler.
            FindPeakHrStartAndEndRows()
        End If

    End Sub

    ''' <summary>
    ''' Acts only when the box becomes checked; unchecking does not bring deleted intervals back.
    ''' </summary>
    Private Sub chkSkipEmptyIntervals_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSkipEmptyIntervals.CheckedChanged

        If SP.StudyType = 22 Then
            If chkSkipEmptyIntervals.Checked Then
                DeleteLeadingAndTrailingEmptyIntervals_Gap()
            End If

        Else
            ' For turn studies, deleting intervals shifts rows, so the peak ranges are recomputed.
            ' The study type 22 branch does not do this.
            If chkSkipEmptyIntervals.Checked Then
                DeleteLeadingAndTrailingEmptyIntervals_Turn()
                FindPeakHrStartAndEndRows()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Accepts five-character text with a colon third and an hour of at most 23. "07:30" passes,
    ''' while "24:00" and "7:30" fail. Minutes are not checked, so "07:99" passes.
    ''' </summary>
    Private Function fnTimeOk(ByVal sT As String) As Boolean
        Dim H As Short
        'assume text is HH:MM
        If Len(sT) <> 5 Then

            fnTimeOk = False

        ElseIf Mid(sT, 3, 1) <> ":" Then

            fnTimeOk = False

        Else
            ' Val reads only leading digits, so a non-numeric hour becomes 0 and passes.
            H = CType(Val(Mid(sT, 1, 2)), Short)
            If H > 23 Then
                fnTimeOk = False
            Else
                fnTimeOk = True
            End If
        End If

    End Function


    ''' <summary>
    ''' Removes the interval rows before the report start time, then recalculates the summary block.
    ''' </summary>
    Private Sub UpdateGridStartTime(ByVal sSheet As FarPoint.Win.Spread.SheetView)
        Dim TempText As String
        Dim Interval As Short
        Dim Text As String
        Dim Col As Short
        Dim Cell As FarPoint.Win.Spread.Cell

        With sSheet
            TempText = txtReportStartTime.Text()
            Col = 0
            For Interval = 0 To .RowCount - 5
                Cell = .Cells(Interval, Col)
                Text = Cell.Text
                If Mid(Text, 3, 1) = ":" Then
                    If fnSameTime(TempText, Text) Then
                        ' Keeps header row 0 and deletes rows 1 through Interval−1. A match at row
                        ' 5 removes four rows, and that interval becomes row 1; a match at row 1
                        ' removes nothing.
                        .RemoveRows(1, Interval - 1)
                        rep.TotalsRow = CType(rep.TotalsRow - 1, Short)
                        Exit For
                    End If
                End If
            Next
        End With

        ' With False the existing block is recalculated, and Rep.TotalsRow is reset from the new
        ' row count, replacing the decrement above.
        AddGrandTotalsToGrid(sSheet, False)

    End Sub

    ''' <summary>
    ''' Removes the interval rows from the report end time onward, then recalculates the summary
    ''' block.
    ''' </summary>
    Private Sub UpdateGridEndTime(ByVal sSheet As FarPoint.Win.Spread.SheetView)
        Dim TempText As String
        Dim Interval As Short
        Dim Text As String
        Dim Col As Short
        Dim Cell As FarPoint.Win.Spread.Cell

        With sSheet
            TempText = txtReportEndTime.Text()
            Col = 0

            ' Searches upward from the bottom intervals, so the last row with a matching time is
            ' the one cut at.
            For Interval = CType(.RowCount - 5, Short) To 0 Step -1
                Cell = .Cells(Interval, Col)
                Text = Cell.Text
                If Mid(Text, 3, 1) = ":" Then
                    If fnSameTime(TempText, Text) Then
                        ' Deletes the matched row and every row after it, stopping above the last
                        ' twelve rows. With 40 rows and a match at row 20, rows 20–27 go, so the
                        ' end-time interval itself is excluded.
                        .RemoveRows(Interval, .RowCount - Interval - 12)
                        rep.TotalsRow = CType(rep.TotalsRow - 1, Short)
                        Exit For
                    End If
                End If
            Next
        End With
        AddGrandTotalsToGrid(sSheet, False)

    End Sub


    Private Sub ShowStatusMessage(ByVal MsgNum As Short)
        Dim Msg As String

        Select Case MsgNum
            Case 0
                Msg = ""
            Case 1
                Msg = "Generating report statistics. Please wait..."
            Case 2
                Msg = "Task 1 of 4 completed. Please wait..."
            Case 3
                Msg = "Task 2 of 4 completed. Please wait..."
            Case 4
                Msg = "Task 3 of 4 completed. Please wait..."
            Case 5
                Msg = "Edit fields and then click on Generate Report."
            Case Else
                Msg = ""
        End Select

        ' An empty message hides the label instead of showing a blank one.
        If Msg = "" Then
            lblStatus.Visible = False
            lblStatus.Text = ""
        Else
            lblStatus.Visible = True
            lblStatus.Text = Msg
        End If

        ' Lets the label repaint before the long report work continues on the UI thread.
        Application.DoEvents()

    End Sub


End Class
