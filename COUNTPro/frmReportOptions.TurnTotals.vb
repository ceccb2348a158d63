' Copies turn counts from one interleaved source sheet, where each time interval takes a group of
' consecutive rows with one row per bank, into separate per-bank report sheets and an All sheet.
' It then adds hourly and per-approach totals. InitTurnCountDataGrid2Banks and
' InitTurnCountDataGrid4Banks fill the study header in SheetView1 and copy times and counts into
' the Cars, Trucks and bank sheets. They then build All by adding those sheets cell by cell
' through fnVehTot. AddHrTotalsToGrid inserts Total and spacer rows at each hour, and
' AddApprTotalsToGrid writes approach totals and a grand total per row.
Imports FarPoint.Win.Spread

Partial Public Class frmReportOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the report sheets from a source with two rows per interval, linv*2 and linv*2+1: the
    ''' time and the Trucks counts come from the first row, the Cars counts from the second.
    ''' </summary>
    Private Sub InitTurnCountDataGrid2Banks(ByVal vaXX As SheetView)
        Dim TextCellType1 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim r As Short, li As Short, r0 As Short, lcnt As Short, ld As Short, linv As Short
        Dim CC As Cell
        Dim EE As Cell
        Dim k As Integer
        TextCellType1.WordWrap = True

        ' Rows 1 to 9 of column 1 take the study fields in a fixed order; row 0 and column 0 are
        ' not written here.
        With SheetView1
            .RowCount = 10
            lcnt = 1
            linv = 1
            CC = .Cells(linv, lcnt)
            CC.Text = txtStudyName.Text
            linv = 2
            CC = .Cells(linv, lcnt)
            CC.Text = txtStudyDate.Text
            linv = 3
            CC = .Cells(linv, lcnt)
            CC.Text = txtStudyStartTime.Text
            linv = 4
            CC = .Cells(linv, lcnt)
            CC.Text = txtInterval.Text
            linv = 5
            CC = .Cells(linv, lcnt)
            CC.Text = txtSiteCode.Text
            linv = 6
            CC = .Cells(linv, lcnt)
            CC.Text = txtStreetNameNB.Text
            linv = 7
            CC = .Cells(linv, lcnt)
            CC.Text = txtStreetNameSB.Text
            linv = 8
            CC = .Cells(linv, lcnt)
            CC.Text = txtStreetNameEB.Text
            linv = 9
            CC = .Cells(linv, lcnt)
            CC.Text = txtStreetNameWB.Text
        End With

        'Car Sheet
        With vaTurnReportData_Cars
            .FrozenRowCount = 1
            r0 = 0
            ' Row 0 holds column headings, so each gets a word-wrapping text cell and stays frozen
            ' while scrolling; column 0 is skipped.
            For r = 1 To .ColumnCount - 1 Step 1
                CC = .Cells(r0, r)
                CC.CellType = TextCellType1
            Next
            ' The / is floating division and the result is rounded when assigned, so a 40-row
            ' source gives 20 report rows, and report rows 1 to 19 read source rows 2 to 39.
            .RowCount = vaXX.RowCount / 2
            ld = .RowCount
            'Fill time column
            lcnt = 0
            ' Report row linv takes its time from source row linv*2; row 3 reads source row 6.
            For linv = 1 To ld - 1 Step 1
                CC = .Cells(linv, lcnt)
                EE = vaXX.Cells((linv * 2), lcnt)
                CC.Text = EE.Text
            Next linv

            ' Each approach has 10 source columns but 6 report columns: the first five are copied
            ' and the sixth is left for AddApprTotalsToGrid. For li = 2 and lcnt = 3, report
            ' column 15 takes source column 23.
            For linv = 1 To .RowCount - 1 Step 1
                For li = 0 To 3 Step 1
                    For lcnt = 1 To 5 Step 1
                        r = lcnt + li * 6
                        CC = .Cells(linv, r)
                        r0 = lcnt + li * 10
                        ' Cars counts come from the second row of the pair, linv*2+1.
                        EE = vaXX.Cells((linv * 2) + 1, r0)
                        CC.Text = EE.Text
                    Next lcnt
                Next li
            Next linv
            ' Without U-turns, the fifth column of each block (5, 11, 17, 23) is hidden rather
            ' than removed, so the column positions the totals rely on stay fixed.
            If Not SP.UTurnSelected Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(17, False)
                .SetColumnVisible(23, False)
            End If
            ' The first column of each block (1, 7, 13, 19) is shown only when SP.PedsSelected is
            ' set.
            If Not SP.PedsSelected Then
                .SetColumnVisible(1, False)
                .SetColumnVisible(7, False)
                .SetColumnVisible(13, False)
                .SetColumnVisible(19, False)
            End If
        End With

        'Truck Sheet
        With vaTurnReportData_Trucks
            .FrozenRowCount = 1
            r0 = 0
            For r = 1 To .ColumnCount - 1 Step 1
                CC = .Cells(r0, r)
                CC.CellType = TextCellType1
            Next
            .RowCount = vaXX.RowCount / 2
            'Fill time column
            lcnt = 0
            For linv = 1 To .RowCount - 1 Step 1
                CC = .Cells(linv, lcnt)
                EE = vaXX.Cells((linv * 2), lcnt)
                CC.Text = EE.Text
            Next linv

            For linv = 1 To .RowCount - 1 Step 1
                For li = 0 To 3 Step 1
                    For lcnt = 1 To 5 Step 1
                        r = lcnt + li * 6
                        CC = .Cells(linv, r)
                        r0 = lcnt + li * 10
                        ' Trucks counts are read from row linv*2, the same row that supplies the
                        ' time.
                        EE = vaXX.Cells((linv * 2), r0)
                        CC.Text = EE.Text
                    Next lcnt
                Next li
            Next linv
            If Not SP.UTurnSelected Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(17, False)
                .SetColumnVisible(23, False)
            End If
            ' On this sheet the first column of each block follows SP.BikesSelected instead.
            If Not SP.BikesSelected Then
                .SetColumnVisible(1, False)
                .SetColumnVisible(7, False)
                .SetColumnVisible(13, False)
                .SetColumnVisible(19, False)
            End If
        End With

        'ALL Sheet
        With vaTurnReportData_All
            .FrozenRowCount = 1
            r0 = 0
            For r = 1 To .ColumnCount - 1 Step 1
                CC = .Cells(r0, r)
                CC.CellType = TextCellType1
            Next
            ' All copies the row count and times from Cars, so Cars has to be filled first.
            .RowCount = vaTurnReportData_Cars.RowCount
            'Fill time column
            lcnt = 0
            For linv = 1 To .RowCount - 1 Step 1
                CC = .Cells(linv, lcnt)
                EE = vaTurnReportData_Cars.Cells(linv, lcnt)
                CC.Text = EE.Text
            Next linv

            ' Each All cell is the sum of the same cell on Cars, Trucks, Bank3 and Bank4, with
            ' blank cells counted as 0 by fnVehTot. Bank3 and Bank4 are not written in this
            ' method, so they add whatever they hold when it runs.
            For linv = 1 To .RowCount - 1 Step 1
                For li = 0 To 3 Step 1
                    For lcnt = 1 To 5 Step 1
                        k = 0
                        r = lcnt + li * 6
                        k = k + fnVehTot(vaTurnReportData_Cars, linv, r)
                        k = k + fnVehTot(vaTurnReportData_Trucks, linv, r)
                        k = k + fnVehTot(vaTurnReportData_Bank3, linv, r)
                        k = k + fnVehTot(vaTurnReportData_Bank4, linv, r)
                        CC = vaTurnReportData_All.Cells(linv, r)
                        ' The sum is stored as a Value, not as Text, so it stays numeric for later
                        ' reads.
                        CC.Value = k
                    Next lcnt
                Next li
            Next linv
            ' Only the U-turn columns are hidden on All; the first column of each block stays
            ' visible whatever the peds or bikes settings are.
            If Not SP.UTurnSelected Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(17, False)
                .SetColumnVisible(23, False)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Reads one cell for summing: text that is empty or only spaces gives 0, and anything else is
    ''' converted from Value to Integer.
    ''' </summary>
    Private Function fnVehTot(ByVal vaXX As SheetView, ByVal Row As Short, ByVal Col As Short) As Integer
        Dim CC As Cell
        With vaXX
            CC = vaXX.Cells(Row, Col)
            If Trim(CC.Text) = "" Then
                fnVehTot = 0
            Else
                fnVehTot = CC.Value
            End If
        End With
    End Function

    ''' <summary>
    ''' Works like the two-bank version but steps through the source SP.NumBanks rows at a time.
    ''' Within the group starting at linv*NumBanks, Cars is read at offset 3, Trucks at 2, Bank3 at
    ''' 1 and Bank4 at 0, and the time at offset 0.
    ''' </summary>
    Private Sub InitTurnCountDataGrid4Banks(ByVal vaXX As SheetView)
        Dim TextCellType1 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim r As Short, li As Short, r0 As Short, lcnt As Short, linv As Short
        Dim CC As Cell
        Dim EE As Cell
        Dim k As Integer
        Dim NumBanks As Short

        TextCellType1.WordWrap = True
        ' NumBanks is both the divisor for the report row count and the stride through the source,
        ' so it must be nonzero.
        NumBanks = SP.NumBanks

        With SheetView1
            .RowCount = 10
            lcnt = 1
            linv = 1
            CC = .Cells(linv, lcnt)
            CC.Text = txtStudyName.Text
            linv = 2
            CC = .Cells(linv, lcnt)
            CC.Text = txtStudyDate.Text
            linv = 3
            CC = .Cells(linv, lcnt)
            CC.Text = txtStudyStartTime.Text
            linv = 4
            CC = .Cells(linv, lcnt)
            CC.Text = txtInterval.Text
            linv = 5
            CC = .Cells(linv, lcnt)
            CC.Text = txtSiteCode.Text
            linv = 6
            CC = .Cells(linv, lcnt)
            CC.Text = txtStreetNameNB.Text
            linv = 7
            CC = .Cells(linv, lcnt)
            CC.Text = txtStreetNameSB.Text
            linv = 8
            CC = .Cells(linv, lcnt)
            CC.Text = txtStreetNameEB.Text
            linv = 9
            CC = .Cells(linv, lcnt)
            CC.Text = txtStreetNameWB.Text
        End With

        'Car Sheet
        With vaTurnReportData_Cars
            .FrozenRowCount = 1
            r0 = 0
            For r = 1 To .ColumnCount - 1 Step 1
                CC = .Cells(r0, r)
                CC.CellType = TextCellType1
            Next
            ' With four banks, a 48-row source gives 12 report rows, and rows 1 to 11 read the
            ' groups starting at 4, 8 and so on up to 44.
            .RowCount = vaXX.RowCount / NumBanks
            'Fill time column
            lcnt = 0
            For linv = 1 To .RowCount - 1 Step 1
                CC = .Cells(linv, lcnt)
                EE = vaXX.Cells((linv * NumBanks), lcnt)
                CC.Text = EE.Text
            Next linv

            For linv = 1 To .RowCount - 1 Step 1
                For li = 0 To 3 Step 1
                    For lcnt = 1 To 5 Step 1
                        r = lcnt + li * 6
                        CC = .Cells(linv, r)
                        r0 = lcnt + li * 10
                        ' Cars uses the last row of the group: source row 11 for linv = 2 and
                        ' NumBanks = 4.
                        EE = vaXX.Cells((linv * NumBanks) + 3, r0)
                        CC.Text = EE.Text
                    Next lcnt
                Next li
            Next linv
            If Not SP.UTurnSelected Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(17, False)
                .SetColumnVisible(23, False)
            End If
            If Not SP.PedsSelected Then
                .SetColumnVisible(1, False)
                .SetColumnVisible(7, False)
                .SetColumnVisible(13, False)
                .SetColumnVisible(19, False)
            End If
        End With

        'Truck Sheet
        With vaTurnReportData_Trucks
            .FrozenRowCount = 1
            r0 = 0
            For r = 1 To .ColumnCount - 1 Step 1
                CC = .Cells(r0, r)
                CC.CellType = TextCellType1
            Next
            .RowCount = vaXX.RowCount / NumBanks
            'Fill time column
            lcnt = 0
            For linv = 1 To .RowCount - 1 Step 1
                CC = .Cells(linv, lcnt)
                EE = vaXX.Cells((linv * NumBanks), lcnt)
                CC.Text = EE.Text
            Next linv

            For linv = 1 To .RowCount - 1 Step 1
                For li = 0 To 3 Step 1
                    For lcnt = 1 To 5 Step 1
                        r = lcnt + li * 6
                        CC = .Cells(linv, r)
                        r0 = lcnt + li * 10
                        ' Trucks uses offset 2: source row 10 for linv = 2.
                        EE = vaXX.Cells((linv * NumBanks) + 2, r0)
                        CC.Text = EE.Text
                    Next lcnt
                Next li
            Next linv
            If Not SP.UTurnSelected Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(17, False)
                .SetColumnVisible(23, False)
            End If
            If Not SP.BikesSelected Then
                .SetColumnVisible(1, False)
                .SetColumnVisible(7, False)
                .SetColumnVisible(13, False)
                .SetColumnVisible(19, False)
            End If
        End With

        'BANK 3 Sheet
        With vaTurnReportData_Bank3
            .FrozenRowCount = 1
            r0 = 0
            For r = 1 To .ColumnCount - 1 Step 1
                CC = .Cells(r0, r)
                CC.CellType = TextCellType1
            Next
            .RowCount = vaXX.RowCount / NumBanks
            'Fill time column
            lcnt = 0
            For linv = 1 To .RowCount - 1 Step 1
                CC = .Cells(linv, lcnt)
                EE = vaXX.Cells((linv * NumBanks), lcnt)
                CC.Text = EE.Text
            Next linv

            ' Bank3 uses offset 1; unlike the other sheets, it hides no columns.
            For linv = 1 To .RowCount - 1 Step 1
                For li = 0 To 3 Step 1
                    For lcnt = 1 To 5 Step 1
                        r = lcnt + li * 6
                        CC = .Cells(linv, r)
                        r0 = lcnt + li * 10
                        EE = vaXX.Cells((linv * NumBanks) + 1, r0)
                        CC.Text = EE.Text
                    Next lcnt
                Next li
            Next linv
        End With

        'BANK 4 Sheet
        With vaTurnReportData_Bank4
            .FrozenRowCount = 1
            r0 = 0
            For r = 1 To .ColumnCount - 1 Step 1
                CC = .Cells(r0, r)
                CC.CellType = TextCellType1
            Next
            .RowCount = vaXX.RowCount / NumBanks
            'Fill time column
            lcnt = 0
            For linv = 1 To .RowCount - 1 Step 1
                CC = .Cells(linv, lcnt)
                EE = vaXX.Cells((linv * NumBanks), lcnt)
                CC.Text = EE.Text
            Next linv

            For linv = 1 To .RowCount - 1 Step 1
                For li = 0 To 3 Step 1
                    For lcnt = 1 To 5 Step 1
                        r = lcnt + li * 6
                        CC = .Cells(linv, r)
                        r0 = lcnt + li * 10
                        ' Bank4 reads the first row of the group, the same row that supplies the
                        ' time.
                        EE = vaXX.Cells((linv * NumBanks), r0)
                        CC.Text = EE.Text
                    Next lcnt
                Next li
            Next linv
            If Not SP.UTurnSelected Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(17, False)
                .SetColumnVisible(23, False)
            End If
        End With

        'ALL Sheet
        With vaTurnReportData_All
            .FrozenRowCount = 1
            r0 = 0
            For r = 1 To .ColumnCount - 1 Step 1
                CC = .Cells(r0, r)
                CC.CellType = TextCellType1
            Next
            ' All again takes its rows and times from Cars, and it is built last so that all four
            ' bank sheets are already filled.
            .RowCount = vaTurnReportData_Cars.RowCount
            'Fill time column
            lcnt = 0
            For linv = 1 To .RowCount - 1 Step 1
                CC = .Cells(linv, lcnt)
                EE = vaTurnReportData_Cars.Cells(linv, lcnt)
                CC.Text = EE.Text
            Next linv

            For linv = 1 To .RowCount - 1 Step 1
                For li = 0 To 3 Step 1
                    For lcnt = 1 To 5 Step 1
                        k = 0
                        r = lcnt + li * 6
                        k = k + fnVehTot(vaTurnReportData_Cars, linv, r)
                        k = k + fnVehTot(vaTurnReportData_Trucks, linv, r)
                        k = k + fnVehTot(vaTurnReportData_Bank3, linv, r)
                        k = k + fnVehTot(vaTurnReportData_Bank4, linv, r)
                        CC = vaTurnReportData_All.Cells(linv, r)
                        CC.Value = k
                    Next lcnt
                Next li
            Next linv
            If Not SP.UTurnSelected Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(17, False)
                .SetColumnVisible(23, False)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Inserts a Total row and a spacer row before each on-the-hour time in column 0, and one more
    ''' pair at the end. Each Total is filled with the column sums of the interval rows of the hour
    ''' above it, and 60 \ SP.Interval gives the number of rows per hour.
    ''' </summary>
    Private Sub AddHrTotalsToGrid(ByVal sSheet As SheetView)
        Dim lc As Short
        Dim lc1 As Short
        Dim li As Short
        Dim li1 As Short
        Dim liMax As Short
        Dim ts As String
        Dim CC As Cell
        Dim intTot As Integer

        With sSheet

            lc = 0
            ' Scanning starts at row 2, so an on-hour time on row 1 never produces a Total that
            ' sums no rows.
            li = 2
