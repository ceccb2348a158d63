Partial Class frmReportOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        '
        'chkGroup2
        '
        Me.chkGroup2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGroup2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGroup2.ForeColor = System.Drawing.Color.Black
        Me.chkGroup2.Location = New System.Drawing.Point(10, 49)
        Me.chkGroup2.Name = "chkGroup2"
        Me.chkGroup2.Size = New System.Drawing.Size(190, 25)
        Me.chkGroup2.TabIndex = 21
        Me.chkGroup2.Text = "Trucks and Bikes"
        Me.chkGroup2.UseVisualStyleBackColor = False
        '
        'chkGroup1
        '
        Me.chkGroup1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkGroup1.Checked = True
        Me.chkGroup1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGroup1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGroup1.ForeColor = System.Drawing.Color.Black
        Me.chkGroup1.Location = New System.Drawing.Point(10, 18)
        Me.chkGroup1.Name = "chkGroup1"
        Me.chkGroup1.Size = New System.Drawing.Size(190, 25)
        Me.chkGroup1.TabIndex = 20
        Me.chkGroup1.Text = "Cars and Peds"
        Me.chkGroup1.UseVisualStyleBackColor = False
        '
        'frReportsToPrint
        '
        Me.frReportsToPrint.Controls.Add(Me.chkIntPMPeak)
        Me.frReportsToPrint.Controls.Add(Me.chkComboReport)
        Me.frReportsToPrint.Controls.Add(Me.chkPlotVolVsTime)
        Me.frReportsToPrint.Controls.Add(Me.chkIntAMPeak)
        Me.frReportsToPrint.Controls.Add(Me.chkIntDiagTotals)
        Me.frReportsToPrint.Controls.Add(Me.chkTurnSummaryReport)
        Me.frReportsToPrint.Location = New System.Drawing.Point(6, 173)
        Me.frReportsToPrint.Name = "frReportsToPrint"
        Me.frReportsToPrint.Size = New System.Drawing.Size(210, 240)
        Me.frReportsToPrint.TabIndex = 105
        Me.frReportsToPrint.TabStop = False
        Me.frReportsToPrint.Text = "Reports To Print"
        '
        'chkIntPMPeak
        '
        Me.chkIntPMPeak.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkIntPMPeak.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIntPMPeak.ForeColor = System.Drawing.Color.Black
        Me.chkIntPMPeak.Location = New System.Drawing.Point(10, 155)
        Me.chkIntPMPeak.Name = "chkIntPMPeak"
        Me.chkIntPMPeak.Size = New System.Drawing.Size(190, 25)
        Me.chkIntPMPeak.TabIndex = 34
        Me.chkIntPMPeak.Text = "Intersection - PM Peak"
        Me.chkIntPMPeak.UseVisualStyleBackColor = False
        '
        'chkComboReport
        '
        Me.chkComboReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkComboReport.Checked = True
        Me.chkComboReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkComboReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkComboReport.ForeColor = System.Drawing.Color.Black
        Me.chkComboReport.Location = New System.Drawing.Point(10, 46)
        Me.chkComboReport.Name = "chkComboReport"
        Me.chkComboReport.Size = New System.Drawing.Size(190, 25)
        Me.chkComboReport.TabIndex = 31
        Me.chkComboReport.Text = "All Vehicles Combo"
        Me.chkComboReport.UseVisualStyleBackColor = False
        '
        'chkPlotVolVsTime
        '
        Me.chkPlotVolVsTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkPlotVolVsTime.Checked = True
        Me.chkPlotVolVsTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlotVolVsTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPlotVolVsTime.ForeColor = System.Drawing.Color.Black
        Me.chkPlotVolVsTime.Location = New System.Drawing.Point(10, 198)
        Me.chkPlotVolVsTime.Name = "chkPlotVolVsTime"
        Me.chkPlotVolVsTime.Size = New System.Drawing.Size(190, 25)
        Me.chkPlotVolVsTime.TabIndex = 35
        Me.chkPlotVolVsTime.Text = "Plot Volumes Vs Time"
        Me.chkPlotVolVsTime.UseVisualStyleBackColor = False
        '
        'chkIntAMPeak
        '
        Me.chkIntAMPeak.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkIntAMPeak.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIntAMPeak.ForeColor = System.Drawing.Color.Black
        Me.chkIntAMPeak.Location = New System.Drawing.Point(10, 124)
        Me.chkIntAMPeak.Name = "chkIntAMPeak"
        Me.chkIntAMPeak.Size = New System.Drawing.Size(190, 25)
        Me.chkIntAMPeak.TabIndex = 33
        Me.chkIntAMPeak.Text = "Intersection - AM Peak"
        Me.chkIntAMPeak.UseVisualStyleBackColor = False
        '
        'chkIntDiagTotals
        '
        Me.chkIntDiagTotals.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkIntDiagTotals.Checked = True
        Me.chkIntDiagTotals.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIntDiagTotals.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIntDiagTotals.ForeColor = System.Drawing.Color.Black
        Me.chkIntDiagTotals.Location = New System.Drawing.Point(10, 75)
        Me.chkIntDiagTotals.Name = "chkIntDiagTotals"
        Me.chkIntDiagTotals.Size = New System.Drawing.Size(190, 25)
        Me.chkIntDiagTotals.TabIndex = 32
        Me.chkIntDiagTotals.Text = "Intersection - Totals"
        Me.chkIntDiagTotals.UseVisualStyleBackColor = False
        '
        'chkTurnSummaryReport
        '
        Me.chkTurnSummaryReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkTurnSummaryReport.Checked = True
        Me.chkTurnSummaryReport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTurnSummaryReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTurnSummaryReport.ForeColor = System.Drawing.Color.Black
        Me.chkTurnSummaryReport.Location = New System.Drawing.Point(10, 18)
        Me.chkTurnSummaryReport.Name = "chkTurnSummaryReport"
        Me.chkTurnSummaryReport.Size = New System.Drawing.Size(190, 25)
        Me.chkTurnSummaryReport.TabIndex = 30
        Me.chkTurnSummaryReport.Text = "Summary"
        Me.chkTurnSummaryReport.UseVisualStyleBackColor = False
        '
        'chkSkipEmptyIntervals
        '
        Me.chkSkipEmptyIntervals.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkSkipEmptyIntervals.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSkipEmptyIntervals.ForeColor = System.Drawing.Color.Black
        Me.chkSkipEmptyIntervals.Location = New System.Drawing.Point(8, 523)
        Me.chkSkipEmptyIntervals.Name = "chkSkipEmptyIntervals"
        Me.chkSkipEmptyIntervals.Size = New System.Drawing.Size(424, 25)
        Me.chkSkipEmptyIntervals.TabIndex = 107
        Me.chkSkipEmptyIntervals.Text = "Skip Leading and Trailing Intervals With Zero Counts"
        Me.chkSkipEmptyIntervals.UseVisualStyleBackColor = False
        '
        'frCurrentRepTitles
        '
        Me.frCurrentRepTitles.Controls.Add(Me.txtReportTitle3)
        Me.frCurrentRepTitles.Controls.Add(Me.txtReportTitle2)
        Me.frCurrentRepTitles.Controls.Add(Me.txtReportTitle1)
        Me.frCurrentRepTitles.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frCurrentRepTitles.ForeColor = System.Drawing.Color.Black
        Me.frCurrentRepTitles.Location = New System.Drawing.Point(8, 60)
        Me.frCurrentRepTitles.Name = "frCurrentRepTitles"
        Me.frCurrentRepTitles.Size = New System.Drawing.Size(311, 128)
        Me.frCurrentRepTitles.TabIndex = 106
        Me.frCurrentRepTitles.TabStop = False
        Me.frCurrentRepTitles.Text = "Current Report Titles"
        '
        'txtReportTitle3
        '
        Me.txtReportTitle3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTitle3.Location = New System.Drawing.Point(5, 92)
        Me.txtReportTitle3.Name = "txtReportTitle3"
        Me.txtReportTitle3.Size = New System.Drawing.Size(298, 21)
        Me.txtReportTitle3.TabIndex = 3
        Me.txtReportTitle3.Text = "Report Title 3"
        Me.txtReportTitle3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtReportTitle2
        '
        Me.txtReportTitle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTitle2.Location = New System.Drawing.Point(5, 60)
        Me.txtReportTitle2.Name = "txtReportTitle2"
        Me.txtReportTitle2.Size = New System.Drawing.Size(298, 22)
        Me.txtReportTitle2.TabIndex = 2
        Me.txtReportTitle2.Text = "Report Title 2"
        Me.txtReportTitle2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtReportTitle1
        '
        Me.txtReportTitle1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportTitle1.Location = New System.Drawing.Point(5, 24)
        Me.txtReportTitle1.Name = "txtReportTitle1"
        Me.txtReportTitle1.Size = New System.Drawing.Size(298, 26)
        Me.txtReportTitle1.TabIndex = 1
        Me.txtReportTitle1.Text = "Report Title 1"
        Me.txtReportTitle1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtReportEndTime
        '
        Me.txtReportEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportEndTime.Location = New System.Drawing.Point(373, 480)
        Me.txtReportEndTime.Name = "txtReportEndTime"
        Me.txtReportEndTime.Size = New System.Drawing.Size(59, 22)
        Me.txtReportEndTime.TabIndex = 13
        '
        'txtReportStartTime
        '
        Me.txtReportStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportStartTime.Location = New System.Drawing.Point(155, 481)
        Me.txtReportStartTime.Name = "txtReportStartTime"
        Me.txtReportStartTime.Size = New System.Drawing.Size(59, 22)
        Me.txtReportStartTime.TabIndex = 12
        Me.txtReportStartTime.ValidatingType = GetType(Date)
        '
        'lblReportEndTime
        '
        Me.lblReportEndTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblReportEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportEndTime.ForeColor = System.Drawing.Color.Black
        Me.lblReportEndTime.Location = New System.Drawing.Point(228, 481)
        Me.lblReportEndTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblReportEndTime.Name = "lblReportEndTime"
        Me.lblReportEndTime.Size = New System.Drawing.Size(140, 22)
        Me.lblReportEndTime.TabIndex = 101
        Me.lblReportEndTime.Text = "Report End Time"
        Me.lblReportEndTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportStartTime
        '
        Me.lblReportStartTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblReportStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportStartTime.ForeColor = System.Drawing.Color.Black
        Me.lblReportStartTime.Location = New System.Drawing.Point(10, 480)
        Me.lblReportStartTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblReportStartTime.Name = "lblReportStartTime"
        Me.lblReportStartTime.Size = New System.Drawing.Size(140, 24)
        Me.lblReportStartTime.TabIndex = 99
        Me.lblReportStartTime.Text = "Report Start Time"
        Me.lblReportStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStudyEndTime
        '
        Me.txtStudyEndTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStudyEndTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStudyEndTime.Location = New System.Drawing.Point(531, 25)
        Me.txtStudyEndTime.Name = "txtStudyEndTime"
        Me.txtStudyEndTime.Size = New System.Drawing.Size(82, 22)
        Me.txtStudyEndTime.TabIndex = 92
        '
        'lblStudyEndTimeT
        '
        Me.lblStudyEndTimeT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStudyEndTimeT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudyEndTimeT.ForeColor = System.Drawing.Color.Black
        Me.lblStudyEndTimeT.Location = New System.Drawing.Point(444, 25)
        Me.lblStudyEndTimeT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStudyEndTimeT.Name = "lblStudyEndTimeT"
        Me.lblStudyEndTimeT.Size = New System.Drawing.Size(82, 24)
        Me.lblStudyEndTimeT.TabIndex = 96
        Me.lblStudyEndTimeT.Text = "End Time"
        Me.lblStudyEndTimeT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetNameNB
        '
        Me.txtStreetNameNB.BackColor = System.Drawing.Color.White
        Me.txtStreetNameNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameNB.Location = New System.Drawing.Point(155, 402)
        Me.txtStreetNameNB.Name = "txtStreetNameNB"
        Me.txtStreetNameNB.Size = New System.Drawing.Size(277, 22)
        Me.txtStreetNameNB.TabIndex = 10
        '
        'lblStreetNameNB
        '
        Me.lblStreetNameNB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreetNameNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameNB.ForeColor = System.Drawing.Color.Black
        Me.lblStreetNameNB.Location = New System.Drawing.Point(10, 400)
        Me.lblStreetNameNB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameNB.Name = "lblStreetNameNB"
        Me.lblStreetNameNB.Size = New System.Drawing.Size(140, 24)
        Me.lblStreetNameNB.TabIndex = 95
        Me.lblStreetNameNB.Text = "NB Street"
        Me.lblStreetNameNB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetNameSB
        '
        Me.txtStreetNameSB.BackColor = System.Drawing.Color.White
        Me.txtStreetNameSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameSB.Location = New System.Drawing.Point(155, 341)
        Me.txtStreetNameSB.Name = "txtStreetNameSB"
        Me.txtStreetNameSB.Size = New System.Drawing.Size(277, 22)
        Me.txtStreetNameSB.TabIndex = 8
        '
        'lblStreetNameSB
        '
        Me.lblStreetNameSB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreetNameSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameSB.ForeColor = System.Drawing.Color.Black
        Me.lblStreetNameSB.Location = New System.Drawing.Point(10, 340)
        Me.lblStreetNameSB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameSB.Name = "lblStreetNameSB"
        Me.lblStreetNameSB.Size = New System.Drawing.Size(140, 24)
        Me.lblStreetNameSB.TabIndex = 93
        Me.lblStreetNameSB.Text = "SB Street "
        Me.lblStreetNameSB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStudyName
        '
        Me.txtStudyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStudyName.Location = New System.Drawing.Point(155, 200)
        Me.txtStudyName.Name = "txtStudyName"
        Me.txtStudyName.Size = New System.Drawing.Size(277, 22)
        Me.txtStudyName.TabIndex = 4
        Me.txtStudyName.Text = " "
        '
        'lblStudyName
        '
        Me.lblStudyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStudyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudyName.ForeColor = System.Drawing.Color.Black
        Me.lblStudyName.Location = New System.Drawing.Point(10, 200)
        Me.lblStudyName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStudyName.Name = "lblStudyName"
        Me.lblStudyName.Size = New System.Drawing.Size(140, 24)
        Me.lblStudyName.TabIndex = 91
        Me.lblStudyName.Text = "Study Name"
        Me.lblStudyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetNameWB
        '
        Me.txtStreetNameWB.BackColor = System.Drawing.Color.White
        Me.txtStreetNameWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameWB.Location = New System.Drawing.Point(155, 371)
        Me.txtStreetNameWB.Name = "txtStreetNameWB"
        Me.txtStreetNameWB.Size = New System.Drawing.Size(277, 22)
        Me.txtStreetNameWB.TabIndex = 9
        '
        'lblStreetNameWB
        '
        Me.lblStreetNameWB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreetNameWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameWB.ForeColor = System.Drawing.Color.Black
        Me.lblStreetNameWB.Location = New System.Drawing.Point(10, 370)
        Me.lblStreetNameWB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameWB.Name = "lblStreetNameWB"
        Me.lblStreetNameWB.Size = New System.Drawing.Size(140, 24)
        Me.lblStreetNameWB.TabIndex = 87
        Me.lblStreetNameWB.Text = "WB Street"
        Me.lblStreetNameWB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetNameEB
        '
        Me.txtStreetNameEB.BackColor = System.Drawing.Color.White
        Me.txtStreetNameEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameEB.Location = New System.Drawing.Point(155, 431)
        Me.txtStreetNameEB.Name = "txtStreetNameEB"
        Me.txtStreetNameEB.Size = New System.Drawing.Size(277, 22)
        Me.txtStreetNameEB.TabIndex = 11
        '
        'lblStreetNameEB
        '
        Me.lblStreetNameEB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreetNameEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameEB.ForeColor = System.Drawing.Color.Black
        Me.lblStreetNameEB.Location = New System.Drawing.Point(10, 430)
        Me.lblStreetNameEB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameEB.Name = "lblStreetNameEB"
        Me.lblStreetNameEB.Size = New System.Drawing.Size(140, 24)
        Me.lblStreetNameEB.TabIndex = 85
        Me.lblStreetNameEB.Text = "EB Street "
        Me.lblStreetNameEB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSiteCode
        '
        Me.txtSiteCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSiteCode.Location = New System.Drawing.Point(155, 232)
        Me.txtSiteCode.Name = "txtSiteCode"
        Me.txtSiteCode.Size = New System.Drawing.Size(112, 22)
        Me.txtSiteCode.TabIndex = 5
        '
        'lblSiteCode
        '
        Me.lblSiteCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSiteCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteCode.ForeColor = System.Drawing.Color.Black
        Me.lblSiteCode.Location = New System.Drawing.Point(10, 230)
        Me.lblSiteCode.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSiteCode.Name = "lblSiteCode"
        Me.lblSiteCode.Size = New System.Drawing.Size(140, 24)
        Me.lblSiteCode.TabIndex = 78
        Me.lblSiteCode.Text = "Site Code"
        Me.lblSiteCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInterval
        '
        Me.txtInterval.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterval.Location = New System.Drawing.Point(713, 26)
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(33, 22)
        Me.txtInterval.TabIndex = 93
        '
        'lblInterval
        '
        Me.lblInterval.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterval.ForeColor = System.Drawing.Color.Black
        Me.lblInterval.Location = New System.Drawing.Point(639, 26)
        Me.lblInterval.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(69, 23)
        Me.lblInterval.TabIndex = 97
        Me.lblInterval.Text = "Interval"
        Me.lblInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStudyStartTime
        '
        Me.txtStudyStartTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStudyStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStudyStartTime.Location = New System.Drawing.Point(336, 26)
        Me.txtStudyStartTime.Name = "txtStudyStartTime"
        Me.txtStudyStartTime.Size = New System.Drawing.Size(82, 22)
        Me.txtStudyStartTime.TabIndex = 91
        '
        'lblStartTime
        '
        Me.lblStartTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTime.ForeColor = System.Drawing.Color.Black
        Me.lblStartTime.Location = New System.Drawing.Point(249, 26)
        Me.lblStartTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(82, 24)
        Me.lblStartTime.TabIndex = 95
        Me.lblStartTime.Text = "Start Time"
        Me.lblStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStudyDate
        '
        Me.txtStudyDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStudyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStudyDate.Location = New System.Drawing.Point(150, 27)
        Me.txtStudyDate.Name = "txtStudyDate"
        Me.txtStudyDate.Size = New System.Drawing.Size(83, 22)
        Me.txtStudyDate.TabIndex = 90
        '
        'lblStudyDate
        '
        Me.lblStudyDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStudyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudyDate.ForeColor = System.Drawing.Color.Black
        Me.lblStudyDate.Location = New System.Drawing.Point(5, 27)
        Me.lblStudyDate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStudyDate.Name = "lblStudyDate"
        Me.lblStudyDate.Size = New System.Drawing.Size(140, 24)
        Me.lblStudyDate.TabIndex = 94
        Me.lblStudyDate.Text = "Study Date"
        Me.lblStudyDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLocation2
        '
        Me.txtLocation2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocation2.Location = New System.Drawing.Point(155, 292)
        Me.txtLocation2.Name = "txtLocation2"
        Me.txtLocation2.Size = New System.Drawing.Size(277, 22)
        Me.txtLocation2.TabIndex = 7
        '
        'lblLocation2
        '
        Me.lblLocation2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLocation2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation2.ForeColor = System.Drawing.Color.Black
        Me.lblLocation2.Location = New System.Drawing.Point(10, 290)
        Me.lblLocation2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLocation2.Name = "lblLocation2"
        Me.lblLocation2.Size = New System.Drawing.Size(140, 24)
        Me.lblLocation2.TabIndex = 69
        Me.lblLocation2.Text = "Location 2"
        Me.lblLocation2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLocation1
        '
        Me.txtLocation1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocation1.Location = New System.Drawing.Point(155, 261)
        Me.txtLocation1.Name = "txtLocation1"
        Me.txtLocation1.Size = New System.Drawing.Size(277, 22)
        Me.txtLocation1.TabIndex = 6
        '
        'lblLocation1
        '
        Me.lblLocation1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLocation1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation1.ForeColor = System.Drawing.Color.Black
        Me.lblLocation1.Location = New System.Drawing.Point(10, 260)
        Me.lblLocation1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLocation1.Name = "lblLocation1"
        Me.lblLocation1.Size = New System.Drawing.Size(140, 24)
        Me.lblLocation1.TabIndex = 67
        Me.lblLocation1.Text = "Location 1"
        Me.lblLocation1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGenerateReport
        '
        Me.btnGenerateReport.BackColor = System.Drawing.Color.SteelBlue
        Me.btnGenerateReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenerateReport.ForeColor = System.Drawing.Color.White
        Me.btnGenerateReport.Location = New System.Drawing.Point(770, 563)
        Me.btnGenerateReport.Name = "btnGenerateReport"
        Me.btnGenerateReport.Size = New System.Drawing.Size(82, 39)
        Me.btnGenerateReport.TabIndex = 36
        Me.btnGenerateReport.Text = "Generate Report"
        Me.btnGenerateReport.UseVisualStyleBackColor = False
        Me.btnGenerateReport.Visible = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(931, 563)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(61, 39)
        Me.btnExit.TabIndex = 37
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.LightBlue
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(6, 568)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(544, 29)
        Me.lblStatus.TabIndex = 110
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatus.Visible = False
        '
        'vaTurn2Data
        '
        Me.vaTurn2Data.AccessibleDescription = "vaTurn2Data, Sheet1, Row 0, Column 0, "
        Me.vaTurn2Data.BackColor = System.Drawing.SystemColors.Control
        Me.vaTurn2Data.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.vaTurn2Data.Location = New System.Drawing.Point(998, 9)
        Me.vaTurn2Data.Name = "vaTurn2Data"
        Me.vaTurn2Data.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vaTurn2Data_Sheet1})
        Me.vaTurn2Data.Size = New System.Drawing.Size(819, 158)
        Me.vaTurn2Data.TabIndex = 74
        Me.vaTurn2Data.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'vaTurn2Data_Sheet1
        '
        Me.vaTurn2Data_Sheet1.Reset()
        Me.vaTurn2Data_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.vaTurn2Data_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaTurn2Data_Sheet1.ColumnCount = 40
        Me.vaTurn2Data_Sheet1.RowCount = 200
        Me.vaTurn2Data_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Time"
        Me.vaTurn2Data_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.LightYellow
        Me.vaTurn2Data_Sheet1.Columns.Get(0).CellType = TextCellType14
        Me.vaTurn2Data_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(0).Label = "Time"
        Me.vaTurn2Data_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(0).Width = 50.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(1).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(2).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(3).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(4).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(5).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(6).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(7).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(8).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(9).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(10).BackColor = System.Drawing.Color.CornflowerBlue
        Me.vaTurn2Data_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(10).Width = 8.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(11).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(12).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(13).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(14).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(15).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(16).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(17).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(18).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(19).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(20).BackColor = System.Drawing.Color.CornflowerBlue
        Me.vaTurn2Data_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(20).Width = 8.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(21).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(22).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(23).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(24).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(25).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(26).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(27).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(28).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(29).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(30).BackColor = System.Drawing.Color.CornflowerBlue
        Me.vaTurn2Data_Sheet1.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(30).Width = 8.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(31).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(32).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(33).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(34).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(35).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(36).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(37).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(37).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(37).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(38).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(38).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(38).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(39).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(39).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(39).Width = 45.0!
        Me.vaTurn2Data_Sheet1.GrayAreaBackColor = System.Drawing.Color.Silver
        Me.vaTurn2Data_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vaTurn2Data_Sheet1.RowHeader.Visible = False
        Me.vaTurn2Data_Sheet1.Rows.Default.Height = 15.0!
        Me.vaTurn2Data_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.ForeColor = System.Drawing.Color.White
        Me.btnExport.Location = New System.Drawing.Point(648, 563)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(61, 39)
        Me.btnExport.TabIndex = 121
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'vaGapData
        '
        Me.vaGapData.AccessibleDescription = "vaGapData, Sheet1, Row 0, Column 0, NB"
        Me.vaGapData.BackColor = System.Drawing.SystemColors.Control
        Me.vaGapData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vaGapData.Location = New System.Drawing.Point(998, 592)
        Me.vaGapData.Name = "vaGapData"
        Me.vaGapData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vaGapData_Sheet1, Me.vaGapData_Sheet2})
        Me.vaGapData.Size = New System.Drawing.Size(819, 184)
        Me.vaGapData.TabIndex = 144
        Me.vaGapData.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'vaGapData_Sheet1
        '
        Me.vaGapData_Sheet1.Reset()
        Me.vaGapData_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.vaGapData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaGapData_Sheet1.ColumnCount = 19
        Me.vaGapData_Sheet1.RowCount = 200
        Me.vaGapData_Sheet1.Cells.Get(0, 0).CellType = TextCellType16
        Me.vaGapData_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet1.Cells.Get(0, 0).Value = "NB"
        Me.vaGapData_Sheet1.Cells.Get(1, 0).CellType = TextCellType18
        Me.vaGapData_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet1.Cells.Get(1, 0).Value = "EB"
        Me.vaGapData_Sheet1.Cells.Get(2, 0).CellType = TextCellType20
        Me.vaGapData_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet1.Cells.Get(2, 0).Value = "SB"
        Me.vaGapData_Sheet1.Cells.Get(3, 0).CellType = TextCellType22
        Me.vaGapData_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet1.Cells.Get(3, 0).Value = "WB"
        Me.vaGapData_Sheet1.Cells.Get(4, 0).CellType = TextCellType24
        Me.vaGapData_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Time"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Veh" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Gap" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Totals"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "2-4"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "4-6"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "32+"
        Me.vaGapData_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.LightYellow
        Me.vaGapData_Sheet1.Columns.Get(0).CellType = TextCellType26
        Me.vaGapData_Sheet1.Columns.Get(0).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(0).Label = "Time"
        Me.vaGapData_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(1).CellType = TextCellType28
        Me.vaGapData_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet1.Columns.Get(1).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(1).Label = "Veh" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"

    End Sub

End Class
