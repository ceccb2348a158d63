' Sets up the template's approach, bank and option checkboxes and a FarPoint Spread grid for
' entering turn counts, then highlights the interval being entered. InitTemplateControls sets
' checkbox visibility and text from the TP template, with gbProcessEvents off while it runs.
' InitTurnGrid lays out the sheet: one header row per bank, then NumBanks rows per interval, and
' 40 columns in four blocks (1-9, 11-19, 21-29, 31-39) divided by narrow columns 10, 20 and 30.
' HighlightSelectedRowAndMovement depends on that layout. It hides every data column, then calls
' HighlightAppr2 to reveal and InitSelectedAppr2 to zero-fill the columns of each checked
' approach.
Imports FarPoint.Win.Spread

Partial Public Class frmTurnDX1Template
    Inherits System.Windows.Forms.Form

    Private Sub InitTemplateControls(ByVal bSkipSetDefaults As Boolean)
        ' Kept False while checkbox properties are assigned below and set back to True on the last
        ' line.
        gbProcessEvents = False

        ' Visibility follows only the template's enable flags, and Checked is left alone here.
        ' Approach boxes are cleared only in the bSkipSetDefaults block further down.
        chkSB.Visible = TP.bEnableSB
        chkSWB.Visible = TP.bEnableSWB
        chkWB.Visible = TP.bEnableWB
        chkNWB.Visible = TP.bEnableNWB
        chkNB.Visible = TP.bEnableNB
        chkNEB.Visible = TP.bEnableNEB
        chkEB.Visible = TP.bEnableEB
        chkSEB.Visible = TP.bEnableSEB

        ' A title of "None" hides the bank box and blanks its text, but keeps whatever Checked
        ' value it had. A bank that is shown always starts checked.
        If TP.sBank0Title <> "None" Then
            chkBank0.Visible = True
            chkBank0.Text = TP.sBank0Title
            chkBank0.Checked = True
        Else
            chkBank0.Visible = False
            chkBank0.Text = ""
        End If
        If TP.sBank1Title <> "None" Then
            chkBank1.Visible = True
            chkBank1.Text = TP.sBank1Title
            chkBank1.Checked = True
        Else
            chkBank1.Visible = False
            chkBank1.Text = ""
        End If
        If TP.sBank2Title <> "None" Then
            chkBank2.Visible = True
            chkBank2.Text = TP.sBank2Title
            chkBank2.Checked = True
        Else
            chkBank2.Visible = False
            chkBank2.Text = ""
        End If
        If TP.sBank3Title <> "None" Then
            chkBank3.Visible = True
            chkBank3.Text = TP.sBank3Title
            chkBank3.Checked = True
        Else
            chkBank3.Visible = False
            chkBank3.Text = ""
        End If

        ' Option boxes that are shown start unchecked. HighlightAppr2 later reads these Checked
        ' values to decide which option columns are visible.
        If TP.sAppOpt1Title <> "None" Then
            chkApprOpt1.Visible = True
            chkApprOpt1.Text = TP.sAppOpt1Title
            chkApprOpt1.Checked = False
        Else
            chkApprOpt1.Visible = False
            chkApprOpt1.Text = ""
        End If
        If TP.sAppOpt2Title <> "None" Then
            chkApprOpt2.Visible = True
            chkApprOpt2.Text = TP.sAppOpt2Title
            chkApprOpt2.Checked = False
        Else
            chkApprOpt2.Visible = False
            chkApprOpt2.Text = ""
        End If
        If TP.sAppOpt3Title <> "None" Then
            chkApprOpt3.Visible = True
            chkApprOpt3.Text = TP.sAppOpt3Title
            chkApprOpt3.Checked = False
        Else
            chkApprOpt3.Visible = False
            chkApprOpt3.Text = ""
        End If
        If TP.sAppOpt4Title <> "None" Then
            chkApprOpt4.Visible = True
            chkApprOpt4.Text = TP.sAppOpt4Title
            chkApprOpt4.Checked = False
        Else
            chkApprOpt4.Visible = False
            chkApprOpt4.Text = ""
        End If

        ' Only a fresh template clears the approach boxes. Passing True keeps the user's current
        ' approach selection.
        If bSkipSetDefaults = False Then            'Initialize template
            chkSB.Checked = False
            chkSWB.Checked = False
            chkWB.Checked = False
            chkNWB.Checked = False
            chkNB.Checked = False
            chkNEB.Checked = False
            chkEB.Checked = False
            chkSEB.Checked = False
        End If

        gbProcessEvents = True


    End Sub
    Private Sub InitTurnGrid(ByVal bSkipSetDefaults As Boolean)
        Dim row As Short
        Dim col As Short
        Dim thisIntervalNum As Short
        Dim myMinutes As Short
        Dim intNum As Short
        Dim dTemp As Date
        Dim strTemp As String
        Dim cel As Cell
        Dim ss As FarPoint.Win.Spread.Model.DefaultSheetSpanModel

        vaTurn2Data.Visible = False
        ' IIf evaluates both arguments, but both are plain values here. An interval of 0 falls
        ' back to 15 minutes.
        myMinutes = IIf(SP.Interval <> 0, SP.Interval, 15)
        intNum = fnNumIntervals(myMinutes)
        If gProgramRunMode = 1 Then
            ' Run mode 1 limits the grid to 30 minutes plus the partial first interval. For
            ' example, 15-minute intervals give 3 rows of intervals and 60-minute intervals give 1.
            intNum = CShort(30 / myMinutes) + 1
        End If

        With vaTurn2Data
            .AddViewport(0, 0)
            .SetViewportPreferredHeight(0, -1)   'Auto
            .SetViewportPreferredHeight(1, 0)    'Auto
            .SetViewportPreferredWidth(0, -1)   'Auto
            .SetViewportPreferredWidth(1, 0)    'Auto
        End With

        With vaTurn2Data.ActiveSheet
            .OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
            .FrozenColumnCount = 1
            ' Freezing the first NumBanks rows keeps the bank title rows in view while the
            ' interval rows scroll.
            .FrozenRowCount = TP.NumBanks
            ' One header row per bank, plus NumBanks rows for each interval. With 2 banks and 4
            ' intervals that is 2 + 8 = 10 rows, and interval k starts at row 2k.
            .RowCount = CShort((TP.NumBanks * intNum)) + TP.NumBanks
            .ColumnCount = 40

            ss = New FarPoint.Win.Spread.Model.DefaultSheetSpanModel
            ' The newly created model is replaced at once by the sheet's own span model. Clearing
            ' it removes spans left by an earlier call before new ones are added.
            ss = .Models.Span
            ss.Clear(0, 0, .RowCount, .ColumnCount)
            col = 0

            If TP.NumBanks > 1 Then
                ' Column 0 is merged down the NumBanks rows of each interval, so every interval
                ' shows one time label. With 3 banks, spans start at rows 3, 6, 9 and so on.
                For row = TP.NumBanks To .RowCount - 1 Step TP.NumBanks
                    .AddSpanCell(row, col, TP.NumBanks, 1)
                Next row
            End If

            ' This clear runs on re-initialisation whatever PCTASStudySelected says. The clear
            ' near the end of the method is skipped for PCTAS studies.
            If bSkipSetDefaults = True Then
                'Clear the Appr column
                For col = 1 To 39
                    For row = TP.NumBanks To .RowCount - 1
                        cel = .Cells(row, col)
                        cel.BackColor = Color.LightCyan
                        cel.ForeColor = Color.Black
                        cel.Font = gFontNormal
                        cel.Text = ""
                    Next row
                Next col
            End If

            'Set pattern for time
            col = 0
            thisIntervalNum = 0
            ' Visits the first row of each interval, 1 to intNum. Interval k shows gdIntStartTime
            ' plus (k-1) intervals as a 24-hour time. With a 07:00 start and 15 minutes, interval
            ' 3 reads 07:30.
            For row = TP.NumBanks To (TP.NumBanks * intNum) Step TP.NumBanks
                thisIntervalNum = thisIntervalNum + 1
                dTemp = DateAdd(DateInterval.Minute, (thisIntervalNum - 1) * myMinutes, gdIntStartTime)
                strTemp = Format(dTemp, "HH:mm")
                cel = .Cells(row, col)
                cel.BackColor = Color.LightYellow
                cel.ForeColor = Color.Black
                cel.Font = gFontNormal
                cel.Text = strTemp
            Next row

            .ColumnHeader.Columns(0).BackColor = Color.CornflowerBlue
            .ColumnHeader.Columns(0).ForeColor = Color.White

            'Turn Volumes Label 
            'nwb, nb, neb...
            For col = 1 To 39
                .ColumnHeader.Columns(col).BackColor = Color.CornflowerBlue
                .ColumnHeader.Columns(col).ForeColor = Color.White

                ' The same header font is assigned on every pass of the loop.
                .ColumnHeader.DefaultStyle.Font = gHeaderFont
            Next col

            ' In each of the four blocks, movement columns past NumMovementsPerAppr are hidden.
            ' With 4 movements, columns 5-9, 15-19, 25-29 and 35-39 go; with 9 or more, nothing is
            ' hidden.
            For col = TP.NumMovementsPerAppr + 1 To 9
                .SetColumnVisible(col, False)
            Next col
            ' Columns 10, 20 and 30 are narrow blue dividers with blank headers. There is no
            ' column 40, so the last block has no divider.
            .Columns(10).Width = 8
            .Columns(10).BackColor = Color.SkyBlue
            .ColumnHeader.Columns(10).Label = " "

            For col = TP.NumMovementsPerAppr + 11 To 19
                .SetColumnVisible(col, False)
            Next col
            .Columns(20).Width = 8
            .Columns(20).BackColor = Color.SkyBlue
            .ColumnHeader.Columns(20).Label = " "

            For col = TP.NumMovementsPerAppr + 21 To 29
                .SetColumnVisible(col, False)
            Next col
            .Columns(30).Width = 8
            .Columns(30).BackColor = Color.SkyBlue
            .ColumnHeader.Columns(30).Label = " "

            For col = TP.NumMovementsPerAppr + 31 To 39
                .SetColumnVisible(col, False)
            Next col

            ' Row 0 is the first bank's header row. Rows 1-3 are coloured and titled only when
            ' NumBanks reaches 2, 3 or 4; no more than four bank rows are styled.
            row = 0
            .Rows(row).Height = 20
            For col = 0 To 39
                cel = .Cells(row, col)
                cel.BackColor = Color.Navy
                cel.ForeColor = Color.Yellow
                cel.Font = gFontNormal
            Next col

            col = 0
            cel = .Cells(row, col)
            cel.Text = TP.sBank0Title

            If TP.NumBanks > 1 Then
                row = 1
                .Rows(row).Height = 20
                For col = 0 To 39
                    cel = .Cells(row, col)
                    cel.BackColor = Color.Green
                    cel.ForeColor = Color.Yellow
                    cel.Font = gFontNormal
                Next col

                col = 0
                cel = .Cells(row, col)
                cel.Text = TP.sBank1Title
            End If

            If TP.NumBanks > 2 Then
                row = 2
                .Rows(row).Height = 20
                For col = 0 To 39
                    cel = .Cells(row, col)
                    cel.BackColor = Color.Brown
                    cel.ForeColor = Color.Yellow
                    cel.Font = gFontNormal
                Next col

                col = 0
                cel = .Cells(row, col)
                cel.Text = TP.sBank2Title
            End If

            If TP.NumBanks > 3 Then
                row = 3
                .Rows(row).Height = 20
                For col = 0 To 39
                    cel = .Cells(row, col)
                    cel.BackColor = Color.Orange
                    cel.ForeColor = Color.Yellow
                    cel.Font = gFontNormal
                Next col

                col = 0
                cel = .Cells(row, col)
                cel.Text = TP.sBank3Title
            End If

            ' For a PCTAS study the existing cell values and gLastIntNum are kept. Otherwise every
            ' value cell is blanked and gLastIntNum is reset to 1.
            If SP.PCTASStudySelected = True Then
                'Do not seti initial selection or amount
            Else
                ' Clear the Turn value columns
                For row = TP.NumBanks To .RowCount - 1
                    For col = 1 To .ColumnCount - 1
                        cel = .Cells(row, col)
                        cel.BackColor = Color.LightCyan
                        cel.ForeColor = Color.Black
                        cel.Font = gFontNormal
                        cel.Text = ""
                    Next col
                Next row

                gLastIntNum = 1
            End If
        End With

        ' Only the enclosing frame is made visible here. vaTurn2Data.Visible was set to False at
        ' the start of this method and is not changed afterwards.
        frTurnData.Visible = True

    End Sub

    ''' <summary>
    ''' IntNum is 1-based: interval 1 maps to row NumBanks, the first row below the headers. The
    ''' steps run in a fixed order. First all data columns are reset and hidden, then each checked
    ''' approach's columns are revealed, the selected interval is enlarged, and last its cells are
    ''' zero-filled.
    ''' </summary>
    Private Sub HighlightSelectedRowAndMovement(ByVal IntNum As Short)
        Dim Row As Short
        Dim Col As Short
        Dim cel As Cell
        Dim myActiveApprFlag As Boolean

        myActiveApprFlag = True

        'Clear All
        With vaTurn2Data.ActiveSheet
            ' Every column from 1 to 39 is hidden here, dividers included. Only the columns that
            ' HighlightAppr2 turns back on stay visible.
            For Col = 1 To 39
                For Row = TP.NumBanks To .RowCount - 1
                    cel = .Cells(Row, Col)
                    cel.BackColor = Color.White
                    cel.Font = gFontNormal
                Next Row
                .SetColumnVisible(Col, False)
            Next Col

            'Reset selected row heights
            For Row = TP.NumBanks To .RowCount - 1
                ' All interval rows go back to height 20 so that only the newly selected interval
                ' ends up tall. Divider cells are recoloured because the loop above turned them
                ' white.
                .Rows(Row).Height = 20
                ' Total row
                Col = 10
                cel = .Cells(Row, Col)
                cel.BackColor = Color.CornflowerBlue
                Col = 20
                cel = .Cells(Row, Col)
                cel.BackColor = Color.CornflowerBlue
                Col = 30
                cel = .Cells(Row, Col)
                cel.BackColor = Color.CornflowerBlue
            Next Row

            'highlight selected movements for selected appr
            If chkSEB.Checked Then
                ' Each checked approach reveals its own column range, so the visible set is the
                ' union of all checked approaches.
                HighlightAppr2(cSEB)
            End If
            If chkSB.Checked Then
                HighlightAppr2(cSB)
            End If
            If chkSWB.Checked Then
                HighlightAppr2(cSWB)
            End If
            If chkWB.Checked Then
                HighlightAppr2(cWB)
            End If
            If chkNWB.Checked Then
                HighlightAppr2(cNWB)
            End If
            If chkNB.Checked Then
                HighlightAppr2(cNB)
            End If
            If chkNEB.Checked Then
                HighlightAppr2(cNEB)
            End If
            If chkEB.Checked Then
                HighlightAppr2(cEB)
            End If

            'Highlight selected row.  Each Int gex NumBanks
            Row = IntNum * TP.NumBanks
            .Rows(Row).Height = 50
            If TP.NumBanks > 1 Then
                .Rows(Row + 1).Height = 50
            End If
            If TP.NumBanks > 2 Then
                .Rows(Row + 2).Height = 50
            End If
            If TP.NumBanks > 3 Then
                .Rows(Row + 3).Height = 50
            End If
            ' When an interval above exists, resets the font of its NumBanks rows across columns
            ' 0-39. This undoes the gFontActive set by an earlier InitSelectedAppr2 call when
            ' moving forward one interval.
            If Row > TP.NumBanks Then
                For Col = 0 To 39
                    cel = .Cells(Row - 1, Col)
                    cel.Font = gFontNormal
                    If TP.NumBanks > 1 Then
                        cel = .Cells(Row - 2, Col)
                        cel.Font = gFontNormal
                    End If
                    If TP.NumBanks > 2 Then
                        cel = .Cells(Row - 3, Col)
                        cel.Font = gFontNormal
                    End If
                    If TP.NumBanks > 3 Then
                        cel = .Cells(Row - 4, Col)
                        cel.Font = gFontNormal
                    End If
                Next Col
            End If
        End With

        'init active appr.  This sets the selected row values to 0
        If chkSEB.Checked Then
            ' Runs after the highlighting, so the active font and zero values land on columns that
            ' are already visible.
            InitSelectedAppr2(IntNum, cSEB)
        End If
        If chkSB.Checked Then
            InitSelectedAppr2(IntNum, cSB)
        End If
        If chkSWB.Checked Then
            InitSelectedAppr2(IntNum, cSWB)
        End If
        If chkWB.Checked Then
            InitSelectedAppr2(IntNum, cWB)
        End If
        If chkNWB.Checked Then
            InitSelectedAppr2(IntNum, cNWB)
        End If
        If chkNB.Checked Then
            InitSelectedAppr2(IntNum, cNB)
        End If
        If chkNEB.Checked Then
            InitSelectedAppr2(IntNum, cNEB)
        End If
        If chkEB.Checked Then
            InitSelectedAppr2(IntNum, cEB)
        End If

    End Sub
    ''' <summary>
    ''' Appr is passed ByRef but is only read. Movement and option columns run from StartCol+1 to
    ''' StartCol+NumMovementsPerAppr+NumApprOptions. With StartCol 10, 4 movements and 2 options,
    ''' columns 11-16 are coloured and shown.
    ''' </summary>
    Private Sub HighlightAppr2(ByRef Appr As Short)
        Dim StartCol As Short
        Dim RowNum As Short
        Dim StartMovement As Short
        Dim LeftCol As Short
        Dim RightCol As Short
        Dim ColNum As Short

        StartCol = TP.StartCol(Appr)
        StartMovement = StartCol + 1
        LeftCol = StartCol + TP.NumMovementsPerAppr + TP.NumApprOptions

        Dim cel As Cell
        With vaTurn2Data.ActiveSheet
            'Show A-AA... movements in a light blue
            For ColNum = StartMovement To LeftCol
                For RowNum = TP.NumBanks To .RowCount - 1
                    cel = .Cells(RowNum, ColNum)
                    cel.BackColor = Color.LightCyan
                Next RowNum
                .SetColumnVisible(ColNum, True)
            Next ColNum

            'Turn on the options if it is checked
            RightCol = StartCol + TP.NumMovementsPerAppr
            ' Option n controls column RightCol+n, the n-th column after the movements. A column
            ' shown by the loop above is hidden again when its option box is unchecked. The four
            ' boxes are applied whatever NumApprOptions is.
            If chkApprOpt1.Checked = False Then
                .SetColumnVisible(RightCol + 1, False)
            Else
                .SetColumnVisible(RightCol + 1, True)
            End If
            If chkApprOpt2.Checked = False Then
                .SetColumnVisible(RightCol + 2, False)
            Else
                .SetColumnVisible(RightCol + 2, True)
            End If
            If chkApprOpt3.Checked = False Then
                .SetColumnVisible(RightCol + 3, False)
            Else
                .SetColumnVisible(RightCol + 3, True)
            End If
            If chkApprOpt4.Checked = False Then
                .SetColumnVisible(RightCol + 4, False)
            Else
                .SetColumnVisible(RightCol + 4, True)
            End If

            'Turn Appr movement/total columns on
            If StartCol > 0 Then
                .SetColumnVisible(StartCol, True)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Works on the selected interval's NumBanks rows, starting at IntNum*NumBanks, over the same
    ''' columns HighlightAppr2 shows. Blank cells become "0" in the active font, and existing values
    ''' are kept.
    ''' </summary>
    Private Sub InitSelectedAppr2(ByVal IntNum As Short, ByVal Appr As Short)
        Dim cel As Cell
        Dim StartCol As Short
        Dim StartMovement As Short
        Dim LeftCol As Short
        Dim ColNum As Short
        Dim RowNum As Short
        Dim StartRow As Short

        StartCol = TP.StartCol(Appr)
        StartRow = IntNum * TP.NumBanks             'Selected grid row for the current interval
        StartMovement = StartCol + 1
        LeftCol = StartCol + TP.NumMovementsPerAppr + TP.NumApprOptions
        With vaTurn2Data.ActiveSheet
            For RowNum = StartRow To StartRow + (TP.NumBanks - 1)
                For ColNum = StartMovement To LeftCol
                    cel = .Cells(RowNum, ColNum)
                    cel.BackColor = Color.LightCyan
                    cel.ForeColor = Color.Black
                    cel.Font = gFontActive
                    If cel.Text = "" Then
                        cel.Text = "0"
                    End If
                    ' Runs after the "0" fill, so in bank rows after the first the option cells
                    ' always end up blank. Option values are held only on the interval's first
                    ' bank row.
                    If RowNum > StartRow And ColNum > StartCol + TP.NumMovementsPerAppr Then
                        'Clear the extra bank rows -> the options are default values so they should not change
                        cel.Text = ""
                    End If
                Next ColNum
                ' The divider cell in each selected row is blanked and recoloured. Column 0 is
                ' skipped so the time label is left alone.
                If StartCol > 0 Then
                    ColNum = StartCol
                    cel = .Cells(RowNum, ColNum)
                    cel.BackColor = Color.CornflowerBlue
                    cel.Text = ""
                End If
            Next RowNum
        End With
    End Sub

End Class