mNXTb:      CC = .Cells(li, lc)
            ts = CC.Text
            ' A time whose last two characters are 00 marks an hour boundary. The text must be at
            ' least two characters long, because Mid rejects a start position below 1.
            If Mid(ts, Len(ts) - 1, 2) = "00" Then
                ' AddRows pushes the on-hour row down two rows, so the new Total sits directly
                ' below the hour it sums.
                .AddRows(li, 2)
                CC = .Cells(li, lc)
                CC.Text = "Total"
                CC = .Cells(li + 1, lc)
                CC.Text = " "
                For lc1 = 1 To .ColumnCount - 1

                    intTot = 0
                    ' A first hour cut short has fewer than 60 / Interval rows above it. If the
                    ' study starts at 7:30, 8:00 is on row 3 and only rows 1 and 2 are summed.
                    If li <= 60 \ SP.Interval Then
                        For li1 = 1 To li - 1
                            CC = .Cells(li1, lc1)
                            If CC.Text <> "" Then intTot = intTot + CInt(CC.Text)
                        Next li1
                    Else
                        ' Sums the hour's 60 / Interval rows above. With 15 minutes, starting at
                        ' 7:00 on row 1, 8:00 sits on row 5, so rows 1 to 4 are summed; after the
                        ' insert 8:00 moves to row 7, and 9:00 on row 11 sums rows 7 to 10.
                        For li1 = li - 60 \ SP.Interval To li - 1
                            CC = .Cells(li1, lc1)
                            If CC.Text <> "" Then intTot = intTot + CInt(CC.Text)
                        Next li1
                    End If
                    CC = .Cells(li, lc1)
                    CC.Text = intTot
                Next lc1
                ' Skips the two inserted rows; the increment below then passes the on-hour row,
                ' which starts the next hour.
                li = li + 2
            End If
            li = li + 1

            ' RowCount is read again on each pass because every insert makes the sheet two rows
            ' longer.
            liMax = .RowCount
            If li < liMax Then
                GoTo mNXTb
            End If

            ' After the scan li equals the row count, so the final Total and spacer are appended
            ' below the last interval row.
            .AddRows(li, 2)
            CC = .Cells(li, lc)
            CC.Text = "Total"
            CC = .Cells(li + 1, lc)
            CC.Text = " "

            If li > 1 Then
                For lc1 = 1 To .ColumnCount - 1
                    intTot = 0
                    ' The last hour may be cut short: its interval rows go back to the previous
                    ' hour's spacer row, or to row 1.
                    For li1 = li - 1 To 1 Step -1
                        ' The backward sum stops at the first row whose column-0 text has no colon
                        ' as its third character, such as a Total or spacer row. Times therefore
                        ' need two-digit hours, as in 07:15.
                        If Mid(.Cells(li1, lc).Text, 3, 1) <> ":" Then Exit For
                        CC = .Cells(li1, lc1)
                        ' IsNumeric skips blank or non-numeric cells here, while the hourly sums
                        ' above skip only empty text.
                        If IsNumeric(CC.Text) Then intTot = intTot + CInt(CC.Text)
                    Next li1
                    CC = .Cells(li, lc1)
                    CC.Text = intTot
                Next lc1
            End If
        End With
    End Sub

    ''' <summary>
    ''' For each row with non-blank column 0, writes each approach's total into the sixth column of
    ''' its block and the sum of the four totals into column 25.
    ''' </summary>
    Private Sub AddApprTotalsToGrid(ByVal sSheet As SheetView)
        Dim la As Short
        Dim lc1 As Short
        Dim lc As Short
        Dim intGrandTot As Integer
        Dim liMax As Short
        Dim li As Short
        Dim CC As Cell
        Dim intTot As Integer

        With sSheet

            li = 1
