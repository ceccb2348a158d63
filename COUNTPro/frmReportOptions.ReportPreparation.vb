' Prepares report data for either a gap study (StudyType 22) or a turn count study, then reveals
' the Generate Report button. On Load, Init sizes and centers the form, picks which option frame
' and working grids to show, and fills the option text boxes from the shared SP and SYS objects. A
' one-shot timer then fills the Spread sheets. For gap studies it writes header fields and one row
' per approach per interval; for turn counts it adds hour, approach, grand and peak hour totals.
' Optional trimming narrows the report start and end times, which are kept in the shared Rep
' object and the text boxes.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports VB = Microsoft.VisualBasic
Partial Public Class frmReportOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every instance of the form; VB upper bounds are inclusive, so the array is 201 x 2
    ''' x 8 x 8.
    ''' </summary>
    Private Shared gTMData(200, 1, 7, 7) As Short

#Region " Code Added for Form Initialization "
    'Description: Subroutine used to initialize the form. 
    Private Sub frmReportOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Init must run first so the text boxes that the Tick handler copies into the grids are
        ' already filled.
        Call Init()
        ' The one second delay lets the form, shown inside Init, paint before the long grid
        ' preparation starts.
        Timer1.Interval = 1000
        Timer1.Enabled = True
    End Sub

    'Description: Initilize all variables used by the form.
    Private Sub Init()
        Dim SizeMultiplier As Double
        Dim RH As Integer
        Dim Scr As Screen = Screen.PrimaryScreen
        Dim WW As Integer
        Dim X0, Y0 As Integer

        ' SizeMultiplier acts only as a flag. Under a debugger the form is enlarged so the working
        ' grids and the export button are visible; otherwise the grids are shrunk to 75 and
        ' hidden.
        If System.Diagnostics.Debugger.IsAttached Then SizeMultiplier = 2 Else SizeMultiplier = 1
        If SizeMultiplier = 2 Then
            vaTurnReportData.Visible = True
            vaGapData.Visible = True
            Me.Height = 800
            Me.Width = 1850
            btnExport.Visible = True
            ' StudyType 22 selects the gap study layout; every other value uses the turn count
            ' layout.
            If SP.StudyType = 22 Then
                vaGapData.Top = 10
                vaGapData.Height = 740
                vaGapData.Visible = True
                vaTurn2Data.Visible = False
                vaTurnReportData.Visible = False
            Else
                vaTurn2Data.Visible = False
                vaTurnReportData.Visible = True
                vaTurnReportData.Top = 10
                vaTurnReportData.Height = 588
                vaGapData.Visible = False
            End If
        Else
            Me.Height = 645
            Me.Width = 1020
            vaTurnReportData.Height = 75
            vaTurnReportData.Visible = False
            vaTurn2Data.Height = 75
            vaTurn2Data.Visible = False
            vaGapData.Visible = False
            vaGapData.Height = 75
            btnExport.Visible = False
        End If

        ' Only the option frame for the current study type is placed at the right of the form and
        ' made visible.
        If SP.StudyType = 22 Then
            frGapReportOptions.Left = 758
            frGapReportOptions.Top = 20
            frGapReportOptions.Height = 240
            frGapReportOptions.Visible = True
            frTurnCountReportOptions.Visible = False
        Else
            frTurnCountReportOptions.Left = 758
            frTurnCountReportOptions.Top = 20
            frTurnCountReportOptions.Height = 420
            frTurnCountReportOptions.Visible = True
        End If

        WW = Scr.Bounds.Width
        RH = Scr.Bounds.Height
        ' Centers the form on the primary screen. For example, a 1920 x 1080 screen and the normal
        ' 1020 x 645 size give X0 = 450 and Y0 = 217.5, which the implicit conversion rounds to
        ' 218.
        X0 = (WW - Me.Width) / 2
        Y0 = (RH - Me.Height) / 2
        ' Location is honored only with a manual start position.
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = Scr.Bounds.Location + New Point(X0, Y0)
        Me.AllowTransparency = False
        ' The form is shown before the option boxes are filled, so it appears while the study data
        ' loads.
        Me.Show()
        If SP.StudyType = 22 Then
            Call InitGapStudyReportOptions()
        Else
            Call InitTurnCountReportOptions()
        End If
    End Sub

    Private Sub InitGapStudyReportOptions()
        If SP.ReportModeSelected Then
            ' In report mode LoadSelectedPCTASStudy runs before any SP field below is read.
            Call LoadSelectedPCTASStudy()
            txtStudyName.Text = fnFileName(SP.PCTASFilename)
        Else
            txtStudyName.Text = fnFileName(SP.VideoFileName)
        End If

        ' This assignment runs after the If block, so the box ends up holding SP.StudyName
        ' whichever branch was taken.
        txtStudyName.Text = SP.StudyName
        txtReportTitle1.Text = SYS.ReportTitle1
        txtReportTitle2.Text = SYS.ReportTitle2
        txtReportTitle3.Text = SYS.ReportTitle3
        txtStudyDate.Text = Format(SP.StartDate, "MM/dd/yyyy")
        txtStudyStartTime.Text = Format(SP.GridStartTime, "HH:mm")
        ' The study end is the grid start plus NumIntervals times Interval minutes. For example,
        ' 07:00 with 8 intervals of 15 gives 09:00.
        Dim ET As Date = DateAdd("n", SP.NumIntervals * SP.Interval, SP.GridStartTime)
        txtStudyEndTime.Text = Format(ET, "HH:mm")
        txtInterval.Text = SP.Interval
        ' The report range defaults to the whole study; trimming of empty intervals may narrow it
        ' later.
        txtReportStartTime.Text = txtStudyStartTime.Text
        txtReportEndTime.Text = txtStudyEndTime.Text
        ' Only approaches selected in the study can be chosen for printing; GenerateGapStudyReport
        ' counts a box only when it is both enabled and checked.
        chkNBPrint.Enabled = SP.NBSelected
        chkEBPrint.Enabled = SP.EBSelected
        chkSBPrint.Enabled = SP.SBSelected
        chkWBPrint.Enabled = SP.WBSelected
        ' The global flag is cleared only after every box above has been filled.
        gbSkipEvent = False
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first, so the preparation runs only once.
        Timer1.Enabled = False
        If SP.StudyType = 22 Then
            Call PrepareGapStudyReport()
        Else
            Call PrepareTurnCountReport()
        End If
    End Sub

    Private Sub PrepareGapStudyReport()
        Dim RV As Short
        Dim CV As Short

        ' Status messages 1, 2 and 5 mark the stages of the gap preparation.
        Call ShowStatusMessage(1)
        ' Sheet2 column 1 holds the header fields in a fixed row order, rows 1 to 11, from study
        ' name down to the WB street name.
        With vaGapData_Sheet2
            CV = 1
            RV = 1
            .Cells(RV, CV).Text = txtStudyName.Text
            RV = 2
            .Cells(RV, CV).Text = txtStudyDate.Text
            RV = 3
            .Cells(RV, CV).Text = txtStudyStartTime.Text
            RV = 4
            .Cells(RV, CV).Text = txtInterval.Text
            RV = 5
            .Cells(RV, CV).Text = txtSiteCode.Text
            RV = 6
            .Cells(RV, CV).Text = txtLocation1.Text
            RV = 7
            .Cells(RV, CV).Text = txtLocation2.Text
            RV = 8
            .Cells(RV, CV).Text = txtStreetNameNB.Text
            RV = 9
            .Cells(RV, CV).Text = txtStreetNameEB.Text
            RV = 10
            .Cells(RV, CV).Text = txtStreetNameSB.Text
            RV = 11
            .Cells(RV, CV).Text = txtStreetNameWB.Text
        End With

        ' Report mode builds the rows from SP; otherwise the rows are copied from the gap study
        ' form's live grid.
        If SP.ReportModeSelected Then
            Call InitGapGridReportOption()
        Else
            Call InitGapGridStudyOption()
        End If

        Call ShowStatusMessage(2)
        ' Trimming reads cell text, so it must follow grid population.
        If chkSkipEmptyIntervals.Checked Then Call DeleteLeadingAndTrailingEmptyIntervals_Gap()

        ' The Generate button appears only after every preparation step has finished.
        btnGenerateReport.Visible = True
        Call ShowStatusMessage(5)
    End Sub

    ''' <summary>
    ''' Builds the gap grid from SP. Each interval takes four rows, one per approach in the order
    ''' NB, EB, SB, WB. Column 0 holds the time label, spanned over the four rows. Columns above 2
    ''' take labels from fnGapHeader, and the last column is labeled 32+.
    ''' </summary>
    Private Sub InitGapGridReportOption()
        Dim CV As Short
        Dim RV As Short
        Dim LRV As Short
        Dim RC As System.Drawing.Color
        Dim RT As Date
        Dim ST As String
        Dim EB As Short
        Dim SINT As Short, EINT As Short
        Dim EC As Short
        Dim RN As Short
        Dim RNEND As Short
        Dim RNB As Short

        'Set output grid options
        'Set column headers for every hour of day
        With vaGapData_Sheet1
            .FrozenRowCount = 1
            ' The row count comes from SP, so the loops below depend on it being a multiple of
            ' four for every approach offset to exist.
            .RowCount = SP.NumRowsInGrid
            For CV = 0 To .ColumnCount - 1
                .ColumnHeader.Columns(CV).BackColor = Color.Black
                .ColumnHeader.Columns(CV).ForeColor = Color.LightCyan
                If CV = .ColumnCount - 1 Then
                    .ColumnHeader.Columns(CV).Label = "32+"
                ElseIf CV > 2 Then
                    .ColumnHeader.Columns(CV).Label = fnGapHeader(CV)
                End If
            Next CV

            CV = 0
            LRV = 0

            SINT = SP.NumBanks
            EINT = SP.NumBanks * SP.NumIntervals
            EB = SP.NumBanks
            ' Time labels go on rows NumBanks, 2*NumBanks, and so on, up to NumBanks*NumIntervals;
            ' LRV counts the intervals. For example, with NumBanks 4, a 15 minute interval and a
            ' 07:00 start, row 4 gets 07:00 and row 8 gets 07:15.
            For RV = SINT To EINT Step EB
                LRV = LRV + 1
                RT = DateAdd(DateInterval.Minute, (LRV - 1) * SP.Interval, SP.GridStartTime)
                ST = Format(RT, "HH:mm")
                With .Cells(RV, CV)
                    .Text = ST
                    .BackColor = Color.LightYellow
                    .ForeColor = Color.Black
                End With
            Next RV

            CV = 0
            EC = 4
            RNEND = .RowCount
            For RN = EC To RNEND - 1 Step EC
                ' Starting at row 4, every fourth row's column 0 is spanned over four rows; rows 0
                ' to 3 are not spanned.
                .AddSpanCell(RN, CV, 4, 1)
            Next RN

            'Only display the total for the selected approaches
            For RNB = 0 To .RowCount - 1 Step 1
                ' Every row is hidden first, so the loop below can reveal only the selected
                ' approaches.
                .SetRowVisible(RNB, False)
            Next RNB

            For RNB = 0 To .RowCount - 1 Step 4
                ' Offsets 0 to 3 in each group of four are NB, EB, SB and WB; a row is shown only
                ' if SP selects that approach.
                If SP.NBSelected Then .SetRowVisible(RNB, True)
                If SP.EBSelected Then .SetRowVisible(RNB + 1, True)
                If SP.SBSelected Then .SetRowVisible(RNB + 2, True)
                If SP.WBSelected Then .SetRowVisible(RNB + 3, True)
            Next RNB

        End With
    End Sub

    ''' <summary>
    ''' Builds the gap grid by copying from the gap study form's active sheet instead of from SP. It
    ''' sets the same header layout and four-row spans as the report mode version, and ties row
    ''' visibility to that form's direction checkboxes.
    ''' </summary>
    Private Sub InitGapGridStudyOption()
        Dim CV As Short
        Dim RV As Short
        Dim vaS1 As New FarPoint.Win.Spread.SheetView
        Dim CL1 As FarPoint.Win.Spread.Cell
        Dim CL2 As FarPoint.Win.Spread.Cell
        Dim RC As System.Drawing.Color
        Dim RNEND As Short
        Dim RN As Short
        Dim EC As Short
        Dim RNB As Short

        ' This replaces the SheetView created in the declaration; vaS1 now refers to the other
        ' form's active sheet.
        vaS1 = frmGapStudyCP.vaGapData.ActiveSheet
        'Set output grid options
        'Set column headers for every hour of day
        With vaGapData_Sheet1
            .FrozenRowCount = 1
            ' Matching the source row count keeps the row indices identical in both sheets for the
            ' copies below.
            .RowCount = vaS1.RowCount
            For CV = 0 To .ColumnCount - 1
                .ColumnHeader.Columns(CV).BackColor = Color.Black
                .ColumnHeader.Columns(CV).ForeColor = Color.LightCyan
                If CV = .ColumnCount - 1 Then
                    .ColumnHeader.Columns(CV).Label = "32+"
                ElseIf CV > 2 Then
                    .ColumnHeader.Columns(CV).Label = fnGapHeader(CV)
                End If
            Next CV

            CV = 0
            ' Copies column 0, the time labels, for every row.
            For RV = 0 To .RowCount - 1
                CL2 = .Cells(RV, CV)
                CL1 = vaS1.Cells(RV, CV)
                CL2.Text = CL1.Text
            Next RV

            CV = 0
            EC = 4
            RNEND = .RowCount
            For RN = EC To RNEND - 1 Step EC
                .AddSpanCell(RN, CV, 4, 1)
            Next RN

            'Only display the total for the selected approaches
            If Not SP.ReportModeSelected Then
                ' When not in report mode, columns 1 onward are copied too, and each row is hidden
                ' so the loop below can reveal only the checked approaches.
                For RNB = 0 To .RowCount - 1
                    For CV = 1 To .ColumnCount - 1
                        CL2 = .Cells(RNB, CV)
                        CL1 = vaS1.Cells(RNB, CV)
                        CL2.Text = CL1.Text
                    Next CV
                    .SetRowVisible(RNB, False)
                Next RNB
            End If

            ' Visibility follows the direction checkboxes on the gap study form, not the SP
            ' selection flags.
            For RNB = 0 To .RowCount - 1 Step 4
                If frmGapStudyCP.chkNB.Checked Then .SetRowVisible(RNB, True)
                If frmGapStudyCP.chkEB.Checked Then .SetRowVisible(RNB + 1, True)
                If frmGapStudyCP.chkSB.Checked Then .SetRowVisible(RNB + 2, True)
                If frmGapStudyCP.chkWB.Checked Then .SetRowVisible(RNB + 3, True)
            Next RNB

        End With
    End Sub

    ''' <summary>
    ''' Copies the option boxes into Rep, counts the approaches to print, and leaves visible only
    ''' the rows of those approaches.
    ''' </summary>
    Private Sub GenerateGapStudyReport()
        Rep.ReportTitle1 = txtReportTitle1.Text
        Rep.ReportTitle2 = txtReportTitle2.Text
        Rep.ReportTitle3 = txtReportTitle3.Text
        Rep.StudyName = txtStudyName.Text
        Rep.SiteCode = txtSiteCode.Text
        Rep.StudyDate = txtStudyDate.Text
        Rep.ReportStartTime = txtReportStartTime.Text
        Rep.ReportEndTime = txtReportEndTime.Text
        ' A study ending at midnight formats as 00:00, which would precede the start; it becomes
        ' 23:59. For example, a 22:00 start with 8 intervals of 15 ends at 00:00.
        If Rep.ReportEndTime = "00:00" Then Rep.ReportEndTime = "23:59"
        Rep.Location1 = txtLocation1.Text
        Rep.Location2 = txtLocation2.Text
        Rep.SBApprName = txtStreetNameSB.Text
        Rep.WBApprName = txtStreetNameWB.Text
        Rep.NBApprName = txtStreetNameNB.Text
        Rep.EBApprName = txtStreetNameEB.Text
        ' The count ranges from 0 to 4, one for each approach whose box is both enabled and
        ' checked.
        Rep.NumGapApprSelected = 0
        If chkNBPrint.Enabled And chkNBPrint.Checked Then Rep.NumGapApprSelected = Rep.NumGapApprSelected + 1
        If chkSBPrint.Enabled And chkSBPrint.Checked Then Rep.NumGapApprSelected = Rep.NumGapApprSelected + 1
        If chkEBPrint.Enabled And chkEBPrint.Checked Then Rep.NumGapApprSelected = Rep.NumGapApprSelected + 1
        If chkWBPrint.Enabled And chkWBPrint.Checked Then Rep.NumGapApprSelected = Rep.NumGapApprSelected + 1
        ' The report takes one approach per visible row, so only the printed approaches' rows
        ' stay visible (order NB, EB, SB, WB in each group of four).
        For RNB As Short = 0 To vaGapData_Sheet1.RowCount - 1 Step 4
            vaGapData_Sheet1.SetRowVisible(RNB, chkNBPrint.Enabled And chkNBPrint.Checked)
            vaGapData_Sheet1.SetRowVisible(RNB + 1, chkEBPrint.Enabled And chkEBPrint.Checked)
            vaGapData_Sheet1.SetRowVisible(RNB + 2, chkSBPrint.Enabled And chkSBPrint.Checked)
            vaGapData_Sheet1.SetRowVisible(RNB + 3, chkWBPrint.Enabled And chkWBPrint.Checked)
        Next RNB
        ' ReDim without Preserve gives elements 0 and 1, both False; only element 1 is set, and
        ' only when the summary box is checked.
        ReDim Rep.PrintRep(1)
        If chkGapSummayReport.Checked = True Then Rep.PrintRep(1) = True
    End Sub

    ''' <summary>
    ''' Deletes no rows. It sets the report start and end times from the first and last rows whose
    ''' column 1 value is above zero. Empty cells count as zero, while non-numeric text makes CInt
    ''' throw.
    ''' </summary>
    Private Sub DeleteLeadingAndTrailingEmptyIntervals_Gap()
        Dim RV As Short
        Dim ERC As String
        Dim CV As Short
        Dim TCV As Short
        Dim EINT As Integer
        Dim RT As Date
        Dim TM As String

        'Delete the leading empty rows
        CV = 1
        TCV = 0
        ERC = ""
        RV = 1
        ' The forward scan starts at row 1 and stops before the last row. It leaves on the first
        ' positive row even when its time cell is not an HH:mm label, in which case the start time
        ' is left unchanged.
        Do
            ERC = fnCellDta(vaGapData_Sheet1, RV, CV)
            If ERC <> "" Then EINT = CInt(ERC) Else EINT = 0
            If EINT > 0 Then
                TM = fnCellDta(vaGapData_Sheet1, RV, TCV)
                ' A colon at position 3 identifies an HH:mm label; only label cells pass.
                If Mid(TM, 3, 1) = ":" Then
                    Rep.ReportStartTime = TM
                    txtReportStartTime.Text = Rep.ReportStartTime
                End If
                Exit Do
            End If
            RV = RV + 1
        Loop While RV <> vaGapData_Sheet1.RowCount - 1

        'Delete the trailing empty rows
        RV = vaGapData_Sheet1.RowCount - 1
        ' The backward scan starts at the last row and keeps going until it finds a positive row
        ' that carries an HH:mm label. It stops at row 0 without testing it, leaving the end time
        ' unchanged if nothing is found.
        Do
            ERC = fnCellDta(vaGapData_Sheet1, RV, CV)
            If ERC <> "" Then EINT = CInt(ERC) Else EINT = 0
            If EINT > 0 Then
                TM = fnCellDta(vaGapData_Sheet1, RV, TCV)
                If Mid(TM, 3, 1) = ":" Then
                    ' The HH:mm text is converted to a Date here. For example,
                    ' 16:30 plus a 15 minute interval gives 16:45.
                    RT = DateAdd(DateInterval.Minute, SP.Interval, CDate(TM))
                    Rep.ReportEndTime = Format(RT, "HH:mm")
                    txtReportEndTime.Text = Rep.ReportEndTime
                    Exit Do
                End If
            End If
            RV = RV - 1
        Loop Until RV = 0
    End Sub

    ''' <summary>
    ''' Fills the turn count option boxes. In report mode it first loads the study and prepares the
    ''' second grid.
    ''' </summary>
    Private Sub InitTurnCountReportOptions()
        Dim ET As Date
        If SP.ReportModeSelected Then
            Call LoadSelectedPCTASStudy()
            Call InitTurn2Grid()
            txtStudyName.Text = fnFileName(SP.PCTASFilename)
        Else
            txtStudyName.Text = fnFileName(SP.VideoFileName)
        End If

        ' Bank name controls appear only for banks that exist. For example, NumBanks 3 shows group
        ' 3 and hides group 4.
        If SP.NumBanks > 2 Then
            chkGroup3.Visible = True
            txtBank3Name.Visible = True
        Else
            chkGroup3.Visible = False
            txtBank3Name.Visible = False
        End If
        If SP.NumBanks > 3 Then
            chkGroup4.Visible = True
            txtBank4Name.Visible = True
        Else
            chkGroup4.Visible = False
            txtBank4Name.Visible = False
        End If

        txtReportTitle1.Text = SYS.ReportTitle1
        txtReportTitle2.Text = SYS.ReportTitle2
        txtReportTitle3.Text = SYS.ReportTitle3
        txtStudyDate.Text = Format(SP.StartDate, "MM/dd/yyyy")
        txtStudyStartTime.Text = Format(SP.GridStartTime, "HH:mm")
        ' The end time is derived as in the gap path, and the report range defaults to the full
        ' study.
        ET = DateAdd("n", SP.NumIntervals * SP.Interval, SP.GridStartTime)
        txtStudyEndTime.Text = Format(ET, "HH:mm")
        txtInterval.Text = SP.Interval
        txtReportStartTime.Text = txtStudyStartTime.Text
        txtReportEndTime.Text = txtStudyEndTime.Text
        ' The peak hour check reads SP.GridStartTime and SP.EndTime, so it runs after the study is
        ' loaded.
        Call CheckPeakHourReportOptions()
        gbSkipEvent = False
    End Sub

    'Description: Check to see if the am peak hr options and/or pm peak hr options should be enabled based on the start time, end time and interval.
    'If the endtime - start time is 120 minutes or more, then enable the peak hr option.
    Private Sub CheckPeakHourReportOptions()
        Dim TM As Double

        ' Each box is hidden and unchecked first, so a previous state never survives. For example,
        ' 07:00 to 09:00 spans exactly 120 minutes and shows only the AM box, while 06:00 to 18:00
        ' shows both.
        chkIntAMPeak.Visible = False
        chkIntAMPeak.Checked = False
        If SP.GridStartTime < #10:00:00 AM# Then
            TM = DateDiff(DateInterval.Minute, SP.GridStartTime, SP.EndTime)
            If TM >= 2 * 60 Then
                chkIntAMPeak.Visible = True
                chkIntAMPeak.Checked = True
            End If
        End If

        chkIntPMPeak.Visible = False
        chkIntPMPeak.Checked = False
        ' The PM test uses the span from the grid start, not from 14:00.
        If SP.EndTime > #2:00:00 PM# Then
            TM = DateDiff(DateInterval.Minute, SP.GridStartTime, SP.EndTime)
            If TM >= 2 * 60 Then
                chkIntPMPeak.Visible = True
                chkIntPMPeak.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Bank1Selected chooses a five-grid path (Cars, Trucks, Bank3, Bank4, All); otherwise three
    ''' grids are used. Each path runs in order: grid init, hour totals, approach totals, grand
    ''' totals, then peak hour stats. Report mode reads this form's vaTurn2Data; otherwise it reads
    ''' the turn count pad's grid.
    ''' </summary>
    Private Sub PrepareTurnCountReport()
        If SP.Bank1Selected Then
            Call ShowStatusMessage(1)
            If SP.ReportModeSelected Then
                Call InitTurnCountDataGrid4Banks(vaTurn2Data.ActiveSheet)
            Else
                Call InitTurnCountDataGrid4Banks(frmTurnCountPad3.vaTurn2Data.ActiveSheet)
            End If

            Call ShowStatusMessage(2)
            Call AddHrTotalsToGrid(Me.vaTurnReportData_Cars)
            Call AddHrTotalsToGrid(Me.vaTurnReportData_Trucks)
            Call AddHrTotalsToGrid(Me.vaTurnReportData_Bank3)
            Call AddHrTotalsToGrid(Me.vaTurnReportData_Bank4)
            Call AddHrTotalsToGrid(Me.vaTurnReportData_All)

            Call ShowStatusMessage(3)
            Call AddApprTotalsToGrid(Me.vaTurnReportData_Cars)
            Call AddApprTotalsToGrid(Me.vaTurnReportData_Trucks)
            Call AddApprTotalsToGrid(Me.vaTurnReportData_Bank3)
            Call AddApprTotalsToGrid(Me.vaTurnReportData_Bank4)
            Call AddApprTotalsToGrid(Me.vaTurnReportData_All)

            Call ShowStatusMessage(4)
            Call AddGrandTotalsToGrid(Me.vaTurnReportData_Cars, True)
            Call AddGrandTotalsToGrid(Me.vaTurnReportData_Trucks, True)
            Call AddGrandTotalsToGrid(Me.vaTurnReportData_Bank3, True)
            Call AddGrandTotalsToGrid(Me.vaTurnReportData_Bank4, True)
            Call AddGrandTotalsToGrid(Me.vaTurnReportData_All, True)

            ' Peak stats need at least four intervals; a first row of -1 from
            ' FindPeakHrStartAndEndRows skips that peak.
            If SP.NumIntervals >= 4 Then
                Call FindPeakHrStartAndEndRows()
                If Rep.FirstAMRow <> -1 Then
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_Cars, cAMPeak)
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_Trucks, cAMPeak)
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_Bank3, cAMPeak)
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_Bank4, cAMPeak)
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_All, cAMPeak)
                End If
                If Rep.FirstPMRow <> -1 Then
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_Cars, cPMPeak)
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_Trucks, cPMPeak)
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_Bank3, cPMPeak)
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_Bank4, cPMPeak)
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_All, cPMPeak)
                End If
            End If
        Else
            Call ShowStatusMessage(1)
            If SP.ReportModeSelected Then
                Call InitTurnCountDataGrid2Banks(vaTurn2Data.ActiveSheet)
            Else
                Call InitTurnCountDataGrid2Banks(frmTurnCountPad3.vaTurn2Data.ActiveSheet)
            End If

            Call ShowStatusMessage(2)
            Call AddHrTotalsToGrid(Me.vaTurnReportData_Cars)
            Call AddHrTotalsToGrid(Me.vaTurnReportData_Trucks)
            Call AddHrTotalsToGrid(Me.vaTurnReportData_All)

            Call ShowStatusMessage(3)
            Call AddApprTotalsToGrid(Me.vaTurnReportData_Cars)
            Call AddApprTotalsToGrid(Me.vaTurnReportData_Trucks)
            Call AddApprTotalsToGrid(Me.vaTurnReportData_All)

            Call ShowStatusMessage(4)
            Call AddGrandTotalsToGrid(Me.vaTurnReportData_Cars, True)
            Call AddGrandTotalsToGrid(Me.vaTurnReportData_Trucks, True)
            Call AddGrandTotalsToGrid(Me.vaTurnReportData_All, True)

            ' In this path the peak rows are found before the interval count check, unlike the
            ' four-bank path.
            Call FindPeakHrStartAndEndRows()
            If SP.NumIntervals >= 4 Then
                If Rep.FirstAMRow <> -1 Then
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_Cars, cAMPeak)
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_Trucks, cAMPeak)
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_All, cAMPeak)
                End If
                If Rep.FirstPMRow <> -1 Then
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_Cars, cPMPeak)
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_Trucks, cPMPeak)
                    Call AddPeakHourStatsToGrid(Me.vaTurnReportData_All, cPMPeak)
                End If
            End If
        End If

        'Delete leading and trailing blank rows from the grid
        If chkSkipEmptyIntervals.Checked Then
            ' Trimming runs after all totals exist, because it scans the combined grid.
            Call DeleteLeadingAndTrailingEmptyIntervals_Turn()
            'Need to call this function again since if a interval was deleted, then the row number of the peak hour have changed
            Call FindPeakHrStartAndEndRows()
        End If

        btnGenerateReport.Visible = True
        Call ShowStatusMessage(5)
        Exit Sub
    End Sub

    'Description: Delete the leading and trailing rows which are empty
    Private Sub DeleteLeadingAndTrailingEmptyIntervals_Turn()
        Dim RV As Short
        Dim ERC As String
        Dim CV As Short
        Dim TCV As Short
        Dim EINT As Integer
        Dim RT As Date
        Dim TM As String

        'Delete the leading empty rows
        CV = 25
        TCV = 0
        ERC = ""
        RV = 1
        Do
            ERC = fnCellDta(vaTurnReportData_All, RV, CV)
            If ERC <> "" Then EINT = CInt(ERC) Else EINT = 0
            If EINT > 0 Then
                TM = fnCellDta(vaTurnReportData_All, RV, TCV)
                If Mid(TM, 3, 1) = ":" Then
                    Rep.ReportStartTime = TM
                    txtReportStartTime.Text = Rep.ReportStartTime
                End If
                Exit Do
            End If
            RV = RV + 1
        Loop While RV <> Rep.TotalsRow

        ' Starting two rows above the totals row keeps the totals out of the backward scan.
        RV = Rep.TotalsRow - 2
        Do
            ERC = fnCellDta(vaTurnReportData_All, RV, CV)
            If ERC <> "" Then EINT = CInt(ERC) Else EINT = 0
            If EINT > 0 Then
                TM = fnCellDta(vaTurnReportData_All, RV, TCV)
                If Mid(TM, 3, 1) = ":" Then
                    RT = DateAdd(DateInterval.Minute, SP.Interval, CDate(TM))
                    Rep.ReportEndTime = Format(RT, "HH:mm")
                    txtReportEndTime.Text = Rep.ReportEndTime
                    Exit Do
                End If
            End If
            RV = RV - 1
        Loop Until RV = 0
    End Sub

    ''' <summary>
    ''' Returns a cell's Text; callers treat an empty result as zero.
    ''' </summary>
    Private Function fnCellDta(ByVal vaXX As FarPoint.Win.Spread.SheetView, ByVal Row As Short, ByVal Col As Short) As String
        Dim CL1 As FarPoint.Win.Spread.Cell
        With vaXX
            CL1 = .Cells(Row, Col)
            fnCellDta = CL1.Text
        End With
    End Function

#End Region
End Class
