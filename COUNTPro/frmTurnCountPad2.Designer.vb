Partial Class frmTurnCountPad2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTurnCountPad2))
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.diaSaveStudy = New System.Windows.Forms.SaveFileDialog
        Me.frStudyInterval = New System.Windows.Forms.GroupBox
        Me.lblIntWarning = New System.Windows.Forms.Label
        Me.cmbStudyInterval = New System.Windows.Forms.ComboBox
        Me.frTurnData = New System.Windows.Forms.GroupBox
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnReport = New System.Windows.Forms.Button
        Me.btnStartStudy = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.frBanks = New System.Windows.Forms.GroupBox
        Me.chkBank34 = New System.Windows.Forms.CheckBox
        Me.frOptions = New System.Windows.Forms.GroupBox
        Me.chkPeds = New System.Windows.Forms.CheckBox
        Me.chkBikes = New System.Windows.Forms.CheckBox
        Me.chkUTurns = New System.Windows.Forms.CheckBox
        Me.frApproaches = New System.Windows.Forms.GroupBox
        Me.chkWB = New System.Windows.Forms.CheckBox
        Me.chkEB = New System.Windows.Forms.CheckBox
        Me.chkNB = New System.Windows.Forms.CheckBox
        Me.chkSB = New System.Windows.Forms.CheckBox
        Me.vaTurn2Data = New FarPoint.Win.Spread.FpSpread
        Me.vaTurn2Data_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.timUpdateVideo = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.sldrVideo = New System.Windows.Forms.TrackBar
        Me.lblStatus = New System.Windows.Forms.Label
        Me.pnlVideo = New System.Windows.Forms.Panel
        Me.AxVLC1 = New AxAXVLC.AxVLCPlugin2
        Me.btnExit = New System.Windows.Forms.Button
        Me.frStartTime = New System.Windows.Forms.GroupBox
        Me.lblStartSec = New System.Windows.Forms.Label
        Me.lblStartMin = New System.Windows.Forms.Label
        Me.lblStartHr = New System.Windows.Forms.Label
        Me.lblDuration = New System.Windows.Forms.Label
        Me.lblDurationT = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtStartSec = New System.Windows.Forms.TextBox
        Me.txtStartMin = New System.Windows.Forms.TextBox
        Me.txtStartHr = New System.Windows.Forms.TextBox
        Me.lblStartTimeHr = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.frVideoControls = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.sldrZoom = New System.Windows.Forms.TrackBar
        Me.txtZoomFactor = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnPlayPause = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtSetCurPos = New System.Windows.Forms.TextBox
        Me.btnSetCurPos = New System.Windows.Forms.Button
        Me.lblVideoTime = New System.Windows.Forms.Label
        Me.cmdCapture = New System.Windows.Forms.Button
        Me.frPlaybackSpeed = New System.Windows.Forms.GroupBox
        Me.txtPlaybackSpeed = New System.Windows.Forms.TextBox
        Me.lblMax = New System.Windows.Forms.Label
        Me.lblMin = New System.Windows.Forms.Label
        Me.sldrPlaybackSpeed = New System.Windows.Forms.TrackBar
        Me.lblVideoTimeT = New System.Windows.Forms.Label
        Me.lblVideoXofY = New System.Windows.Forms.Label
        Me.lblCurVideoStats = New System.Windows.Forms.Label
        Me.frStudyInterval.SuspendLayout()
        Me.frTurnData.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.frBanks.SuspendLayout()
        Me.frOptions.SuspendLayout()
        Me.frApproaches.SuspendLayout()
        CType(Me.vaTurn2Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaTurn2Data_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldrVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVideo.SuspendLayout()
        CType(Me.AxVLC1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frStartTime.SuspendLayout()
        Me.frVideoControls.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sldrZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.frPlaybackSpeed.SuspendLayout()
        CType(Me.sldrPlaybackSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtFileName
        '
        Me.txtFileName.BackColor = System.Drawing.Color.Black
        Me.txtFileName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.ForeColor = System.Drawing.Color.White
        Me.txtFileName.Location = New System.Drawing.Point(1041, 8)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(456, 20)
        Me.txtFileName.TabIndex = 73
        '
        'frStudyInterval
        '
        Me.frStudyInterval.Controls.Add(Me.lblIntWarning)
        Me.frStudyInterval.Controls.Add(Me.cmbStudyInterval)
        Me.frStudyInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frStudyInterval.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frStudyInterval.Location = New System.Drawing.Point(7, 20)
        Me.frStudyInterval.Name = "frStudyInterval"
        Me.frStudyInterval.Size = New System.Drawing.Size(105, 100)
        Me.frStudyInterval.TabIndex = 47
        Me.frStudyInterval.TabStop = False
        Me.frStudyInterval.Text = "Select Interval"
        '
        'lblIntWarning
        '
        Me.lblIntWarning.BackColor = System.Drawing.Color.DimGray
        Me.lblIntWarning.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntWarning.ForeColor = System.Drawing.Color.White
        Me.lblIntWarning.Location = New System.Drawing.Point(9, 47)
        Me.lblIntWarning.Name = "lblIntWarning"
        Me.lblIntWarning.Size = New System.Drawing.Size(85, 45)
        Me.lblIntWarning.TabIndex = 70
        Me.lblIntWarning.Text = "Note: Changing interval clears all data from grid."
        Me.lblIntWarning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbStudyInterval
        '
        Me.cmbStudyInterval.BackColor = System.Drawing.Color.Black
        Me.cmbStudyInterval.ForeColor = System.Drawing.Color.White
        Me.cmbStudyInterval.FormattingEnabled = True
        Me.cmbStudyInterval.Items.AddRange(New Object() {"1", "5", "15", "30", "60"})
        Me.cmbStudyInterval.Location = New System.Drawing.Point(48, 16)
        Me.cmbStudyInterval.Name = "cmbStudyInterval"
        Me.cmbStudyInterval.Size = New System.Drawing.Size(46, 21)
        Me.cmbStudyInterval.TabIndex = 46
        Me.cmbStudyInterval.Text = "15"
        '
        'frTurnData
        '
        Me.frTurnData.Controls.Add(Me.pnlButtons)
        Me.frTurnData.Controls.Add(Me.frBanks)
        Me.frTurnData.Controls.Add(Me.frOptions)
        Me.frTurnData.Controls.Add(Me.frApproaches)
        Me.frTurnData.Controls.Add(Me.frStudyInterval)
        Me.frTurnData.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTurnData.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frTurnData.Location = New System.Drawing.Point(1041, 298)
        Me.frTurnData.Name = "frTurnData"
        Me.frTurnData.Size = New System.Drawing.Size(548, 176)
        Me.frTurnData.TabIndex = 76
        Me.frTurnData.TabStop = False
        Me.frTurnData.Text = "Turning Movement Study"
        Me.frTurnData.Visible = False
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnReport)
        Me.pnlButtons.Controls.Add(Me.btnStartStudy)
        Me.pnlButtons.Controls.Add(Me.btnExport)
        Me.pnlButtons.Controls.Add(Me.btnSave)
        Me.pnlButtons.Location = New System.Drawing.Point(5, 127)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(530, 40)
        Me.pnlButtons.TabIndex = 67
        '
        'btnReport
        '
        Me.btnReport.BackColor = System.Drawing.Color.Black
        Me.btnReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReport.ForeColor = System.Drawing.Color.White
        Me.btnReport.Location = New System.Drawing.Point(457, 6)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(61, 34)
        Me.btnReport.TabIndex = 65
        Me.btnReport.Text = "Report"
        Me.btnReport.UseVisualStyleBackColor = False
        Me.btnReport.Visible = False
        '
        'btnStartStudy
        '
        Me.btnStartStudy.BackColor = System.Drawing.Color.Black
        Me.btnStartStudy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartStudy.ForeColor = System.Drawing.Color.White
        Me.btnStartStudy.Location = New System.Drawing.Point(3, 3)
        Me.btnStartStudy.Name = "btnStartStudy"
        Me.btnStartStudy.Size = New System.Drawing.Size(61, 33)
        Me.btnStartStudy.TabIndex = 48
        Me.btnStartStudy.Text = "Start"
        Me.btnStartStudy.UseVisualStyleBackColor = False
        Me.btnStartStudy.Visible = False
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.Black
        Me.btnExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.ForeColor = System.Drawing.Color.White
        Me.btnExport.Location = New System.Drawing.Point(352, 6)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(61, 34)
        Me.btnExport.TabIndex = 62
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = False
        Me.btnExport.Visible = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Black
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(99, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(61, 34)
        Me.btnSave.TabIndex = 59
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'frBanks
        '
        Me.frBanks.Controls.Add(Me.chkBank34)
        Me.frBanks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frBanks.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frBanks.Location = New System.Drawing.Point(435, 20)
        Me.frBanks.Name = "frBanks"
        Me.frBanks.Size = New System.Drawing.Size(101, 101)
        Me.frBanks.TabIndex = 64
        Me.frBanks.TabStop = False
        Me.frBanks.Text = "Bank Options"
        '
        'chkBank34
        '
        Me.chkBank34.BackColor = System.Drawing.Color.Black
        Me.chkBank34.ForeColor = System.Drawing.Color.White
        Me.chkBank34.Location = New System.Drawing.Point(6, 17)
        Me.chkBank34.Name = "chkBank34"
        Me.chkBank34.Size = New System.Drawing.Size(83, 23)
        Me.chkBank34.TabIndex = 48
        Me.chkBank34.Text = "Banks 3,4"
        Me.chkBank34.UseVisualStyleBackColor = False
        '
        'frOptions
        '
        Me.frOptions.Controls.Add(Me.chkPeds)
        Me.frOptions.Controls.Add(Me.chkBikes)
        Me.frOptions.Controls.Add(Me.chkUTurns)
        Me.frOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frOptions.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frOptions.Location = New System.Drawing.Point(301, 21)
        Me.frOptions.Name = "frOptions"
        Me.frOptions.Size = New System.Drawing.Size(118, 100)
        Me.frOptions.TabIndex = 63
        Me.frOptions.TabStop = False
        Me.frOptions.Text = "Optional Events;"
        '
        'chkPeds
        '
        Me.chkPeds.BackColor = System.Drawing.Color.Black
        Me.chkPeds.ForeColor = System.Drawing.Color.White
        Me.chkPeds.Location = New System.Drawing.Point(12, 73)
        Me.chkPeds.Name = "chkPeds"
        Me.chkPeds.Size = New System.Drawing.Size(98, 23)
        Me.chkPeds.TabIndex = 47
        Me.chkPeds.Text = "Pedestrians"
        Me.chkPeds.UseVisualStyleBackColor = False
        '
        'chkBikes
        '
        Me.chkBikes.BackColor = System.Drawing.Color.Black
        Me.chkBikes.ForeColor = System.Drawing.Color.White
        Me.chkBikes.Location = New System.Drawing.Point(12, 44)
        Me.chkBikes.Name = "chkBikes"
        Me.chkBikes.Size = New System.Drawing.Size(98, 23)
        Me.chkBikes.TabIndex = 46
        Me.chkBikes.Text = "Bikes"
        Me.chkBikes.UseVisualStyleBackColor = False
        '
        'chkUTurns
        '
        Me.chkUTurns.BackColor = System.Drawing.Color.Black
        Me.chkUTurns.ForeColor = System.Drawing.Color.White
        Me.chkUTurns.Location = New System.Drawing.Point(12, 16)
        Me.chkUTurns.Name = "chkUTurns"
        Me.chkUTurns.Size = New System.Drawing.Size(98, 23)
        Me.chkUTurns.TabIndex = 45
        Me.chkUTurns.Text = "U-Turns"
        Me.chkUTurns.UseVisualStyleBackColor = False
        '
        'frApproaches
        '
        Me.frApproaches.Controls.Add(Me.chkWB)
        Me.frApproaches.Controls.Add(Me.chkEB)
        Me.frApproaches.Controls.Add(Me.chkNB)
        Me.frApproaches.Controls.Add(Me.chkSB)
        Me.frApproaches.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frApproaches.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frApproaches.Location = New System.Drawing.Point(128, 21)
        Me.frApproaches.Name = "frApproaches"
        Me.frApproaches.Size = New System.Drawing.Size(158, 100)
        Me.frApproaches.TabIndex = 44
        Me.frApproaches.TabStop = False
        Me.frApproaches.Text = "Select Approaches"
        '
        'chkWB
        '
        Me.chkWB.BackColor = System.Drawing.Color.Black
        Me.chkWB.ForeColor = System.Drawing.Color.White
        Me.chkWB.Location = New System.Drawing.Point(100, 44)
        Me.chkWB.Name = "chkWB"
        Me.chkWB.Size = New System.Drawing.Size(48, 23)
        Me.chkWB.TabIndex = 47
        Me.chkWB.Text = "WB"
        Me.chkWB.UseVisualStyleBackColor = False
        '
        'chkEB
        '
        Me.chkEB.BackColor = System.Drawing.Color.Black
        Me.chkEB.ForeColor = System.Drawing.Color.White
        Me.chkEB.Location = New System.Drawing.Point(6, 44)
        Me.chkEB.Name = "chkEB"
        Me.chkEB.Size = New System.Drawing.Size(48, 23)
        Me.chkEB.TabIndex = 46
        Me.chkEB.Text = "EB"
        Me.chkEB.UseVisualStyleBackColor = False
        '
        'chkNB
        '
        Me.chkNB.BackColor = System.Drawing.Color.Black
        Me.chkNB.ForeColor = System.Drawing.Color.White
        Me.chkNB.Location = New System.Drawing.Point(56, 69)
        Me.chkNB.Name = "chkNB"
        Me.chkNB.Size = New System.Drawing.Size(48, 23)
        Me.chkNB.TabIndex = 45
        Me.chkNB.Text = "NB"
        Me.chkNB.UseVisualStyleBackColor = False
        '
        'chkSB
        '
        Me.chkSB.BackColor = System.Drawing.Color.Black
        Me.chkSB.ForeColor = System.Drawing.Color.White
        Me.chkSB.Location = New System.Drawing.Point(56, 16)
        Me.chkSB.Name = "chkSB"
        Me.chkSB.Size = New System.Drawing.Size(48, 23)
        Me.chkSB.TabIndex = 44
        Me.chkSB.Text = "SB"
        Me.chkSB.UseVisualStyleBackColor = False
        '
        'vaTurn2Data
        '
        Me.vaTurn2Data.AccessibleDescription = "vaTurn2Data, Sheet1, Row 0, Column 0, "
        Me.vaTurn2Data.BackColor = System.Drawing.SystemColors.Control
        Me.vaTurn2Data.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.vaTurn2Data.Location = New System.Drawing.Point(4, 634)
        Me.vaTurn2Data.Name = "vaTurn2Data"
        Me.vaTurn2Data.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vaTurn2Data_Sheet1})
        Me.vaTurn2Data.Size = New System.Drawing.Size(1028, 398)
        Me.vaTurn2Data.TabIndex = 39
        Me.vaTurn2Data.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vaTurn2Data.Visible = False
        '
        'vaTurn2Data_Sheet1
        '
        Me.vaTurn2Data_Sheet1.Reset()
        Me.vaTurn2Data_Sheet1.SheetName = "Sheet1"
        Me.vaTurn2Data_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaTurn2Data_Sheet1.ColumnCount = 40
        Me.vaTurn2Data_Sheet1.RowCount = 200
        Me.vaTurn2Data_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Time"
        Me.vaTurn2Data_Sheet1.ColumnHeader.Rows.Get(0).Height = 30.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.Black
        Me.vaTurn2Data_Sheet1.Columns.Get(0).CellType = TextCellType2
        Me.vaTurn2Data_Sheet1.Columns.Get(0).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(0).Label = "Time"
        Me.vaTurn2Data_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(0).Width = 50.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(1).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(1).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(2).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(2).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(3).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(3).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(4).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(4).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(5).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(5).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(6).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(6).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(7).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(7).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(8).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(8).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(9).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(9).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(9).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(10).BackColor = System.Drawing.Color.Black
        Me.vaTurn2Data_Sheet1.Columns.Get(10).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(10).Width = 8.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(11).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(11).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(11).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(12).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(12).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(12).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(13).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(13).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(13).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(14).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(14).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(14).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(15).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(15).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(15).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(16).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(16).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(16).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(17).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(17).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(17).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(18).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(18).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(18).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(19).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(19).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(19).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(20).BackColor = System.Drawing.Color.Black
        Me.vaTurn2Data_Sheet1.Columns.Get(20).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(20).Width = 8.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(21).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(21).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(21).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(22).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(22).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(22).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(23).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(23).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(23).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(24).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(24).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(24).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(25).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(25).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(25).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(26).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(26).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(26).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(27).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(27).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(27).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(28).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(28).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(28).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(29).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(29).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(29).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(30).BackColor = System.Drawing.Color.Black
        Me.vaTurn2Data_Sheet1.Columns.Get(30).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(30).Width = 8.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(31).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(31).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(31).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(32).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(32).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(32).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(33).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(33).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(33).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(34).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(34).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(34).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(35).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(35).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(35).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(36).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(36).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(36).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(37).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(37).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(37).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(37).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(37).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(38).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(38).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(38).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(38).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(38).Width = 45.0!
        Me.vaTurn2Data_Sheet1.Columns.Get(39).BackColor = System.Drawing.Color.DimGray
        Me.vaTurn2Data_Sheet1.Columns.Get(39).ForeColor = System.Drawing.Color.White
        Me.vaTurn2Data_Sheet1.Columns.Get(39).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(39).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaTurn2Data_Sheet1.Columns.Get(39).Width = 45.0!
        Me.vaTurn2Data_Sheet1.GrayAreaBackColor = System.Drawing.Color.Silver
        Me.vaTurn2Data_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vaTurn2Data_Sheet1.RowHeader.Visible = False
        Me.vaTurn2Data_Sheet1.Rows.Default.Height = 15.0!
        Me.vaTurn2Data_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'timUpdateVideo
        '
        Me.timUpdateVideo.Interval = 250
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'sldrVideo
        '
        Me.sldrVideo.AutoSize = False
        Me.sldrVideo.BackColor = System.Drawing.Color.Black
        Me.sldrVideo.Location = New System.Drawing.Point(4, 608)
        Me.sldrVideo.Name = "sldrVideo"
        Me.sldrVideo.Size = New System.Drawing.Size(1030, 20)
        Me.sldrVideo.TabIndex = 78
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Black
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(1041, 491)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(550, 20)
        Me.lblStatus.TabIndex = 79
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlVideo
        '
        Me.pnlVideo.AutoScroll = True
        Me.pnlVideo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlVideo.Controls.Add(Me.AxVLC1)
        Me.pnlVideo.Location = New System.Drawing.Point(4, 4)
        Me.pnlVideo.Name = "pnlVideo"
        Me.pnlVideo.Size = New System.Drawing.Size(1030, 598)
        Me.pnlVideo.TabIndex = 75
        '
        'AxVLC1
        '
        Me.AxVLC1.Enabled = True
        Me.AxVLC1.Location = New System.Drawing.Point(3, 4)
        Me.AxVLC1.Name = "AxVLC1"
        Me.AxVLC1.OcxState = CType(resources.GetObject("AxVLC1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxVLC1.Size = New System.Drawing.Size(1018, 591)
        Me.AxVLC1.TabIndex = 1
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Black
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(1523, 528)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(59, 34)
        Me.btnExit.TabIndex = 74
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'frStartTime
        '
        Me.frStartTime.BackColor = System.Drawing.Color.DimGray
        Me.frStartTime.Controls.Add(Me.lblStartSec)
        Me.frStartTime.Controls.Add(Me.lblStartMin)
        Me.frStartTime.Controls.Add(Me.lblStartHr)
        Me.frStartTime.Controls.Add(Me.lblDuration)
        Me.frStartTime.Controls.Add(Me.lblDurationT)
        Me.frStartTime.Controls.Add(Me.Label3)
        Me.frStartTime.Controls.Add(Me.txtStartSec)
        Me.frStartTime.Controls.Add(Me.txtStartMin)
        Me.frStartTime.Controls.Add(Me.txtStartHr)
        Me.frStartTime.Controls.Add(Me.lblStartTimeHr)
        Me.frStartTime.Controls.Add(Me.DateTimePicker1)
        Me.frStartTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frStartTime.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frStartTime.Location = New System.Drawing.Point(1041, 34)
        Me.frStartTime.Name = "frStartTime"
        Me.frStartTime.Size = New System.Drawing.Size(148, 126)
        Me.frStartTime.TabIndex = 102
        Me.frStartTime.TabStop = False
        Me.frStartTime.Text = "Video Start Date/Time"
        Me.frStartTime.Visible = False
        '
        'lblStartSec
        '
        Me.lblStartSec.BackColor = System.Drawing.Color.Black
        Me.lblStartSec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartSec.ForeColor = System.Drawing.Color.White
        Me.lblStartSec.Location = New System.Drawing.Point(103, 74)
        Me.lblStartSec.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStartSec.Name = "lblStartSec"
        Me.lblStartSec.Size = New System.Drawing.Size(34, 13)
        Me.lblStartSec.TabIndex = 56
        Me.lblStartSec.Text = "Sec"
        Me.lblStartSec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStartMin
        '
        Me.lblStartMin.BackColor = System.Drawing.Color.Black
        Me.lblStartMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartMin.ForeColor = System.Drawing.Color.White
        Me.lblStartMin.Location = New System.Drawing.Point(54, 74)
        Me.lblStartMin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStartMin.Name = "lblStartMin"
        Me.lblStartMin.Size = New System.Drawing.Size(34, 13)
        Me.lblStartMin.TabIndex = 55
        Me.lblStartMin.Text = "Min"
        Me.lblStartMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStartHr
        '
        Me.lblStartHr.BackColor = System.Drawing.Color.Black
        Me.lblStartHr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartHr.ForeColor = System.Drawing.Color.White
        Me.lblStartHr.Location = New System.Drawing.Point(8, 74)
        Me.lblStartHr.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStartHr.Name = "lblStartHr"
        Me.lblStartHr.Size = New System.Drawing.Size(34, 13)
        Me.lblStartHr.TabIndex = 54
        Me.lblStartHr.Text = "Hr"
        Me.lblStartHr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDuration
        '
        Me.lblDuration.BackColor = System.Drawing.Color.Silver
        Me.lblDuration.ForeColor = System.Drawing.Color.Black
        Me.lblDuration.Location = New System.Drawing.Point(72, 97)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.Size = New System.Drawing.Size(63, 17)
        Me.lblDuration.TabIndex = 53
        Me.lblDuration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDurationT
        '
        Me.lblDurationT.BackColor = System.Drawing.Color.Black
        Me.lblDurationT.ForeColor = System.Drawing.Color.White
        Me.lblDurationT.Location = New System.Drawing.Point(8, 97)
        Me.lblDurationT.Name = "lblDurationT"
        Me.lblDurationT.Size = New System.Drawing.Size(63, 17)
        Me.lblDurationT.TabIndex = 52
        Me.lblDurationT.Text = "Duration"
        Me.lblDurationT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DimGray
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(91, 46)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 26)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = ":"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtStartSec
        '
        Me.txtStartSec.BackColor = System.Drawing.Color.White
        Me.txtStartSec.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartSec.Location = New System.Drawing.Point(103, 46)
        Me.txtStartSec.Margin = New System.Windows.Forms.Padding(2)
        Me.txtStartSec.Name = "txtStartSec"
        Me.txtStartSec.Size = New System.Drawing.Size(34, 26)
        Me.txtStartSec.TabIndex = 3
        Me.txtStartSec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStartMin
        '
        Me.txtStartMin.BackColor = System.Drawing.Color.White
        Me.txtStartMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartMin.Location = New System.Drawing.Point(54, 46)
        Me.txtStartMin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtStartMin.Name = "txtStartMin"
        Me.txtStartMin.Size = New System.Drawing.Size(34, 26)
        Me.txtStartMin.TabIndex = 2
        Me.txtStartMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStartHr
        '
        Me.txtStartHr.BackColor = System.Drawing.Color.White
        Me.txtStartHr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartHr.Location = New System.Drawing.Point(8, 46)
        Me.txtStartHr.Margin = New System.Windows.Forms.Padding(2)
        Me.txtStartHr.Name = "txtStartHr"
        Me.txtStartHr.Size = New System.Drawing.Size(34, 26)
        Me.txtStartHr.TabIndex = 1
        Me.txtStartHr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStartTimeHr
        '
        Me.lblStartTimeHr.BackColor = System.Drawing.Color.DimGray
        Me.lblStartTimeHr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTimeHr.ForeColor = System.Drawing.Color.White
        Me.lblStartTimeHr.Location = New System.Drawing.Point(43, 46)
        Me.lblStartTimeHr.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStartTimeHr.Name = "lblStartTimeHr"
        Me.lblStartTimeHr.Size = New System.Drawing.Size(11, 26)
        Me.lblStartTimeHr.TabIndex = 44
        Me.lblStartTimeHr.Text = ":"
        Me.lblStartTimeHr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.CustomFormat = "MM/dd/yy"
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(6, 19)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(127, 22)
        Me.DateTimePicker1.TabIndex = 42
        Me.DateTimePicker1.Value = New Date(2011, 3, 8, 0, 0, 0, 0)
        '
        'frVideoControls
        '
        Me.frVideoControls.Controls.Add(Me.GroupBox1)
        Me.frVideoControls.Controls.Add(Me.btnPlayPause)
        Me.frVideoControls.Controls.Add(Me.btnReset)
        Me.frVideoControls.Controls.Add(Me.GroupBox2)
        Me.frVideoControls.Controls.Add(Me.lblVideoTime)
        Me.frVideoControls.Controls.Add(Me.cmdCapture)
        Me.frVideoControls.Controls.Add(Me.frPlaybackSpeed)
        Me.frVideoControls.Controls.Add(Me.lblVideoTimeT)
        Me.frVideoControls.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frVideoControls.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frVideoControls.Location = New System.Drawing.Point(1040, 166)
        Me.frVideoControls.Name = "frVideoControls"
        Me.frVideoControls.Size = New System.Drawing.Size(548, 126)
        Me.frVideoControls.TabIndex = 105
        Me.frVideoControls.TabStop = False
        Me.frVideoControls.Text = "Video Controls"
        Me.frVideoControls.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.sldrZoom)
        Me.GroupBox1.Controls.Add(Me.txtZoomFactor)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.GroupBox1.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(85, 102)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zoom"
        '
        'sldrZoom
        '
        Me.sldrZoom.BackColor = System.Drawing.Color.Black
        Me.sldrZoom.LargeChange = 1
        Me.sldrZoom.Location = New System.Drawing.Point(6, 13)
        Me.sldrZoom.Maximum = 30
        Me.sldrZoom.Minimum = 10
        Me.sldrZoom.Name = "sldrZoom"
        Me.sldrZoom.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.sldrZoom.Size = New System.Drawing.Size(45, 77)
        Me.sldrZoom.TabIndex = 27
        Me.sldrZoom.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.sldrZoom.Value = 10
        '
        'txtZoomFactor
        '
        Me.txtZoomFactor.BackColor = System.Drawing.Color.Black
        Me.txtZoomFactor.ForeColor = System.Drawing.Color.White
        Me.txtZoomFactor.Location = New System.Drawing.Point(54, 45)
        Me.txtZoomFactor.Margin = New System.Windows.Forms.Padding(2)
        Me.txtZoomFactor.Name = "txtZoomFactor"
        Me.txtZoomFactor.Size = New System.Drawing.Size(25, 20)
        Me.txtZoomFactor.TabIndex = 37
        Me.txtZoomFactor.Text = "1"
        Me.txtZoomFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(56, 79)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(56, 13)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "3"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPlayPause
        '
        Me.btnPlayPause.BackColor = System.Drawing.Color.Gray
        Me.btnPlayPause.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayPause.ForeColor = System.Drawing.Color.White
        Me.btnPlayPause.Location = New System.Drawing.Point(310, 94)
        Me.btnPlayPause.Name = "btnPlayPause"
        Me.btnPlayPause.Size = New System.Drawing.Size(64, 24)
        Me.btnPlayPause.TabIndex = 55
        Me.btnPlayPause.Text = "PLAY"
        Me.btnPlayPause.UseVisualStyleBackColor = False
        Me.btnPlayPause.Visible = False
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.Color.Black
        Me.btnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.ForeColor = System.Drawing.Color.White
        Me.btnReset.Location = New System.Drawing.Point(239, 21)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(62, 34)
        Me.btnReset.TabIndex = 57
        Me.btnReset.Text = "RESET"
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSetCurPos)
        Me.GroupBox2.Controls.Add(Me.btnSetCurPos)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.GroupBox2.Location = New System.Drawing.Point(388, 71)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(154, 49)
        Me.GroupBox2.TabIndex = 69
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Go To:"
        '
        'txtSetCurPos
        '
        Me.txtSetCurPos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSetCurPos.BackColor = System.Drawing.Color.Black
        Me.txtSetCurPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetCurPos.ForeColor = System.Drawing.Color.White
        Me.txtSetCurPos.Location = New System.Drawing.Point(4, 15)
        Me.txtSetCurPos.Name = "txtSetCurPos"
        Me.txtSetCurPos.Size = New System.Drawing.Size(85, 26)
        Me.txtSetCurPos.TabIndex = 20
        Me.txtSetCurPos.Text = "00:00:00"
        Me.txtSetCurPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSetCurPos
        '
        Me.btnSetCurPos.BackColor = System.Drawing.Color.Black
        Me.btnSetCurPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetCurPos.ForeColor = System.Drawing.Color.White
        Me.btnSetCurPos.Location = New System.Drawing.Point(95, 15)
        Me.btnSetCurPos.Name = "btnSetCurPos"
        Me.btnSetCurPos.Size = New System.Drawing.Size(53, 26)
        Me.btnSetCurPos.TabIndex = 22
        Me.btnSetCurPos.Text = "GO"
        Me.btnSetCurPos.UseVisualStyleBackColor = False
        '
        'lblVideoTime
        '
        Me.lblVideoTime.BackColor = System.Drawing.Color.Silver
        Me.lblVideoTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVideoTime.ForeColor = System.Drawing.Color.Black
        Me.lblVideoTime.Location = New System.Drawing.Point(390, 37)
        Me.lblVideoTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblVideoTime.Name = "lblVideoTime"
        Me.lblVideoTime.Size = New System.Drawing.Size(149, 28)
        Me.lblVideoTime.TabIndex = 67
        Me.lblVideoTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdCapture
        '
        Me.cmdCapture.BackColor = System.Drawing.Color.Gray
        Me.cmdCapture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCapture.ForeColor = System.Drawing.Color.White
        Me.cmdCapture.Location = New System.Drawing.Point(237, 94)
        Me.cmdCapture.Name = "cmdCapture"
        Me.cmdCapture.Size = New System.Drawing.Size(64, 24)
        Me.cmdCapture.TabIndex = 58
        Me.cmdCapture.Text = "Capture "
        Me.cmdCapture.UseVisualStyleBackColor = False
        Me.cmdCapture.Visible = False
        '
        'frPlaybackSpeed
        '
        Me.frPlaybackSpeed.Controls.Add(Me.txtPlaybackSpeed)
        Me.frPlaybackSpeed.Controls.Add(Me.lblMax)
        Me.frPlaybackSpeed.Controls.Add(Me.lblMin)
        Me.frPlaybackSpeed.Controls.Add(Me.sldrPlaybackSpeed)
        Me.frPlaybackSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPlaybackSpeed.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frPlaybackSpeed.Location = New System.Drawing.Point(97, 18)
        Me.frPlaybackSpeed.Name = "frPlaybackSpeed"
        Me.frPlaybackSpeed.Size = New System.Drawing.Size(134, 102)
        Me.frPlaybackSpeed.TabIndex = 60
        Me.frPlaybackSpeed.TabStop = False
        Me.frPlaybackSpeed.Text = "Playback Speed"
        '
        'txtPlaybackSpeed
        '
        Me.txtPlaybackSpeed.BackColor = System.Drawing.Color.Black
        Me.txtPlaybackSpeed.ForeColor = System.Drawing.Color.White
        Me.txtPlaybackSpeed.Location = New System.Drawing.Point(38, 76)
        Me.txtPlaybackSpeed.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPlaybackSpeed.Name = "txtPlaybackSpeed"
        Me.txtPlaybackSpeed.Size = New System.Drawing.Size(48, 20)
        Me.txtPlaybackSpeed.TabIndex = 36
        Me.txtPlaybackSpeed.Text = "1x"
        Me.txtPlaybackSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMax
        '
        Me.lblMax.BackColor = System.Drawing.Color.Black
        Me.lblMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMax.ForeColor = System.Drawing.Color.White
        Me.lblMax.Location = New System.Drawing.Point(96, 81)
        Me.lblMax.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMax.Name = "lblMax"
        Me.lblMax.Size = New System.Drawing.Size(30, 13)
        Me.lblMax.TabIndex = 35
        Me.lblMax.Text = "20"
        Me.lblMax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMin
        '
        Me.lblMin.BackColor = System.Drawing.Color.Black
        Me.lblMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMin.ForeColor = System.Drawing.Color.White
        Me.lblMin.Location = New System.Drawing.Point(5, 79)
        Me.lblMin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(23, 13)
        Me.lblMin.TabIndex = 34
        Me.lblMin.Text = "1"
        Me.lblMin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sldrPlaybackSpeed
        '
        Me.sldrPlaybackSpeed.BackColor = System.Drawing.Color.Black
        Me.sldrPlaybackSpeed.LargeChange = 1
        Me.sldrPlaybackSpeed.Location = New System.Drawing.Point(5, 14)
        Me.sldrPlaybackSpeed.Margin = New System.Windows.Forms.Padding(2)
        Me.sldrPlaybackSpeed.Maximum = 40
        Me.sldrPlaybackSpeed.Minimum = 1
        Me.sldrPlaybackSpeed.Name = "sldrPlaybackSpeed"
        Me.sldrPlaybackSpeed.Size = New System.Drawing.Size(121, 45)
        Me.sldrPlaybackSpeed.TabIndex = 33
        Me.sldrPlaybackSpeed.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.sldrPlaybackSpeed.Value = 2
        '
        'lblVideoTimeT
        '
        Me.lblVideoTimeT.BackColor = System.Drawing.Color.Black
        Me.lblVideoTimeT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVideoTimeT.ForeColor = System.Drawing.Color.White
        Me.lblVideoTimeT.Location = New System.Drawing.Point(390, 16)
        Me.lblVideoTimeT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblVideoTimeT.Name = "lblVideoTimeT"
        Me.lblVideoTimeT.Size = New System.Drawing.Size(149, 21)
        Me.lblVideoTimeT.TabIndex = 66
        Me.lblVideoTimeT.Text = "Video Time"
        Me.lblVideoTimeT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVideoXofY
        '
        Me.lblVideoXofY.BackColor = System.Drawing.Color.Black
        Me.lblVideoXofY.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVideoXofY.ForeColor = System.Drawing.Color.White
        Me.lblVideoXofY.Location = New System.Drawing.Point(1503, 8)
        Me.lblVideoXofY.Name = "lblVideoXofY"
        Me.lblVideoXofY.Size = New System.Drawing.Size(79, 20)
        Me.lblVideoXofY.TabIndex = 124
        Me.lblVideoXofY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVideoXofY.Visible = False
        '
        'lblCurVideoStats
        '
        Me.lblCurVideoStats.BackColor = System.Drawing.Color.Black
        Me.lblCurVideoStats.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurVideoStats.ForeColor = System.Drawing.Color.White
        Me.lblCurVideoStats.Location = New System.Drawing.Point(1195, 43)
        Me.lblCurVideoStats.Name = "lblCurVideoStats"
        Me.lblCurVideoStats.Size = New System.Drawing.Size(302, 20)
        Me.lblCurVideoStats.TabIndex = 125
        Me.lblCurVideoStats.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmTurnCountPad2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1588, 865)
        Me.Controls.Add(Me.lblCurVideoStats)
        Me.Controls.Add(Me.lblVideoXofY)
        Me.Controls.Add(Me.frVideoControls)
        Me.Controls.Add(Me.frStartTime)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.frTurnData)
        Me.Controls.Add(Me.vaTurn2Data)
        Me.Controls.Add(Me.sldrVideo)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pnlVideo)
        Me.Controls.Add(Me.btnExit)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmTurnCountPad2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Turning Movement Module - Cars, Trucks by Movement; Peds and Bikes by Approac" & _
            "h "
        Me.frStudyInterval.ResumeLayout(False)
        Me.frTurnData.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.frBanks.ResumeLayout(False)
        Me.frOptions.ResumeLayout(False)
        Me.frApproaches.ResumeLayout(False)
        CType(Me.vaTurn2Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaTurn2Data_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldrVideo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVideo.ResumeLayout(False)
        CType(Me.AxVLC1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frStartTime.ResumeLayout(False)
        Me.frStartTime.PerformLayout()
        Me.frVideoControls.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sldrZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.frPlaybackSpeed.ResumeLayout(False)
        Me.frPlaybackSpeed.PerformLayout()
        CType(Me.sldrPlaybackSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