nxtAppra:
            intGrandTot = 0
            For la = 0 To 3
                ' Column 0 decides whether the row gets totals; a spacer row, whose text is a
                ' single space, is skipped after Trim.
                CC = .Cells(li, 0)
                If Trim(CC.Text) <> "" Then
                    intTot = 0
                    ' Only columns 2 to 5 of each block are added, so the first column of the
                    ' block stays out of the total; for la = 1 this sums columns 8 to 11.
                    For lc1 = 2 To 5
                        lc = la * 6 + lc1
                        CC = .Cells(li, lc)
                        ' Adding Text converts the string to a number implicitly, so a cell that
                        ' is not empty must hold a number.
                        If CC.Text <> "" Then intTot = intTot + CC.Text
                    Next lc1
                    ' After the loop lc is still la*6+5, the last count column of the block, so
                    ' the total lands one column over: column 12 for la = 1.
                    lc = lc + 1
                    CC = .Cells(li, lc)
                    CC.Text = intTot
                    intGrandTot = intGrandTot + intTot
                End If
            Next la
            lc = 0
            CC = .Cells(li, lc)
            If Trim(CC.Text) <> "" Then
                ' Column 25 lies just past the fourth block's total in column 24 and holds the
                ' row's grand total.
                lc = 25
                CC = .Cells(li, lc)
                CC.Text = intGrandTot
            End If

            li = li + 1

            ' Rows 1 to RowCount-1 are visited, so the headings in row 0 are left untouched.
            liMax = .RowCount
            If li < liMax Then
                GoTo nxtAppra
            End If

        End With
    End Sub

End Class
