Partial Public Class frmExportTurnCountPad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills StudyInfo and then the four vehicle sheets from a source that holds 4 rows per
    ''' interval. Cars, Trucks, Bank3 and Bank4 each take one row of every group.
    ''' </summary>
    Private Sub InitDataGrid4Banks()

        Dim col As Short
        Dim Bank As Short
        Dim BankOrgCol As Short
        Dim SourceCol As Short
        Dim RowIndex As Short
        Const NumBanks As Short = 4

        Dim CellTypeMultiLine As FarPoint.Win.Spread.CellType.TextCellType
        CellTypeMultiLine = New FarPoint.Win.Spread.CellType.TextCellType
        ' WordWrap lets long movement headings break over several lines in the frozen heading row.
        CellTypeMultiLine.WordWrap = True

        '''following variable defines the interval across the rows of the spreadsheet
        Dim VerticalInterval As Short = 4

        ' StudyInfo has a fixed layout: values go in column 1, rows 0 to 9, in this order.
        ' UpdateStudyParmGrid writes the same layout, so the two must change together.
        With StudyInfo

            .RowCount = 10

            col = 1

            RowIndex = 0
            .Cells(RowIndex, col).Text = txtXLSFilePath.Text

            RowIndex = 1
            .Cells(RowIndex, col).Text = txtFileName.Text

            RowIndex = 2
            .Cells(RowIndex, col).Text = txtStudyDate.Text

            RowIndex = 3
            .Cells(RowIndex, col).Text = txtStartTime.Text

            RowIndex = 4
            .Cells(RowIndex, col).Text = txtInterval.Text

            RowIndex = 5
            .Cells(RowIndex, col).Text = txtSiteCode.Text

            RowIndex = 6
            .Cells(RowIndex, col).Text = txtStreetNameNB.Text

            RowIndex = 7
            .Cells(RowIndex, col).Text = txtStreetNameSB.Text

            RowIndex = 8
            .Cells(RowIndex, col).Text = txtStreetNameEB.Text

            RowIndex = 9
            .Cells(RowIndex, col).Text = txtStreetNameWB.Text

        End With

        Dim Source As New FarPoint.Win.Spread.SheetView

        If SYS.DualMonitorModeEnabled Then
            'not currently defined/implemented
        Else
            ' The source sheet depends on the input mode. Every target sheet below reads its rows
            ' and columns with the layout of this one sheet.
            If SYS.DataInputMode = cCOUNTpadInput Then
                Source = frmTurnCountPad2.vaTurn2Data_Sheet1
            ElseIf SYS.DataInputMode = cXK80CPInput Then
                Source = frmTurnCountPad3.vaTurn2Data_Sheet1
            Else
            End If
        End If

        ''''with the new spreadsheet/bank formats, the conversion is prety simple.
        ''''copy the data from source to target... that's it... The source contains
        ''''the numbers, so everything is ready... There is a little overhead that
        ''''the same data is stored in both spreadsheets.. but that's ok

        ''''Target values sheet
        With Cars

            ' Freezing row 0 keeps the heading row in view, and every loop below starts its data
            ' at row 1.
            .FrozenRowCount = 1

            ''''This defines the heading names for the columns and lets the coder position
            ''''data entry in the correct place
            RowIndex = 0
            ' One wrapping text cell type is shared by every heading cell from column 1 on. Column
            ' 0 keeps its own cell type.
            For col = 1 To .ColumnCount - 1
                .Cells(RowIndex, col).CellType = CellTypeMultiLine
            Next col

            '''the following code assumes that the 'Cars', 'Trucks' and 'Bikes' spreadsheets have the
            '''right number of rows, and that it is only necessary to repeat down the columns of
            '''the spreadsheet in the location specified by the VerticalInterval variable.. 
            .RowCount = Source.RowCount / VerticalInterval

            ''''This code block determines the STUDY INTERVAL values, based on each interval... Each
            ''''interval has five values
            col = 0

            ' Row 0 is the heading row, so source group 0 (rows 0 to 3) is never copied.
            For RowIndex = 1 To .RowCount - 1
                ' Column 0 takes the interval label from the first row of each source group. For
                ' example, target row 3 reads source row 12.
                .Cells(RowIndex, col).Text = Source.Cells(RowIndex * VerticalInterval, col).Text
            Next RowIndex

            ''''Now, while assuming that the number of rows are similar... step along the source
            ''''columns, transfer the data, and then repeat down the rows.
            ''''the "INNER loop, we first replicate across the columns

            For RowIndex = 1 To .RowCount - 1

                For Bank = 0 To NumBanks - 1
                    For col = 1 To 5
                        ' Each of the four approach banks spans 10 source columns but only 5
                        ' target columns, so only the first 5 source columns of each bank are
                        ' copied. For example, Bank 2, col 3 goes to target column 13 from source
                        ' column 23.
                        BankOrgCol = (Bank * 5) + col
                        SourceCol = (Bank * 10) + col
                        ' Each interval takes 4 source rows, and Cars reads the fourth of them
                        ' (offset +3). For example, target row 5 reads source row 23. Trucks,
                        ' Bank3 and Bank4 read offsets +2, +1 and +0 of the same group.
                        .Cells(RowIndex, BankOrgCol).Text = Source.Cells((RowIndex * VerticalInterval) + 3, SourceCol).Text
                    Next col
                Next Bank
            Next RowIndex

            '''After figuring out where the data is, suppress all columns that we don't want
            If SP.UTurnSelected <> True Then
                ' Columns 5, 10, 15 and 20 are the fifth column of each 5-column bank. They are
                ' hidden, not removed, so the bank positions stay fixed.
                .SetColumnVisible(5, False)
                .SetColumnVisible(10, False)
                .SetColumnVisible(15, False)
                .SetColumnVisible(20, False)
            End If

            If SP.PedsSelected <> True Then
                ' Columns 1, 6, 11 and 16 are the first column of each bank. On Cars and Bank3
                ' they follow SP.PedsSelected, and on Trucks and Bank4 they follow
                ' SP.BikesSelected.
                .SetColumnVisible(1, False)
                .SetColumnVisible(6, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(16, False)
            End If
        End With

        '''setup the trucks sheet
        With Trucks

            .FrozenRowCount = 1

            ''''This defines the heading names for the columns and lets the coder position
            ''''data entry in the correct place
            RowIndex = 0
            For col = 1 To .ColumnCount - 1
                .Cells(RowIndex, col).CellType = CellTypeMultiLine
            Next col

            '''the following code assumes that the 'Cars', 'Trucks' and 'Bikes' spreadsheets have the
            '''right number of rows, and that it is only necessary to repeat down the columns of
            '''the spreadsheet in the location specified by the VerticalInterval variable.. 
            .RowCount = Source.RowCount / VerticalInterval

            ''''This code block determines the STUDY INTERVAL values, based on each interval... Each
            ''''interval has five values
            col = 0


            For RowIndex = 1 To .RowCount - 1
                .Cells(RowIndex, col).Text = Source.Cells(RowIndex * VerticalInterval, col).Text
            Next RowIndex

            ''''Now, while assuming that the number of rows are similar... step along the source
            ''''columns, transfer the data, and then repeat down the rows
            ''''the "OUTER loop is handles the column bank

            ''''the "INNER loop, we first replicate across the columns
            For RowIndex = 1 To .RowCount - 1

                For Bank = 0 To NumBanks - 1
                    For col = 1 To 5
                        BankOrgCol = (Bank * 5) + col
                        SourceCol = (Bank * 10) + col
                        ' Trucks reads offset +2 of each 4-row interval group, one row above Cars.
                        .Cells(RowIndex, BankOrgCol).Text = Source.Cells((RowIndex * VerticalInterval) + 2, SourceCol).Text
                    Next col
                Next Bank
            Next RowIndex

            '''After figuring out where the data is, suppress all columns that we don't want
            If SP.UTurnSelected <> True Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(10, False)
                .SetColumnVisible(15, False)
                .SetColumnVisible(20, False)
            End If

            If SP.BikesSelected <> True Then
                ' Same first-of-bank columns as on Cars, but gated by SP.BikesSelected instead of
                ' SP.PedsSelected.
                .SetColumnVisible(1, False)
                .SetColumnVisible(6, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(16, False)
            End If

        End With

        With Bank3

            .FrozenRowCount = 1

            ''''This defines the heading names for the columns and lets the coder position
            ''''data entry in the correct place
            RowIndex = 0
            For col = 1 To .ColumnCount - 1
                .Cells(RowIndex, col).CellType = CellTypeMultiLine
            Next col

            '''the following code assumes that the 'Cars', 'Trucks' and 'Bikes' spreadsheets have the
            '''right number of rows, and that it is only necessary to repeat down the columns of
            '''the spreadsheet in the location specified by the VerticalInterval variable.. 
            .RowCount = Source.RowCount / VerticalInterval

            ''''This code block determines the STUDY INTERVAL values, based on each interval... Each
            ''''interval has five values
            col = 0


            For RowIndex = 1 To .RowCount - 1
                .Cells(RowIndex, col).Text = Source.Cells(RowIndex * VerticalInterval, col).Text
            Next RowIndex

            ''''Now, while assuming that the number of rows are similar... step along the source
            ''''columns, transfer the data, and then repeat down the rows
            ''''the "OUTER loop is handles the column bank

            ''''the "INNER loop, we first replicate across the columns
            For RowIndex = 1 To .RowCount - 1

                For Bank = 0 To NumBanks - 1
                    For col = 1 To 5
                        BankOrgCol = (Bank * 5) + col
                        SourceCol = (Bank * 10) + col
                        ' Bank3 reads offset +1 of each 4-row interval group.
                        .Cells(RowIndex, BankOrgCol).Text = Source.Cells((RowIndex * VerticalInterval) + 1, SourceCol).Text
                    Next col
                Next Bank
            Next RowIndex

            '''After figuring out where the data is, suppress all columns that we don't want
            If SP.UTurnSelected <> True Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(10, False)
                .SetColumnVisible(15, False)
                .SetColumnVisible(20, False)
            End If

            If SP.PedsSelected <> True Then
                .SetColumnVisible(1, False)
                .SetColumnVisible(6, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(16, False)
            End If

        End With

        With Bank4

            .FrozenRowCount = 1

            ''''This defines the heading names for the columns and lets the coder position
            ''''data entry in the correct place
            RowIndex = 0
            For col = 1 To .ColumnCount - 1
                .Cells(RowIndex, col).CellType = CellTypeMultiLine
            Next col

            '''the following code assumes that the 'Cars', 'Trucks' and 'Bikes' spreadsheets have the
            '''right number of rows, and that it is only necessary to repeat down the columns of
            '''the spreadsheet in the location specified by the VerticalInterval variable.. 
            .RowCount = Source.RowCount / VerticalInterval

            ''''This code block determines the STUDY INTERVAL values, based on each interval... Each
            ''''interval has five values
            col = 0

            For RowIndex = 1 To .RowCount - 1
                .Cells(RowIndex, col).Text = Source.Cells(RowIndex * VerticalInterval, col).Text
            Next RowIndex

            ''''Now, while assuming that the number of rows are similar... step along the source
            ''''columns, transfer the data, and then repeat down the rows
            ''''the "OUTER loop is handles the column bank

            ''''the "INNER loop, we first replicate across the columns
            For RowIndex = 1 To .RowCount - 1

                For Bank = 0 To NumBanks - 1
                    For col = 1 To 5
                        BankOrgCol = (Bank * 5) + col
                        SourceCol = (Bank * 10) + col
                        ' Bank4 reads offset +0, which is the same source row that supplies the
                        ' interval label in column 0.
                        .Cells(RowIndex, BankOrgCol).Text = Source.Cells(RowIndex * VerticalInterval, SourceCol).Text
                    Next col
                Next Bank
            Next RowIndex

            '''After figuring out where the data is, suppress all columns that we don't want
            If SP.UTurnSelected <> True Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(10, False)
                .SetColumnVisible(15, False)
                .SetColumnVisible(20, False)
            End If

            If SP.BikesSelected <> True Then
                .SetColumnVisible(1, False)
                .SetColumnVisible(6, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(16, False)
            End If
        End With

    End Sub
    ''' <summary>
    ''' Fills StudyInfo, Cars and Trucks from a source that holds 2 rows per interval, then blanks
    ''' an all-zero first interval on both sheets.
    ''' </summary>
    Private Sub InitDataGrid2Banks()

        Dim col As Short
        Dim Bank As Short
        Dim BankOrgCol As Short
        Dim SourceCol As Short
        Dim RowIndex As Short
        ' NumBanks here counts the four approach column groups across the sheet, not the vehicle
        ' sheets. Only Cars and Trucks are filled in this routine.
        Const NumBanks As Short = 4

        Dim CellTypeMultiLine As FarPoint.Win.Spread.CellType.TextCellType
        CellTypeMultiLine = New FarPoint.Win.Spread.CellType.TextCellType
        CellTypeMultiLine.WordWrap = True

        '''following constant defines the interval across the rows of the spreadsheet
        Const VerticalInterval As Integer = 2

        ''''first step is to update the study characteristics
        With StudyInfo

            '''adjust for the number of rows - fixed at 10 rows
            ''''that's a waste of space, but not worried about it right now
            .RowCount = 10

            col = 1

            RowIndex = 0
            .Cells(RowIndex, col).Text = txtXLSFilePath.Text

            RowIndex = 1
            .Cells(RowIndex, col).Text = txtFileName.Text

            RowIndex = 2
            .Cells(RowIndex, col).Text = txtStudyDate.Text

            RowIndex = 3
            .Cells(RowIndex, col).Text = txtStartTime.Text

            RowIndex = 4
            .Cells(RowIndex, col).Text = txtInterval.Text

            RowIndex = 5
            .Cells(RowIndex, col).Text = txtSiteCode.Text

            RowIndex = 6
            .Cells(RowIndex, col).Text = txtStreetNameNB.Text

            RowIndex = 7
            .Cells(RowIndex, col).Text = txtStreetNameSB.Text

            RowIndex = 8
            .Cells(RowIndex, col).Text = txtStreetNameEB.Text

            RowIndex = 9
            .Cells(RowIndex, col).Text = txtStreetNameWB.Text

        End With

        Dim Source As New FarPoint.Win.Spread.SheetView
        ' The source sheet depends on the input mode, as in InitDataGrid4Banks.
        If SYS.DataInputMode = cCOUNTpadInput Then
            Source = frmTurnCountPad2.vaTurn2Data_Sheet1
        Else
            Source = frmTurnCountPad3.vaTurn2Data_Sheet1
        End If

        ''''with the new spreadsheet/bank formats, the conversion is prety simple.
        ''''copy the data from source to target... that's it... The source contains
        ''''the numbers, so everything is ready... There is a little overhead that
        ''''the same data is stored in both spreadsheets.. but that's ok

        ''''Target values sheet
        With Cars

            .FrozenRowCount = 1

            ''''This defines the heading names for the columns and lets the coder position
            ''''data entry in the correct place
            RowIndex = 0
            For col = 1 To .ColumnCount - 1
                .Cells(RowIndex, col).CellType = CellTypeMultiLine
            Next col

            '''the following code assumes that the 'Cars', 'Trucks' and 'Bikes' spreadsheets have the
            '''right number of rows, and that it is only necessary to repeat down the columns of
            '''the spreadsheet in the location specified by the VerticalInterval variable.. 
            .RowCount = Source.RowCount / VerticalInterval

            ''''This code block determines the STUDY INTERVAL values, based on each interval... Each
            ''''interval has five values
            col = 0

            For RowIndex = 1 To .RowCount - 1
                .Cells(RowIndex, col).Text = Source.Cells(RowIndex * VerticalInterval, col).Text
            Next RowIndex

            ''''Now, while assuming that the number of rows are similar... step along the source
            ''''columns, transfer the data, and then repeat down the rows
            ''''the "OUTER loop is handles the column bank

            ''''the "INNER loop, we first replicate across the columns
            For RowIndex = 1 To .RowCount - 1

                For Bank = 0 To NumBanks - 1
                    For col = 1 To 5
                        BankOrgCol = (Bank * 5) + col
                        SourceCol = (Bank * 10) + col
                        ' With 2 source rows per interval, Cars reads the second row (offset +1).
                        ' For example, target row 5 reads source row 11.
                        .Cells(RowIndex, BankOrgCol).Text = Source.Cells((RowIndex * VerticalInterval) + 1, SourceCol).Text
                    Next col
                Next Bank
            Next RowIndex

            '''After figuring out where the data is, suppress all columns that we don't want
            If SP.UTurnSelected <> True Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(10, False)
                .SetColumnVisible(15, False)
                .SetColumnVisible(20, False)
            End If

            If SP.PedsSelected <> True Then
                .SetColumnVisible(1, False)
                .SetColumnVisible(6, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(16, False)
            End If

            ' This runs inside the With block after the copy, so it tests the freshly copied first
            ' interval of Cars.
            ReplaceZeros(Cars)

        End With

        '''setup the trucks sheet
        With Trucks

            .FrozenRowCount = 1

            ''''This defines the heading names for the columns and lets the coder position
            ''''data entry in the correct place
            RowIndex = 0
            For col = 1 To .ColumnCount - 1
                .Cells(RowIndex, col).CellType = CellTypeMultiLine
            Next col

            '''the following code assumes that the 'Cars', 'Trucks' and 'Bikes' spreadsheets have the
            '''right number of rows, and that it is only necessary to repeat down the columns of
            '''the spreadsheet in the location specified by the VerticalInterval variable.. 
            .RowCount = Source.RowCount / VerticalInterval

            ''''This code block determines the STUDY INTERVAL values, based on each interval... Each
            ''''interval has five values
            col = 0

            For RowIndex = 1 To .RowCount - 1
                .Cells(RowIndex, col).Text = Source.Cells(RowIndex * VerticalInterval, col).Text
            Next RowIndex

            ''''Now, while assuming that the number of rows are similar... step along the source
            ''''columns, transfer the data, and then repeat down the rows
            ''''the "OUTER loop is handles the column bank

            ''''the "INNER loop, we first replicate across the columns
            For RowIndex = 1 To .RowCount - 1

                For Bank = 0 To NumBanks - 1
                    For col = 1 To 5
                        BankOrgCol = (Bank * 5) + col
                        SourceCol = (Bank * 10) + col
                        ' Trucks reads offset +0, the same source row that supplies the interval
                        ' label.
                        .Cells(RowIndex, BankOrgCol).Text = Source.Cells(RowIndex * VerticalInterval, SourceCol).Text
                    Next col
                Next Bank
            Next RowIndex

            '''After figuring out where the data is, suppress all columns that we don't want
            If SP.UTurnSelected <> True Then
                .SetColumnVisible(5, False)
                .SetColumnVisible(10, False)
                .SetColumnVisible(15, False)
                .SetColumnVisible(20, False)
            End If

            If SP.BikesSelected <> True Then
                .SetColumnVisible(1, False)
                .SetColumnVisible(6, False)
                .SetColumnVisible(11, False)
                .SetColumnVisible(16, False)
            End If

        End With

        ' This must follow the Trucks copy, because it reads row 1 of the finished sheet.
        ReplaceZeros(Trucks)

    End Sub

    ''' <summary>
    ''' Only the first data row (row 1) is tested. If every cell from column 1 on is zero, those
    ''' cells are set to blank text. Later rows are left as they are.
    ''' </summary>
    Private Sub ReplaceZeros(ByVal shtName As FarPoint.Win.Spread.SheetView)

        Dim RowIndex As Short
        Dim col As Short
        Dim AllZeros As Boolean = True

        With shtName
            RowIndex = 1
            For col = 1 To .ColumnCount - 1
                Dim cellVOL1 As FarPoint.Win.Spread.Cell
                cellVOL1 = .Cells(RowIndex, col)
                ' A blank cell has a Value of Nothing, which compares equal to 0 here, so blank
                ' cells also count as zero.
                If cellVOL1.Value <> 0 Then
                    AllZeros = False
                    Exit For
                End If
            Next

            ' When at least one cell in row 1 is nonzero, no cell is changed.
            If AllZeros = True Then

                RowIndex = 1
                For col = 1 To .ColumnCount - 1
                    Dim cellVOL1 As FarPoint.Win.Spread.Cell
                    cellVOL1 = .Cells(RowIndex, col)
                    cellVOL1.Text = ""
                Next col
            End If

        End With
    End Sub

    ''' <summary>
    ''' Rewrites the ten StudyInfo rows from the text boxes without touching the count sheets. The
    ''' row order matches the one used in InitDataGrid4Banks and InitDataGrid2Banks.
    ''' </summary>
    Private Sub UpdateStudyParmGrid()

        Dim RowIndex As Short
        Dim col As Short

        With StudyInfo

            ' Setting RowCount to 10 fixes the sheet at exactly the ten rows written below.
            .RowCount = 10
            col = 1
            RowIndex = 0
            .Cells(RowIndex, col).Text = txtXLSFilePath.Text
            RowIndex = 1
            .Cells(RowIndex, col).Text = txtFileName.Text
            RowIndex = 2
            .Cells(RowIndex, col).Text = txtStudyDate.Text
            RowIndex = 3
            .Cells(RowIndex, col).Text = txtStartTime.Text
            RowIndex = 4
            .Cells(RowIndex, col).Text = txtInterval.Text
            RowIndex = 5
            .Cells(RowIndex, col).Text = txtSiteCode.Text
            RowIndex = 6
            .Cells(RowIndex, col).Text = txtStreetNameNB.Text
            RowIndex = 7
            .Cells(RowIndex, col).Text = txtStreetNameSB.Text
            RowIndex = 8
            .Cells(RowIndex, col).Text = txtStreetNameEB.Text
            RowIndex = 9
            .Cells(RowIndex, col).Text = txtStreetNameWB.Text

        End With

    End Sub

    ''' <summary>
    ''' Removes all-zero interval rows from the top and then from the bottom, stopping at the first
    ''' row with a count. A NumBanks of 4 also tests and trims Bank3 and Bank4. Any other value
    ''' handles only Cars and Trucks.
    ''' </summary>
    Private Sub TrimLeadingAndTrailingIntervals(ByVal NumBanks As Short)

        Dim col As Short
        Dim RowIndex As Short
        Dim RowCnt As Short
        Dim Sum As Integer
        Dim ZeroFlag As Boolean

        ''''this code only looks for leading spaces and trailing spaces as
        ''''zero values... NOT BLANK values...
        ''''if we want to use BLANK instead of zeros, I would have to
        ''''importvb.vb the dataview functionality from the field

        RowCnt = Cars.RowCount
        ''''also, cannot start at row 0 in database.. RowIndex+1 sets the stage
        For RowIndex = 1 To RowCnt - 1
            If RowIndex >= Cars.RowCount Then Exit For

            With Cars
                Sum = 0
                For col = 1 To .ColumnCount - 1
                    Dim cellVOL As FarPoint.Win.Spread.Cell
                    cellVOL = Cars.Cells(RowIndex, col)
                    ' Value is late-bound, and a blank cell adds as zero, so a blank row and an
                    ' all-zero row are both trimmed.
                    Sum = Sum + cellVOL.Value
                Next col

                If Sum = 0 Then
                    ZeroFlag = True
                Else
                    ZeroFlag = False
                    ' Exit For here leaves the RowIndex loop, not the column loop. The first row
                    ' with any nonzero count ends the leading trim.
                    Exit For
                End If
            End With

            With Trucks
                Sum = 0
                For col = 1 To .ColumnCount - 1
                    Dim cellVOL As FarPoint.Win.Spread.Cell
                    cellVOL = Trucks.Cells(RowIndex, col)
                    Sum = Sum + cellVOL.Value
                Next col

                If Sum = 0 Then
                    ZeroFlag = True
                Else
                    ZeroFlag = False
                    Exit For
                End If
            End With

            If NumBanks = 4 Then

                With Bank3
                    Sum = 0
                    For col = 1 To .ColumnCount - 1
                        Dim cellVOL As FarPoint.Win.Spread.Cell
                        cellVOL = Bank3.Cells(RowIndex, col)
                        Sum = Sum + cellVOL.Value
                    Next col

                    If Sum = 0 Then
                        ZeroFlag = True
                    Else
                        ZeroFlag = False
                        Exit For
                    End If
                End With

                With Bank4
                    Sum = 0
                    For col = 1 To .ColumnCount - 1
                        Dim cellVOL As FarPoint.Win.Spread.Cell
                        cellVOL = Bank4.Cells(RowIndex, col)
                        Sum = Sum + cellVOL.Value
                    Next col

                    If Sum = 0 Then
                        ZeroFlag = True
                    Else
                        ZeroFlag = False
                        Exit For
                    End If
                End With

            End If

            ' A row is removed only when every sheet tested for it summed to zero.
            If ZeroFlag = True Then
                ' All sheets lose the same row index together, so interval row N stays the same
                ' interval on every sheet.
                Cars.RemoveRows(RowIndex, 1)
                Trucks.RemoveRows(RowIndex, 1)
                If NumBanks = 4 Then
                    Bank3.RemoveRows(RowIndex, 1)
                    Bank4.RemoveRows(RowIndex, 1)
                End If
                ' Removing a row shifts the next row up into this index, so the index is stepped
                ' back and the same position is tested again.
                RowIndex -= 1
            End If

        Next RowIndex

        RowCnt = Cars.RowCount

        ' The backward pass walks from the last row up to row 1, above which is the heading row.
        ' Removing row N does not move rows above it, so no index adjustment is needed here.
        For RowIndex = RowCnt - 1 To 1 Step -1

            With Cars
                Sum = 0
                For col = 1 To .ColumnCount - 1
                    Dim cellVOL As FarPoint.Win.Spread.Cell
                    cellVOL = Cars.Cells(RowIndex, col)
                    Sum = Sum + cellVOL.Value
                Next col

                If Sum = 0 Then
                    ZeroFlag = True
                Else
                    ZeroFlag = False
                    ' As in the forward pass, this Exit For ends the trailing trim at the first
                    ' row from the bottom that has a count.
                    Exit For
                End If
            End With

            With Trucks
                Sum = 0
                For col = 1 To .ColumnCount - 1
                    Dim cellVOL As FarPoint.Win.Spread.Cell
                    cellVOL = Trucks.Cells(RowIndex, col)
                    Sum = Sum + cellVOL.Value
                Next col

                If Sum = 0 Then
                    ZeroFlag = True
                Else
                    ZeroFlag = False
                    Exit For
                End If
            End With

            If NumBanks = 4 Then

                With Bank3
                    Sum = 0
                    For col = 1 To .ColumnCount - 1
                        Dim cellVOL As FarPoint.Win.Spread.Cell
                        cellVOL = Bank3.Cells(RowIndex, col)
                        Sum = Sum + cellVOL.Value
                    Next col

                    If Sum = 0 Then
                        ZeroFlag = True
                    Else
                        ZeroFlag = False
                        Exit For
                    End If
                End With

                With Bank4
                    Sum = 0
                    For col = 1 To .ColumnCount - 1
                        Dim cellVOL As FarPoint.Win.Spread.Cell
                        cellVOL = Bank4.Cells(RowIndex, col)
                        Sum = Sum + cellVOL.Value
                    Next col

                    If Sum = 0 Then
                        ZeroFlag = True
                    Else
                        ZeroFlag = False
                        Exit For
                    End If
                End With

            End If

            If ZeroFlag = True Then
                Cars.RemoveRows(RowIndex, 1)
                Trucks.RemoveRows(RowIndex, 1)
                If NumBanks = 4 Then
                    Bank3.RemoveRows(RowIndex, 1)
                    Bank4.RemoveRows(RowIndex, 1)
                End If
            End If

        Next RowIndex

    End Sub

    Private Sub UpdateStartingTime()

        Dim col As Short
        Dim RowIndex As Short

        With Cars
            RowIndex = 1
            col = 0
            ' Row 1 column 0 holds the first interval label. After leading rows are trimmed, this
            ' is the first kept interval, not the time the study was entered with.
            txtStartTime.Text = .Cells(RowIndex, col).Text
        End With

    End Sub

    ''' <summary>
    ''' LegIn must be 1, 3, 5 or 7, and any other value gives False. For each of these, LegOut equal
    ''' to LegIn+1 is allowed only when SP.UTurnSelected is set. The other even legs are refused,
    ''' and any LegOut not listed stays True.
    ''' </summary>
    Private Function fnUseThisMovement(ByVal LegIn As Short, ByVal LegOut As Short) As Boolean

        fnUseThisMovement = True

        Select Case LegIn
            Case 1
                Select Case LegOut
                    Case 2
                        If (SP.UTurnSelected = False) Then
                            fnUseThisMovement = False
                        End If
                    ' For LegIn 1, every even LegOut other than 2 is refused.
                    Case 4, 6, 8 ''''no other connection from this approach is allowed
                        fnUseThisMovement = False
                    Case Else
                End Select
            Case 3
                Select Case LegOut
                    Case 4
                        If (SP.UTurnSelected = False) Then
                            fnUseThisMovement = False
                        End If
                    Case 2, 6, 8 ''''no other connection from this approach is allowed
                        fnUseThisMovement = False
                    Case Else
                End Select
            Case 5
                Select Case LegOut
                    Case 6
                        If (SP.UTurnSelected = False) Then
                            fnUseThisMovement = False
                        End If
                    Case 2, 4, 8 ''''no other connection from this approach is allowed
                        fnUseThisMovement = False
                    Case Else
                End Select
            Case 7
                Select Case LegOut
                    Case 8
                        If (SP.UTurnSelected = False) Then
                            fnUseThisMovement = False
                        End If
                    Case 2, 4, 6 ''''no other connection from this approach is allowed
                        fnUseThisMovement = False
                    Case Else
                End Select
            ' Even or out-of-range LegIn values are never used as movements.
            Case Else
                fnUseThisMovement = False
        End Select

    End Function


End Class
