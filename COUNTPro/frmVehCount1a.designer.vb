Partial Class frmVehCount1a
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVehCount1a))
        Me.txtSetCurPos = New System.Windows.Forms.TextBox
        Me.vaVehCountData_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.lblStartSec = New System.Windows.Forms.Label
        Me.lblStartMin = New System.Windows.Forms.Label
        Me.lblKeyCode = New System.Windows.Forms.Label
        Me.frApproaches = New System.Windows.Forms.GroupBox
        Me.lblAppr2 = New System.Windows.Forms.Label
        Me.cmbAppr2 = New System.Windows.Forms.ComboBox
        Me.lblAppr1 = New System.Windows.Forms.Label
        Me.cmbAppr1 = New System.Windows.Forms.ComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.frStudyInterval = New System.Windows.Forms.GroupBox
        Me.lblIntWarning = New System.Windows.Forms.Label
        Me.cmbStudyInterval = New System.Windows.Forms.ComboBox
        Me.btnStartStudy = New System.Windows.Forms.Button
        Me.vaVehCountData = New FarPoint.Win.Spread.FpSpread
        Me.lblStartHr = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.timUpdateVideo = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.sldrVideo = New System.Windows.Forms.TrackBar
        Me.AxVLC = New AxAXVLC.AxVLCPlugin2
        Me.lblDuration = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtStartSec = New System.Windows.Forms.TextBox
        Me.btnReport = New System.Windows.Forms.Button
        Me.lblDurationT = New System.Windows.Forms.Label
        Me.txtStartMin = New System.Windows.Forms.TextBox
        Me.frStartTime = New System.Windows.Forms.GroupBox
        Me.txtStartHr = New System.Windows.Forms.TextBox
        Me.lblStartTimeHr = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.sldrZoom = New System.Windows.Forms.TrackBar
        Me.lstVehClasses = New System.Windows.Forms.ListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSetCurPos = New System.Windows.Forms.Button
        Me.txtZoomFactor = New System.Windows.Forms.TextBox
        Me.btnReset = New System.Windows.Forms.Button
        Me.lblVideoTime = New System.Windows.Forms.Label
        Me.cmdCapture = New System.Windows.Forms.Button
        Me.btnPlayPause = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.diaSaveStudy = New System.Windows.Forms.SaveFileDialog
        Me.frVideoControls = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.frPlaybackSpeed = New System.Windows.Forms.GroupBox
        Me.txtPlaybackSpeed = New System.Windows.Forms.TextBox
        Me.lblMax = New System.Windows.Forms.Label
        Me.lblMin = New System.Windows.Forms.Label
        Me.sldrPlaybackSpeed = New System.Windows.Forms.TrackBar
        Me.lblVideoTimeT = New System.Windows.Forms.Label
        Me.lblCurrentTemplate = New System.Windows.Forms.Label
        Me.frCurrentTemplate = New System.Windows.Forms.GroupBox
        Me.frVehCountData = New System.Windows.Forms.GroupBox
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnExport = New System.Windows.Forms.Button
        Me.frClassList = New System.Windows.Forms.GroupBox
        Me.frNumLanesPerAppr = New System.Windows.Forms.GroupBox
        Me.cmbNumLanesPerAppr = New System.Windows.Forms.ComboBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.pnlVideo = New System.Windows.Forms.Panel
        Me.lblVideoXofY = New System.Windows.Forms.Label
        CType(Me.vaVehCountData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frApproaches.SuspendLayout()
        Me.frStudyInterval.SuspendLayout()
        CType(Me.vaVehCountData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldrVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxVLC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frStartTime.SuspendLayout()
        CType(Me.sldrZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.frVideoControls.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.frPlaybackSpeed.SuspendLayout()
        CType(Me.sldrPlaybackSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frCurrentTemplate.SuspendLayout()
        Me.frVehCountData.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.frClassList.SuspendLayout()
        Me.frNumLanesPerAppr.SuspendLayout()
        Me.pnlVideo.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSetCurPos
        '
        Me.txtSetCurPos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSetCurPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetCurPos.Location = New System.Drawing.Point(4, 15)
        Me.txtSetCurPos.Name = "txtSetCurPos"
        Me.txtSetCurPos.Size = New System.Drawing.Size(85, 26)
        Me.txtSetCurPos.TabIndex = 20
        Me.txtSetCurPos.Text = "00:00:00"
        Me.txtSetCurPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'vaVehCountData_Sheet1
        '
        Me.vaVehCountData_Sheet1.Reset()
        Me.vaVehCountData_Sheet1.SheetName = "Sheet1"
        Me.vaVehCountData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaVehCountData_Sheet1.ColumnCount = 40
        Me.vaVehCountData_Sheet1.RowCount = 200
        Me.vaVehCountData_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaVehCountData_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Time"
        Me.vaVehCountData_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaVehCountData_Sheet1.ColumnHeader.Rows.Get(0).Height = 50.0!
        Me.vaVehCountData_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.LightYellow
        Me.vaVehCountData_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.vaVehCountData_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(0).Label = "Time"
        Me.vaVehCountData_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(0).Width = 50.0!
        Me.vaVehCountData_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(1).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(2).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(3).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(4).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(5).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(6).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(7).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(8).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(9).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(10).BackColor = System.Drawing.Color.CornflowerBlue
        Me.vaVehCountData_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(10).Width = 8.0!
        Me.vaVehCountData_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(11).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(12).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(13).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(14).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(15).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(16).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(17).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(18).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(19).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(20).BackColor = System.Drawing.Color.CornflowerBlue
        Me.vaVehCountData_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(20).Width = 8.0!
        Me.vaVehCountData_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(21).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(22).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(23).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(24).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(25).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(26).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(27).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(28).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(29).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(30).BackColor = System.Drawing.Color.CornflowerBlue
        Me.vaVehCountData_Sheet1.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(30).Width = 8.0!
        Me.vaVehCountData_Sheet1.Columns.Get(31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(31).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(32).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(33).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(34).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(35).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(36).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(37).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(37).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(37).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(38).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(38).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(38).Width = 40.0!
        Me.vaVehCountData_Sheet1.Columns.Get(39).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(39).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaVehCountData_Sheet1.Columns.Get(39).Width = 40.0!
        Me.vaVehCountData_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vaVehCountData_Sheet1.RowHeader.Visible = False
        Me.vaVehCountData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblStartSec
        '
        Me.lblStartSec.BackColor = System.Drawing.Color.CornflowerBlue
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
        Me.lblStartMin.BackColor = System.Drawing.Color.CornflowerBlue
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
        'lblKeyCode
        '
        Me.lblKeyCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKeyCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeyCode.ForeColor = System.Drawing.Color.Black
        Me.lblKeyCode.Location = New System.Drawing.Point(500, 8)
        Me.lblKeyCode.Name = "lblKeyCode"
        Me.lblKeyCode.Size = New System.Drawing.Size(31, 24)
        Me.lblKeyCode.TabIndex = 85
        Me.lblKeyCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblKeyCode.Visible = False
        '
        'frApproaches
        '
        Me.frApproaches.Controls.Add(Me.lblAppr2)
        Me.frApproaches.Controls.Add(Me.cmbAppr2)
        Me.frApproaches.Controls.Add(Me.lblAppr1)
        Me.frApproaches.Controls.Add(Me.cmbAppr1)
        Me.frApproaches.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frApproaches.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frApproaches.Location = New System.Drawing.Point(114, 75)
        Me.frApproaches.Name = "frApproaches"
        Me.frApproaches.Size = New System.Drawing.Size(153, 130)
        Me.frApproaches.TabIndex = 44
        Me.frApproaches.TabStop = False
        Me.frApproaches.Text = "Select Approaches"
        '
        'lblAppr2
        '
        Me.lblAppr2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblAppr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppr2.ForeColor = System.Drawing.Color.White
        Me.lblAppr2.Location = New System.Drawing.Point(83, 20)
        Me.lblAppr2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAppr2.Name = "lblAppr2"
        Me.lblAppr2.Size = New System.Drawing.Size(65, 21)
        Me.lblAppr2.TabIndex = 69
        Me.lblAppr2.Text = "Appr 2"
        Me.lblAppr2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbAppr2
        '
        Me.cmbAppr2.FormattingEnabled = True
        Me.cmbAppr2.Items.AddRange(New Object() {"None", "NB", "SB", "EB", "WB"})
        Me.cmbAppr2.Location = New System.Drawing.Point(82, 44)
        Me.cmbAppr2.Name = "cmbAppr2"
        Me.cmbAppr2.Size = New System.Drawing.Size(65, 21)
        Me.cmbAppr2.TabIndex = 68
        Me.cmbAppr2.Text = "None"
        '
        'lblAppr1
        '
        Me.lblAppr1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblAppr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppr1.ForeColor = System.Drawing.Color.White
        Me.lblAppr1.Location = New System.Drawing.Point(5, 20)
        Me.lblAppr1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAppr1.Name = "lblAppr1"
        Me.lblAppr1.Size = New System.Drawing.Size(65, 21)
        Me.lblAppr1.TabIndex = 67
        Me.lblAppr1.Text = "Appr 1"
        Me.lblAppr1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbAppr1
        '
        Me.cmbAppr1.FormattingEnabled = True
        Me.cmbAppr1.Items.AddRange(New Object() {"None", "NB", "SB", "EB", "WB"})
        Me.cmbAppr1.Location = New System.Drawing.Point(6, 44)
        Me.cmbAppr1.Name = "cmbAppr1"
        Me.cmbAppr1.Size = New System.Drawing.Size(65, 21)
        Me.cmbAppr1.TabIndex = 48
        Me.cmbAppr1.Text = "None"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Teal
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(105, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(61, 34)
        Me.btnSave.TabIndex = 59
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'frStudyInterval
        '
        Me.frStudyInterval.Controls.Add(Me.lblIntWarning)
        Me.frStudyInterval.Controls.Add(Me.cmbStudyInterval)
        Me.frStudyInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frStudyInterval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frStudyInterval.Location = New System.Drawing.Point(8, 75)
        Me.frStudyInterval.Name = "frStudyInterval"
        Me.frStudyInterval.Size = New System.Drawing.Size(89, 130)
        Me.frStudyInterval.TabIndex = 47
        Me.frStudyInterval.TabStop = False
        Me.frStudyInterval.Text = "Interval"
        '
        'lblIntWarning
        '
        Me.lblIntWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblIntWarning.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntWarning.ForeColor = System.Drawing.Color.Black
        Me.lblIntWarning.Location = New System.Drawing.Point(9, 47)
        Me.lblIntWarning.Name = "lblIntWarning"
        Me.lblIntWarning.Size = New System.Drawing.Size(72, 45)
        Me.lblIntWarning.TabIndex = 70
        Me.lblIntWarning.Text = "Note: Changing interval clears data from grid."
        Me.lblIntWarning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbStudyInterval
        '
        Me.cmbStudyInterval.FormattingEnabled = True
        Me.cmbStudyInterval.Items.AddRange(New Object() {"1", "5", "15", "30", "60"})
        Me.cmbStudyInterval.Location = New System.Drawing.Point(11, 16)
        Me.cmbStudyInterval.Name = "cmbStudyInterval"
        Me.cmbStudyInterval.Size = New System.Drawing.Size(46, 21)
        Me.cmbStudyInterval.TabIndex = 46
        Me.cmbStudyInterval.Text = "1"
        '
        'btnStartStudy
        '
        Me.btnStartStudy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnStartStudy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartStudy.Location = New System.Drawing.Point(4, 3)
        Me.btnStartStudy.Name = "btnStartStudy"
        Me.btnStartStudy.Size = New System.Drawing.Size(61, 33)
        Me.btnStartStudy.TabIndex = 48
        Me.btnStartStudy.Text = "Start"
        Me.btnStartStudy.UseVisualStyleBackColor = False
        Me.btnStartStudy.Visible = False
        '
        'vaVehCountData
        '
        Me.vaVehCountData.AccessibleDescription = "vaTurn2Data, Sheet1, Row 0, Column 0, "
        Me.vaVehCountData.BackColor = System.Drawing.SystemColors.Control
        Me.vaVehCountData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vaVehCountData.Location = New System.Drawing.Point(8, 211)
        Me.vaVehCountData.Name = "vaVehCountData"
        Me.vaVehCountData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vaVehCountData_Sheet1})
        Me.vaVehCountData.Size = New System.Drawing.Size(535, 407)
        Me.vaVehCountData.TabIndex = 39
        Me.vaVehCountData.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vaVehCountData.Visible = False
        '
        'lblStartHr
        '
        Me.lblStartHr.BackColor = System.Drawing.Color.CornflowerBlue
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
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(2, 3)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(347, 20)
        Me.txtFileName.TabIndex = 97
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
        Me.sldrVideo.BackColor = System.Drawing.Color.CornflowerBlue
        Me.sldrVideo.Location = New System.Drawing.Point(2, 560)
        Me.sldrVideo.Name = "sldrVideo"
        Me.sldrVideo.Size = New System.Drawing.Size(701, 26)
        Me.sldrVideo.TabIndex = 102
        '
        'AxVLC
        '
        Me.AxVLC.Enabled = True
        Me.AxVLC.Location = New System.Drawing.Point(2, 2)
        Me.AxVLC.Name = "AxVLC"
        Me.AxVLC.OcxState = CType(resources.GetObject("AxVLC.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxVLC.Size = New System.Drawing.Size(688, 506)
        Me.AxVLC.TabIndex = 0
        '
        'lblDuration
        '
        Me.lblDuration.BackColor = System.Drawing.Color.LightYellow
        Me.lblDuration.ForeColor = System.Drawing.Color.Black
        Me.lblDuration.Location = New System.Drawing.Point(72, 97)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.Size = New System.Drawing.Size(63, 17)
        Me.lblDuration.TabIndex = 53
        Me.lblDuration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(713, 692)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(400, 29)
        Me.lblStatus.TabIndex = 103
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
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
        Me.txtStartSec.BackColor = System.Drawing.Color.LightYellow
        Me.txtStartSec.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartSec.Location = New System.Drawing.Point(103, 46)
        Me.txtStartSec.Margin = New System.Windows.Forms.Padding(2)
        Me.txtStartSec.Name = "txtStartSec"
        Me.txtStartSec.Size = New System.Drawing.Size(34, 26)
        Me.txtStartSec.TabIndex = 3
        Me.txtStartSec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnReport
        '
        Me.btnReport.BackColor = System.Drawing.Color.Gray
        Me.btnReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReport.ForeColor = System.Drawing.Color.White
        Me.btnReport.Location = New System.Drawing.Point(332, 3)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(61, 34)
        Me.btnReport.TabIndex = 86
        Me.btnReport.Text = "Report"
        Me.btnReport.UseVisualStyleBackColor = False
        Me.btnReport.Visible = False
        '
        'lblDurationT
        '
        Me.lblDurationT.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblDurationT.ForeColor = System.Drawing.Color.White
        Me.lblDurationT.Location = New System.Drawing.Point(8, 97)
        Me.lblDurationT.Name = "lblDurationT"
        Me.lblDurationT.Size = New System.Drawing.Size(63, 17)
        Me.lblDurationT.TabIndex = 52
        Me.lblDurationT.Text = "Duration"
        Me.lblDurationT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStartMin
        '
        Me.txtStartMin.BackColor = System.Drawing.Color.LightYellow
        Me.txtStartMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartMin.Location = New System.Drawing.Point(54, 46)
        Me.txtStartMin.Margin = New System.Windows.Forms.Padding(2)
        Me.txtStartMin.Name = "txtStartMin"
        Me.txtStartMin.Size = New System.Drawing.Size(34, 26)
        Me.txtStartMin.TabIndex = 2
        Me.txtStartMin.Text = "30"
        Me.txtStartMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frStartTime
        '
        Me.frStartTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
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
        Me.frStartTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frStartTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frStartTime.Location = New System.Drawing.Point(2, 598)
        Me.frStartTime.Name = "frStartTime"
        Me.frStartTime.Size = New System.Drawing.Size(148, 126)
        Me.frStartTime.TabIndex = 101
        Me.frStartTime.TabStop = False
        Me.frStartTime.Text = "Video Start Date/Time"
        Me.frStartTime.Visible = False
        '
        'txtStartHr
        '
        Me.txtStartHr.BackColor = System.Drawing.Color.LightYellow
        Me.txtStartHr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartHr.Location = New System.Drawing.Point(8, 46)
        Me.txtStartHr.Margin = New System.Windows.Forms.Padding(2)
        Me.txtStartHr.Name = "txtStartHr"
        Me.txtStartHr.Size = New System.Drawing.Size(34, 26)
        Me.txtStartHr.TabIndex = 1
        Me.txtStartHr.Text = "16"
        Me.txtStartHr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStartTimeHr
        '
        Me.lblStartTimeHr.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblStartTimeHr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTimeHr.ForeColor = System.Drawing.Color.Black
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
        'sldrZoom
        '
        Me.sldrZoom.BackColor = System.Drawing.Color.CornflowerBlue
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
        'lstVehClasses
        '
        Me.lstVehClasses.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstVehClasses.FormattingEnabled = True
        Me.lstVehClasses.ItemHeight = 16
        Me.lstVehClasses.Location = New System.Drawing.Point(6, 16)
        Me.lstVehClasses.Name = "lstVehClasses"
        Me.lstVehClasses.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstVehClasses.Size = New System.Drawing.Size(143, 148)
        Me.lstVehClasses.TabIndex = 97
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSetCurPos)
        Me.GroupBox2.Controls.Add(Me.btnSetCurPos)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(388, 71)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(154, 49)
        Me.GroupBox2.TabIndex = 69
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Go To:"
        '
        'btnSetCurPos
        '
        Me.btnSetCurPos.BackColor = System.Drawing.Color.Teal
        Me.btnSetCurPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetCurPos.ForeColor = System.Drawing.Color.White
        Me.btnSetCurPos.Location = New System.Drawing.Point(95, 15)
        Me.btnSetCurPos.Name = "btnSetCurPos"
        Me.btnSetCurPos.Size = New System.Drawing.Size(53, 26)
        Me.btnSetCurPos.TabIndex = 22
        Me.btnSetCurPos.Text = "GO"
        Me.btnSetCurPos.UseVisualStyleBackColor = False
        '
        'txtZoomFactor
        '
        Me.txtZoomFactor.Location = New System.Drawing.Point(54, 45)
        Me.txtZoomFactor.Margin = New System.Windows.Forms.Padding(2)
        Me.txtZoomFactor.Name = "txtZoomFactor"
        Me.txtZoomFactor.Size = New System.Drawing.Size(25, 20)
        Me.txtZoomFactor.TabIndex = 37
        Me.txtZoomFactor.Text = "1"
        Me.txtZoomFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.Color.Teal
        Me.btnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.ForeColor = System.Drawing.Color.White
        Me.btnReset.Location = New System.Drawing.Point(310, 23)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(62, 49)
        Me.btnReset.TabIndex = 57
        Me.btnReset.Text = "RESET"
        Me.btnReset.UseVisualStyleBackColor = False
        '
        'lblVideoTime
        '
        Me.lblVideoTime.BackColor = System.Drawing.Color.LightYellow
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
        Me.cmdCapture.Location = New System.Drawing.Point(237, 85)
        Me.cmdCapture.Name = "cmdCapture"
        Me.cmdCapture.Size = New System.Drawing.Size(68, 33)
        Me.cmdCapture.TabIndex = 58
        Me.cmdCapture.Text = "Capture "
        Me.cmdCapture.UseVisualStyleBackColor = False
        Me.cmdCapture.Visible = False
        '
        'btnPlayPause
        '
        Me.btnPlayPause.BackColor = System.Drawing.Color.Teal
        Me.btnPlayPause.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayPause.ForeColor = System.Drawing.Color.White
        Me.btnPlayPause.Location = New System.Drawing.Point(237, 23)
        Me.btnPlayPause.Name = "btnPlayPause"
        Me.btnPlayPause.Size = New System.Drawing.Size(64, 49)
        Me.btnPlayPause.TabIndex = 55
        Me.btnPlayPause.Text = "PLAY"
        Me.btnPlayPause.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.CornflowerBlue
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
        Me.Label2.BackColor = System.Drawing.Color.CornflowerBlue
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
        Me.frVideoControls.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frVideoControls.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frVideoControls.Location = New System.Drawing.Point(156, 598)
        Me.frVideoControls.Name = "frVideoControls"
        Me.frVideoControls.Size = New System.Drawing.Size(548, 126)
        Me.frVideoControls.TabIndex = 104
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
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(85, 102)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zoom"
        '
        'frPlaybackSpeed
        '
        Me.frPlaybackSpeed.Controls.Add(Me.txtPlaybackSpeed)
        Me.frPlaybackSpeed.Controls.Add(Me.lblMax)
        Me.frPlaybackSpeed.Controls.Add(Me.lblMin)
        Me.frPlaybackSpeed.Controls.Add(Me.sldrPlaybackSpeed)
        Me.frPlaybackSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPlaybackSpeed.ForeColor = System.Drawing.Color.Navy
        Me.frPlaybackSpeed.Location = New System.Drawing.Point(97, 18)
        Me.frPlaybackSpeed.Name = "frPlaybackSpeed"
        Me.frPlaybackSpeed.Size = New System.Drawing.Size(134, 102)
        Me.frPlaybackSpeed.TabIndex = 60
        Me.frPlaybackSpeed.TabStop = False
        Me.frPlaybackSpeed.Text = "Playback Speed"
        '
        'txtPlaybackSpeed
        '
        Me.txtPlaybackSpeed.Location = New System.Drawing.Point(47, 76)
        Me.txtPlaybackSpeed.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPlaybackSpeed.Name = "txtPlaybackSpeed"
        Me.txtPlaybackSpeed.Size = New System.Drawing.Size(34, 20)
        Me.txtPlaybackSpeed.TabIndex = 36
        Me.txtPlaybackSpeed.Text = "1x"
        Me.txtPlaybackSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMax
        '
        Me.lblMax.BackColor = System.Drawing.Color.CornflowerBlue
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
        Me.lblMin.BackColor = System.Drawing.Color.CornflowerBlue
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
        Me.sldrPlaybackSpeed.BackColor = System.Drawing.Color.CornflowerBlue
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
        Me.lblVideoTimeT.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblVideoTimeT.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVideoTimeT.ForeColor = System.Drawing.Color.White
        Me.lblVideoTimeT.Location = New System.Drawing.Point(390, 16)
        Me.lblVideoTimeT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblVideoTimeT.Name = "lblVideoTimeT"
        Me.lblVideoTimeT.Size = New System.Drawing.Size(149, 21)
        Me.lblVideoTimeT.TabIndex = 66
        Me.lblVideoTimeT.Text = "Video Time"
        Me.lblVideoTimeT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCurrentTemplate
        '
        Me.lblCurrentTemplate.BackColor = System.Drawing.Color.LightYellow
        Me.lblCurrentTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentTemplate.ForeColor = System.Drawing.Color.Black
        Me.lblCurrentTemplate.Location = New System.Drawing.Point(8, 16)
        Me.lblCurrentTemplate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCurrentTemplate.Name = "lblCurrentTemplate"
        Me.lblCurrentTemplate.Size = New System.Drawing.Size(355, 21)
        Me.lblCurrentTemplate.TabIndex = 84
        Me.lblCurrentTemplate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frCurrentTemplate
        '
        Me.frCurrentTemplate.Controls.Add(Me.lblCurrentTemplate)
        Me.frCurrentTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frCurrentTemplate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frCurrentTemplate.Location = New System.Drawing.Point(8, 25)
        Me.frCurrentTemplate.Name = "frCurrentTemplate"
        Me.frCurrentTemplate.Size = New System.Drawing.Size(374, 44)
        Me.frCurrentTemplate.TabIndex = 84
        Me.frCurrentTemplate.TabStop = False
        Me.frCurrentTemplate.Text = "Current Template"
        '
        'frVehCountData
        '
        Me.frVehCountData.Controls.Add(Me.pnlButtons)
        Me.frVehCountData.Controls.Add(Me.frClassList)
        Me.frVehCountData.Controls.Add(Me.frCurrentTemplate)
        Me.frVehCountData.Controls.Add(Me.frNumLanesPerAppr)
        Me.frVehCountData.Controls.Add(Me.frApproaches)
        Me.frVehCountData.Controls.Add(Me.frStudyInterval)
        Me.frVehCountData.Controls.Add(Me.vaVehCountData)
        Me.frVehCountData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frVehCountData.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frVehCountData.Location = New System.Drawing.Point(710, 3)
        Me.frVehCountData.Name = "frVehCountData"
        Me.frVehCountData.Size = New System.Drawing.Size(550, 670)
        Me.frVehCountData.TabIndex = 100
        Me.frVehCountData.TabStop = False
        Me.frVehCountData.Text = "Vehicle Count Study"
        Me.frVehCountData.Visible = False
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.lblKeyCode)
        Me.pnlButtons.Controls.Add(Me.btnSave)
        Me.pnlButtons.Controls.Add(Me.btnReport)
        Me.pnlButtons.Controls.Add(Me.btnStartStudy)
        Me.pnlButtons.Controls.Add(Me.btnExport)
        Me.pnlButtons.Location = New System.Drawing.Point(6, 624)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(537, 43)
        Me.pnlButtons.TabIndex = 89
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.Teal
        Me.btnExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.ForeColor = System.Drawing.Color.White
        Me.btnExport.Location = New System.Drawing.Point(216, 2)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(61, 34)
        Me.btnExport.TabIndex = 62
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = False
        Me.btnExport.Visible = False
        '
        'frClassList
        '
        Me.frClassList.Controls.Add(Me.lstVehClasses)
        Me.frClassList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frClassList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frClassList.Location = New System.Drawing.Point(388, 26)
        Me.frClassList.Name = "frClassList"
        Me.frClassList.Size = New System.Drawing.Size(155, 180)
        Me.frClassList.TabIndex = 87
        Me.frClassList.TabStop = False
        Me.frClassList.Text = "Vehicle Classes"
        '
        'frNumLanesPerAppr
        '
        Me.frNumLanesPerAppr.Controls.Add(Me.cmbNumLanesPerAppr)
        Me.frNumLanesPerAppr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frNumLanesPerAppr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frNumLanesPerAppr.Location = New System.Drawing.Point(289, 75)
        Me.frNumLanesPerAppr.Name = "frNumLanesPerAppr"
        Me.frNumLanesPerAppr.Size = New System.Drawing.Size(93, 52)
        Me.frNumLanesPerAppr.TabIndex = 63
        Me.frNumLanesPerAppr.TabStop = False
        Me.frNumLanesPerAppr.Text = "Lanes/Appr"
        '
        'cmbNumLanesPerAppr
        '
        Me.cmbNumLanesPerAppr.FormattingEnabled = True
        Me.cmbNumLanesPerAppr.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cmbNumLanesPerAppr.Location = New System.Drawing.Point(6, 20)
        Me.cmbNumLanesPerAppr.Name = "cmbNumLanesPerAppr"
        Me.cmbNumLanesPerAppr.Size = New System.Drawing.Size(46, 21)
        Me.cmbNumLanesPerAppr.TabIndex = 47
        Me.cmbNumLanesPerAppr.Text = "1"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Teal
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(1199, 684)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(61, 31)
        Me.btnExit.TabIndex = 98
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'pnlVideo
        '
        Me.pnlVideo.AutoScroll = True
        Me.pnlVideo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlVideo.Controls.Add(Me.AxVLC)
        Me.pnlVideo.Location = New System.Drawing.Point(2, 30)
        Me.pnlVideo.Name = "pnlVideo"
        Me.pnlVideo.Size = New System.Drawing.Size(700, 525)
        Me.pnlVideo.TabIndex = 99
        '
        'lblVideoXofY
        '
        Me.lblVideoXofY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVideoXofY.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVideoXofY.ForeColor = System.Drawing.Color.Black
        Me.lblVideoXofY.Location = New System.Drawing.Point(355, 3)
        Me.lblVideoXofY.Name = "lblVideoXofY"
        Me.lblVideoXofY.Size = New System.Drawing.Size(116, 20)
        Me.lblVideoXofY.TabIndex = 125
        Me.lblVideoXofY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVideoXofY.Visible = False
        '
        'frmVehCount1a
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1263, 727)
        Me.Controls.Add(Me.lblVideoXofY)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.sldrVideo)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.frStartTime)
        Me.Controls.Add(Me.frVideoControls)
        Me.Controls.Add(Me.frVehCountData)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.pnlVideo)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmVehCount1a"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vehicle Count 1"
        CType(Me.vaVehCountData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frApproaches.ResumeLayout(False)
        Me.frStudyInterval.ResumeLayout(False)
        CType(Me.vaVehCountData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldrVideo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxVLC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frStartTime.ResumeLayout(False)
        Me.frStartTime.PerformLayout()
        CType(Me.sldrZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.frVideoControls.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.frPlaybackSpeed.ResumeLayout(False)
        Me.frPlaybackSpeed.PerformLayout()
        CType(Me.sldrPlaybackSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frCurrentTemplate.ResumeLayout(False)
        Me.frVehCountData.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.frClassList.ResumeLayout(False)
        Me.frNumLanesPerAppr.ResumeLayout(False)
        Me.pnlVideo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
