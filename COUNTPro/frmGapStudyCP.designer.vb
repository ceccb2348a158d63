Partial Class frmGapStudyCP
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGapStudyCP))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.lblStartMin = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.sldrZoom = New System.Windows.Forms.TrackBar()
        Me.txtZoomFactor = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblStartHr = New System.Windows.Forms.Label()
        Me.lblDuration = New System.Windows.Forms.Label()
        Me.lblDurationT = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtStartSec = New System.Windows.Forms.TextBox()
        Me.frVideoControls = New System.Windows.Forms.GroupBox()
        Me.btnPlayPause = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSetCurPos = New System.Windows.Forms.TextBox()
        Me.btnSetCurPos = New System.Windows.Forms.Button()
        Me.lblVideoTime = New System.Windows.Forms.Label()
        Me.cmdCapture = New System.Windows.Forms.Button()
        Me.frPlaybackSpeed = New System.Windows.Forms.GroupBox()
        Me.txtPlaybackSpeed = New System.Windows.Forms.TextBox()
        Me.lblMax = New System.Windows.Forms.Label()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.sldrPlaybackSpeed = New System.Windows.Forms.TrackBar()
        Me.lblVideoTimeT = New System.Windows.Forms.Label()
        Me.txtStartMin = New System.Windows.Forms.TextBox()
        Me.txtStartHr = New System.Windows.Forms.TextBox()
        Me.lblStartTimeHr = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblVideoXofY = New System.Windows.Forms.Label()
        Me.lblStartSec = New System.Windows.Forms.Label()
        Me.frStartTime = New System.Windows.Forms.GroupBox()
        Me.btnReport = New System.Windows.Forms.Button()
        Me.btnStartStudy = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.frGapData = New System.Windows.Forms.GroupBox()
        Me.frDirections = New System.Windows.Forms.GroupBox()
        Me.lblDirections = New System.Windows.Forms.Label()
        Me.frApproaches = New System.Windows.Forms.GroupBox()
        Me.chkWB = New System.Windows.Forms.CheckBox()
        Me.chkEB = New System.Windows.Forms.CheckBox()
        Me.chkNB = New System.Windows.Forms.CheckBox()
        Me.chkSB = New System.Windows.Forms.CheckBox()
        Me.frStudyInterval = New System.Windows.Forms.GroupBox()
        Me.lblIntWarning = New System.Windows.Forms.Label()
        Me.cmbStudyInterval = New System.Windows.Forms.ComboBox()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.diaSaveStudy = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.AxVLC1 = New AxAXVLC.AxVLCPlugin2()
        Me.sldrVideo = New System.Windows.Forms.TrackBar()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.timUpdateVideo = New System.Windows.Forms.Timer(Me.components)
        Me.pnlVideo = New System.Windows.Forms.Panel()
        Me.btnExit1 = New System.Windows.Forms.Button()
        Me.frXK80Status = New System.Windows.Forms.GroupBox()
        Me.lblXK80InitResult = New System.Windows.Forms.Label()
        Me.lblXK80Info1 = New System.Windows.Forms.Label()
        Me.lblKeyNumT = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblKeyNum = New System.Windows.Forms.Label()
        Me.lblStateT = New System.Windows.Forms.Label()
        Me.picCPLogo = New System.Windows.Forms.PictureBox()
        Me.frGapStatusSB = New System.Windows.Forms.GroupBox()
        Me.lblGapStatusSB = New System.Windows.Forms.Label()
        Me.frGapStatusEB = New System.Windows.Forms.GroupBox()
        Me.lblGapStatusEB = New System.Windows.Forms.Label()
        Me.frGapStatusWB = New System.Windows.Forms.GroupBox()
        Me.lblGapStatusWB = New System.Windows.Forms.Label()
        Me.frGapStatusNB = New System.Windows.Forms.GroupBox()
        Me.lblGapStatusNB = New System.Windows.Forms.Label()
        Me.frGapStatus = New System.Windows.Forms.GroupBox()
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.chkEditMode = New System.Windows.Forms.CheckBox()
        Me.vaGapData = New FarPoint.Win.Spread.FpSpread()
        Me.vaGapData_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlDataGrid = New System.Windows.Forms.Panel()
        Me.btnExit2 = New System.Windows.Forms.Button()
        Me.lblVLCVersionT = New System.Windows.Forms.Label()
        Me.lblVLCVersion = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sldrZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frVideoControls.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.frPlaybackSpeed.SuspendLayout()
        CType(Me.sldrPlaybackSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frStartTime.SuspendLayout()
        Me.frGapData.SuspendLayout()
        Me.frDirections.SuspendLayout()
        Me.frApproaches.SuspendLayout()
        Me.frStudyInterval.SuspendLayout()
        CType(Me.AxVLC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldrVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVideo.SuspendLayout()
        Me.frXK80Status.SuspendLayout()
        CType(Me.picCPLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frGapStatusSB.SuspendLayout()
        Me.frGapStatusEB.SuspendLayout()
        Me.frGapStatusWB.SuspendLayout()
        Me.frGapStatusNB.SuspendLayout()
        Me.frGapStatus.SuspendLayout()
        Me.pnlControls.SuspendLayout()
        CType(Me.vaGapData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaGapData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDataGrid.SuspendLayout()
        Me.SuspendLayout()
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
        'frVideoControls
        '
        Me.frVideoControls.Controls.Add(Me.lblVLCVersionT)
        Me.frVideoControls.Controls.Add(Me.lblVLCVersion)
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
        Me.frVideoControls.Location = New System.Drawing.Point(5, 163)
        Me.frVideoControls.Name = "frVideoControls"
        Me.frVideoControls.Size = New System.Drawing.Size(548, 126)
        Me.frVideoControls.TabIndex = 134
        Me.frVideoControls.TabStop = False
        Me.frVideoControls.Text = "Video Controls"
        Me.frVideoControls.Visible = False
        '
        'btnPlayPause
        '
        Me.btnPlayPause.BackColor = System.Drawing.Color.Gray
        Me.btnPlayPause.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayPause.ForeColor = System.Drawing.Color.White
        Me.btnPlayPause.Location = New System.Drawing.Point(321, 15)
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
        Me.cmdCapture.Location = New System.Drawing.Point(321, 39)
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
        Me.txtPlaybackSpeed.Size = New System.Drawing.Size(49, 20)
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
        'lblVideoXofY
        '
        Me.lblVideoXofY.BackColor = System.Drawing.Color.Black
        Me.lblVideoXofY.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVideoXofY.ForeColor = System.Drawing.Color.White
        Me.lblVideoXofY.Location = New System.Drawing.Point(469, 3)
        Me.lblVideoXofY.Name = "lblVideoXofY"
        Me.lblVideoXofY.Size = New System.Drawing.Size(85, 20)
        Me.lblVideoXofY.TabIndex = 135
        Me.lblVideoXofY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVideoXofY.Visible = False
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
        Me.frStartTime.Location = New System.Drawing.Point(5, 31)
        Me.frStartTime.Name = "frStartTime"
        Me.frStartTime.Size = New System.Drawing.Size(148, 126)
        Me.frStartTime.TabIndex = 133
        Me.frStartTime.TabStop = False
        Me.frStartTime.Text = "Video Start"
        Me.frStartTime.Visible = False
        '
        'btnReport
        '
        Me.btnReport.BackColor = System.Drawing.Color.Black
        Me.btnReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReport.ForeColor = System.Drawing.Color.White
        Me.btnReport.Location = New System.Drawing.Point(262, 466)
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
        Me.btnStartStudy.Location = New System.Drawing.Point(6, 467)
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
        Me.btnExport.Location = New System.Drawing.Point(184, 467)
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
        Me.btnSave.Location = New System.Drawing.Point(92, 467)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(61, 34)
        Me.btnSave.TabIndex = 59
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'frGapData
        '
        Me.frGapData.Controls.Add(Me.frDirections)
        Me.frGapData.Controls.Add(Me.frApproaches)
        Me.frGapData.Controls.Add(Me.frStudyInterval)
        Me.frGapData.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frGapData.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frGapData.Location = New System.Drawing.Point(6, 295)
        Me.frGapData.Name = "frGapData"
        Me.frGapData.Size = New System.Drawing.Size(548, 127)
        Me.frGapData.TabIndex = 130
        Me.frGapData.TabStop = False
        Me.frGapData.Text = "Gap Study"
        Me.frGapData.Visible = False
        '
        'frDirections
        '
        Me.frDirections.Controls.Add(Me.lblDirections)
        Me.frDirections.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frDirections.Location = New System.Drawing.Point(349, 20)
        Me.frDirections.Name = "frDirections"
        Me.frDirections.Size = New System.Drawing.Size(174, 101)
        Me.frDirections.TabIndex = 68
        Me.frDirections.TabStop = False
        Me.frDirections.Text = "Directions"
        '
        'lblDirections
        '
        Me.lblDirections.BackColor = System.Drawing.Color.DimGray
        Me.lblDirections.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDirections.ForeColor = System.Drawing.Color.White
        Me.lblDirections.Location = New System.Drawing.Point(6, 18)
        Me.lblDirections.Name = "lblDirections"
        Me.lblDirections.Size = New System.Drawing.Size(162, 74)
        Me.lblDirections.TabIndex = 71
        Me.lblDirections.Text = "Volume = Car: Thru" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gap = Heavy: Thru"
        Me.lblDirections.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frApproaches
        '
        Me.frApproaches.Controls.Add(Me.chkWB)
        Me.frApproaches.Controls.Add(Me.chkEB)
        Me.frApproaches.Controls.Add(Me.chkNB)
        Me.frApproaches.Controls.Add(Me.chkSB)
        Me.frApproaches.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frApproaches.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frApproaches.Location = New System.Drawing.Point(156, 20)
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
        'frStudyInterval
        '
        Me.frStudyInterval.Controls.Add(Me.lblIntWarning)
        Me.frStudyInterval.Controls.Add(Me.cmbStudyInterval)
        Me.frStudyInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frStudyInterval.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frStudyInterval.Location = New System.Drawing.Point(11, 20)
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
        'txtFileName
        '
        Me.txtFileName.BackColor = System.Drawing.Color.Black
        Me.txtFileName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.ForeColor = System.Drawing.Color.White
        Me.txtFileName.Location = New System.Drawing.Point(5, 3)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(456, 20)
        Me.txtFileName.TabIndex = 127
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'AxVLC1
        '
        Me.AxVLC1.Enabled = True
        Me.AxVLC1.Location = New System.Drawing.Point(3, 4)
        Me.AxVLC1.Name = "AxVLC1"
        Me.AxVLC1.OcxState = CType(resources.GetObject("AxVLC1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxVLC1.Size = New System.Drawing.Size(1019, 591)
        Me.AxVLC1.TabIndex = 1
        '
        'sldrVideo
        '
        Me.sldrVideo.AutoSize = False
        Me.sldrVideo.BackColor = System.Drawing.Color.Black
        Me.sldrVideo.Location = New System.Drawing.Point(10, 611)
        Me.sldrVideo.Name = "sldrVideo"
        Me.sldrVideo.Size = New System.Drawing.Size(1030, 20)
        Me.sldrVideo.TabIndex = 131
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Black
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(6, 434)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(460, 20)
        Me.lblStatus.TabIndex = 132
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timUpdateVideo
        '
        Me.timUpdateVideo.Interval = 250
        '
        'pnlVideo
        '
        Me.pnlVideo.AutoScroll = True
        Me.pnlVideo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlVideo.Controls.Add(Me.AxVLC1)
        Me.pnlVideo.Location = New System.Drawing.Point(9, 5)
        Me.pnlVideo.Name = "pnlVideo"
        Me.pnlVideo.Size = New System.Drawing.Size(1030, 598)
        Me.pnlVideo.TabIndex = 129
        '
        'btnExit1
        '
        Me.btnExit1.BackColor = System.Drawing.Color.Black
        Me.btnExit1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit1.ForeColor = System.Drawing.Color.White
        Me.btnExit1.Location = New System.Drawing.Point(262, 612)
        Me.btnExit1.Name = "btnExit1"
        Me.btnExit1.Size = New System.Drawing.Size(65, 34)
        Me.btnExit1.TabIndex = 128
        Me.btnExit1.Text = "Exit"
        Me.btnExit1.UseVisualStyleBackColor = False
        Me.btnExit1.Visible = False
        '
        'frXK80Status
        '
        Me.frXK80Status.Controls.Add(Me.lblXK80InitResult)
        Me.frXK80Status.Controls.Add(Me.lblXK80Info1)
        Me.frXK80Status.Controls.Add(Me.lblKeyNumT)
        Me.frXK80Status.Controls.Add(Me.lblState)
        Me.frXK80Status.Controls.Add(Me.lblKeyNum)
        Me.frXK80Status.Controls.Add(Me.lblStateT)
        Me.frXK80Status.ForeColor = System.Drawing.Color.White
        Me.frXK80Status.Location = New System.Drawing.Point(159, 91)
        Me.frXK80Status.Name = "frXK80Status"
        Me.frXK80Status.Size = New System.Drawing.Size(390, 66)
        Me.frXK80Status.TabIndex = 137
        Me.frXK80Status.TabStop = False
        Me.frXK80Status.Text = "XK-80 Info"
        Me.frXK80Status.Visible = False
        '
        'lblXK80InitResult
        '
        Me.lblXK80InitResult.BackColor = System.Drawing.Color.Silver
        Me.lblXK80InitResult.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXK80InitResult.Location = New System.Drawing.Point(196, 37)
        Me.lblXK80InitResult.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblXK80InitResult.Name = "lblXK80InitResult"
        Me.lblXK80InitResult.Size = New System.Drawing.Size(184, 17)
        Me.lblXK80InitResult.TabIndex = 352
        Me.lblXK80InitResult.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblXK80Info1
        '
        Me.lblXK80Info1.BackColor = System.Drawing.Color.Silver
        Me.lblXK80Info1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXK80Info1.Location = New System.Drawing.Point(6, 37)
        Me.lblXK80Info1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblXK80Info1.Name = "lblXK80Info1"
        Me.lblXK80Info1.Size = New System.Drawing.Size(179, 19)
        Me.lblXK80Info1.TabIndex = 351
        Me.lblXK80Info1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKeyNumT
        '
        Me.lblKeyNumT.BackColor = System.Drawing.Color.DimGray
        Me.lblKeyNumT.ForeColor = System.Drawing.Color.White
        Me.lblKeyNumT.Location = New System.Drawing.Point(5, 16)
        Me.lblKeyNumT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblKeyNumT.Name = "lblKeyNumT"
        Me.lblKeyNumT.Size = New System.Drawing.Size(81, 19)
        Me.lblKeyNumT.TabIndex = 347
        Me.lblKeyNumT.Text = "Key Number"
        Me.lblKeyNumT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblState
        '
        Me.lblState.BackColor = System.Drawing.Color.Silver
        Me.lblState.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.Location = New System.Drawing.Point(180, 16)
        Me.lblState.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(52, 19)
        Me.lblState.TabIndex = 350
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKeyNum
        '
        Me.lblKeyNum.BackColor = System.Drawing.Color.Silver
        Me.lblKeyNum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeyNum.Location = New System.Drawing.Point(71, 16)
        Me.lblKeyNum.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblKeyNum.Name = "lblKeyNum"
        Me.lblKeyNum.Size = New System.Drawing.Size(52, 19)
        Me.lblKeyNum.TabIndex = 348
        Me.lblKeyNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStateT
        '
        Me.lblStateT.BackColor = System.Drawing.Color.DimGray
        Me.lblStateT.ForeColor = System.Drawing.Color.White
        Me.lblStateT.Location = New System.Drawing.Point(143, 16)
        Me.lblStateT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStateT.Name = "lblStateT"
        Me.lblStateT.Size = New System.Drawing.Size(42, 19)
        Me.lblStateT.TabIndex = 349
        Me.lblStateT.Text = "State"
        Me.lblStateT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picCPLogo
        '
        Me.picCPLogo.BackColor = System.Drawing.Color.Transparent
        Me.picCPLogo.Image = CType(resources.GetObject("picCPLogo.Image"), System.Drawing.Image)
        Me.picCPLogo.Location = New System.Drawing.Point(159, 41)
        Me.picCPLogo.Name = "picCPLogo"
        Me.picCPLogo.Size = New System.Drawing.Size(380, 53)
        Me.picCPLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picCPLogo.TabIndex = 351
        Me.picCPLogo.TabStop = False
        '
        'frGapStatusSB
        '
        Me.frGapStatusSB.Controls.Add(Me.lblGapStatusSB)
        Me.frGapStatusSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frGapStatusSB.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frGapStatusSB.Location = New System.Drawing.Point(74, 21)
        Me.frGapStatusSB.Name = "frGapStatusSB"
        Me.frGapStatusSB.Size = New System.Drawing.Size(65, 55)
        Me.frGapStatusSB.TabIndex = 68
        Me.frGapStatusSB.TabStop = False
        Me.frGapStatusSB.Text = "Gap SB"
        Me.frGapStatusSB.Visible = False
        '
        'lblGapStatusSB
        '
        Me.lblGapStatusSB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGapStatusSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGapStatusSB.ForeColor = System.Drawing.Color.Black
        Me.lblGapStatusSB.Location = New System.Drawing.Point(12, 18)
        Me.lblGapStatusSB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGapStatusSB.Name = "lblGapStatusSB"
        Me.lblGapStatusSB.Size = New System.Drawing.Size(40, 30)
        Me.lblGapStatusSB.TabIndex = 68
        Me.lblGapStatusSB.Text = "0"
        Me.lblGapStatusSB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frGapStatusEB
        '
        Me.frGapStatusEB.Controls.Add(Me.lblGapStatusEB)
        Me.frGapStatusEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frGapStatusEB.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frGapStatusEB.Location = New System.Drawing.Point(6, 74)
        Me.frGapStatusEB.Name = "frGapStatusEB"
        Me.frGapStatusEB.Size = New System.Drawing.Size(65, 55)
        Me.frGapStatusEB.TabIndex = 352
        Me.frGapStatusEB.TabStop = False
        Me.frGapStatusEB.Text = "Gap EB"
        Me.frGapStatusEB.Visible = False
        '
        'lblGapStatusEB
        '
        Me.lblGapStatusEB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGapStatusEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGapStatusEB.ForeColor = System.Drawing.Color.Black
        Me.lblGapStatusEB.Location = New System.Drawing.Point(12, 18)
        Me.lblGapStatusEB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGapStatusEB.Name = "lblGapStatusEB"
        Me.lblGapStatusEB.Size = New System.Drawing.Size(40, 30)
        Me.lblGapStatusEB.TabIndex = 68
        Me.lblGapStatusEB.Text = "0"
        Me.lblGapStatusEB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frGapStatusWB
        '
        Me.frGapStatusWB.Controls.Add(Me.lblGapStatusWB)
        Me.frGapStatusWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frGapStatusWB.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frGapStatusWB.Location = New System.Drawing.Point(143, 74)
        Me.frGapStatusWB.Name = "frGapStatusWB"
        Me.frGapStatusWB.Size = New System.Drawing.Size(68, 55)
        Me.frGapStatusWB.TabIndex = 69
        Me.frGapStatusWB.TabStop = False
        Me.frGapStatusWB.Text = "Gap WB"
        Me.frGapStatusWB.Visible = False
        '
        'lblGapStatusWB
        '
        Me.lblGapStatusWB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGapStatusWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGapStatusWB.ForeColor = System.Drawing.Color.Black
        Me.lblGapStatusWB.Location = New System.Drawing.Point(12, 18)
        Me.lblGapStatusWB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGapStatusWB.Name = "lblGapStatusWB"
        Me.lblGapStatusWB.Size = New System.Drawing.Size(40, 30)
        Me.lblGapStatusWB.TabIndex = 68
        Me.lblGapStatusWB.Text = "0"
        Me.lblGapStatusWB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frGapStatusNB
        '
        Me.frGapStatusNB.Controls.Add(Me.lblGapStatusNB)
        Me.frGapStatusNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frGapStatusNB.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frGapStatusNB.Location = New System.Drawing.Point(74, 126)
        Me.frGapStatusNB.Name = "frGapStatusNB"
        Me.frGapStatusNB.Size = New System.Drawing.Size(65, 55)
        Me.frGapStatusNB.TabIndex = 69
        Me.frGapStatusNB.TabStop = False
        Me.frGapStatusNB.Text = "Gap NB"
        Me.frGapStatusNB.Visible = False
        '
        'lblGapStatusNB
        '
        Me.lblGapStatusNB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGapStatusNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGapStatusNB.ForeColor = System.Drawing.Color.Black
        Me.lblGapStatusNB.Location = New System.Drawing.Point(12, 18)
        Me.lblGapStatusNB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGapStatusNB.Name = "lblGapStatusNB"
        Me.lblGapStatusNB.Size = New System.Drawing.Size(40, 30)
        Me.lblGapStatusNB.TabIndex = 68
        Me.lblGapStatusNB.Text = "0"
        Me.lblGapStatusNB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frGapStatus
        '
        Me.frGapStatus.Controls.Add(Me.frGapStatusWB)
        Me.frGapStatus.Controls.Add(Me.frGapStatusNB)
        Me.frGapStatus.Controls.Add(Me.frGapStatusEB)
        Me.frGapStatus.Controls.Add(Me.frGapStatusSB)
        Me.frGapStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frGapStatus.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.frGapStatus.Location = New System.Drawing.Point(333, 457)
        Me.frGapStatus.Name = "frGapStatus"
        Me.frGapStatus.Size = New System.Drawing.Size(224, 189)
        Me.frGapStatus.TabIndex = 353
        Me.frGapStatus.TabStop = False
        Me.frGapStatus.Text = "Gap Status"
        Me.frGapStatus.Visible = False
        '
        'pnlControls
        '
        Me.pnlControls.Controls.Add(Me.chkEditMode)
        Me.pnlControls.Controls.Add(Me.btnReport)
        Me.pnlControls.Controls.Add(Me.frStartTime)
        Me.pnlControls.Controls.Add(Me.btnExport)
        Me.pnlControls.Controls.Add(Me.btnExit1)
        Me.pnlControls.Controls.Add(Me.btnStartStudy)
        Me.pnlControls.Controls.Add(Me.btnSave)
        Me.pnlControls.Controls.Add(Me.lblVideoXofY)
        Me.pnlControls.Controls.Add(Me.frGapStatus)
        Me.pnlControls.Controls.Add(Me.txtFileName)
        Me.pnlControls.Controls.Add(Me.frVideoControls)
        Me.pnlControls.Controls.Add(Me.frGapData)
        Me.pnlControls.Controls.Add(Me.frXK80Status)
        Me.pnlControls.Controls.Add(Me.lblStatus)
        Me.pnlControls.Controls.Add(Me.picCPLogo)
        Me.pnlControls.Location = New System.Drawing.Point(1046, 5)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(560, 652)
        Me.pnlControls.TabIndex = 354
        '
        'chkEditMode
        '
        Me.chkEditMode.AutoSize = True
        Me.chkEditMode.BackColor = System.Drawing.Color.Black
        Me.chkEditMode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEditMode.ForeColor = System.Drawing.Color.White
        Me.chkEditMode.Location = New System.Drawing.Point(472, 434)
        Me.chkEditMode.Name = "chkEditMode"
        Me.chkEditMode.Size = New System.Drawing.Size(80, 18)
        Me.chkEditMode.TabIndex = 354
        Me.chkEditMode.Text = "Edit Mode"
        Me.chkEditMode.UseVisualStyleBackColor = False
        '
        'vaGapData
        '
        Me.vaGapData.AccessibleDescription = "vaGapData, Sheet1, Row 0, Column 0, NB"
        Me.vaGapData.BackColor = System.Drawing.SystemColors.Control
        Me.vaGapData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vaGapData.Location = New System.Drawing.Point(3, 3)
        Me.vaGapData.Name = "vaGapData"
        Me.vaGapData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vaGapData_Sheet1})
        Me.vaGapData.Size = New System.Drawing.Size(898, 144)
        Me.vaGapData.TabIndex = 356
        Me.vaGapData.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.vaGapData.Visible = False
        '
        'vaGapData_Sheet1
        '
        Me.vaGapData_Sheet1.Reset()
        Me.vaGapData_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.vaGapData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaGapData_Sheet1.ColumnCount = 19
        Me.vaGapData_Sheet1.RowCount = 200
        Me.vaGapData_Sheet1.Cells.Get(0, 0).CellType = TextCellType1
        Me.vaGapData_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet1.Cells.Get(0, 0).Value = "NB"
        Me.vaGapData_Sheet1.Cells.Get(1, 0).CellType = TextCellType2
        Me.vaGapData_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet1.Cells.Get(1, 0).Value = "EB"
        Me.vaGapData_Sheet1.Cells.Get(2, 0).CellType = TextCellType3
        Me.vaGapData_Sheet1.Cells.Get(2, 0).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet1.Cells.Get(2, 0).Value = "SB"
        Me.vaGapData_Sheet1.Cells.Get(3, 0).CellType = TextCellType4
        Me.vaGapData_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet1.Cells.Get(3, 0).Value = "WB"
        Me.vaGapData_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.vaGapData_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vaGapData_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.vaGapData_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Time"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Veh" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Gap" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Totals"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "2-4"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "4-6"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "32+"
        Me.vaGapData_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(0).CellType = TextCellType5
        Me.vaGapData_Sheet1.Columns.Get(0).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(0).Label = "Time"
        Me.vaGapData_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(0).Width = 50.0!
        Me.vaGapData_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(1).CellType = TextCellType6
        Me.vaGapData_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet1.Columns.Get(1).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(1).Label = "Veh" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        Me.vaGapData_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(1).Width = 50.0!
        Me.vaGapData_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(2).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(2).Label = "Gap" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Totals"
        Me.vaGapData_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(2).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(3).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(3).Label = "2-4"
        Me.vaGapData_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(3).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(4).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(4).Label = "4-6"
        Me.vaGapData_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(4).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(5).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(5).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(6).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(6).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(7).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(7).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(8).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(8).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(9).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(9).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(9).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(10).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(10).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(10).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(11).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(11).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(11).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(12).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(12).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(12).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(13).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(13).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(13).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(14).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(14).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(14).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(15).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(15).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(15).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(16).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(16).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(16).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(17).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(17).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(17).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(18).BackColor = System.Drawing.Color.DimGray
        Me.vaGapData_Sheet1.Columns.Get(18).ForeColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(18).Label = "32+"
        Me.vaGapData_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(18).Width = 45.0!
        Me.vaGapData_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.vaGapData_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.vaGapData_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.vaGapData_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.vaGapData_Sheet1.GrayAreaBackColor = System.Drawing.Color.Silver
        Me.vaGapData_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vaGapData_Sheet1.RowHeader.Visible = False
        Me.vaGapData_Sheet1.Rows.Get(0).BackColor = System.Drawing.Color.Silver
        Me.vaGapData_Sheet1.Rows.Get(0).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Rows.Get(1).BackColor = System.Drawing.Color.Silver
        Me.vaGapData_Sheet1.Rows.Get(1).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Rows.Get(2).BackColor = System.Drawing.Color.Silver
        Me.vaGapData_Sheet1.Rows.Get(2).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Rows.Get(3).BackColor = System.Drawing.Color.Silver
        Me.vaGapData_Sheet1.Rows.Get(3).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlDataGrid
        '
        Me.pnlDataGrid.Controls.Add(Me.vaGapData)
        Me.pnlDataGrid.Location = New System.Drawing.Point(9, 637)
        Me.pnlDataGrid.Name = "pnlDataGrid"
        Me.pnlDataGrid.Size = New System.Drawing.Size(914, 170)
        Me.pnlDataGrid.TabIndex = 357
        '
        'btnExit2
        '
        Me.btnExit2.BackColor = System.Drawing.Color.Black
        Me.btnExit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit2.ForeColor = System.Drawing.Color.White
        Me.btnExit2.Location = New System.Drawing.Point(1550, 827)
        Me.btnExit2.Name = "btnExit2"
        Me.btnExit2.Size = New System.Drawing.Size(65, 34)
        Me.btnExit2.TabIndex = 358
        Me.btnExit2.Text = "Exit"
        Me.btnExit2.UseVisualStyleBackColor = False
        Me.btnExit2.Visible = False
        '
        'lblVLCVersionT
        '
        Me.lblVLCVersionT.BackColor = System.Drawing.Color.Black
        Me.lblVLCVersionT.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVLCVersionT.ForeColor = System.Drawing.Color.White
        Me.lblVLCVersionT.Location = New System.Drawing.Point(234, 71)
        Me.lblVLCVersionT.Name = "lblVLCVersionT"
        Me.lblVLCVersionT.Size = New System.Drawing.Size(88, 20)
        Me.lblVLCVersionT.TabIndex = 162
        Me.lblVLCVersionT.Text = "VLC Version"
        Me.lblVLCVersionT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVLCVersion
        '
        Me.lblVLCVersion.BackColor = System.Drawing.Color.Silver
        Me.lblVLCVersion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVLCVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVLCVersion.Location = New System.Drawing.Point(234, 97)
        Me.lblVLCVersion.Name = "lblVLCVersion"
        Me.lblVLCVersion.Size = New System.Drawing.Size(151, 20)
        Me.lblVLCVersion.TabIndex = 161
        Me.lblVLCVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmGapStudyCP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1618, 864)
        Me.Controls.Add(Me.btnExit2)
        Me.Controls.Add(Me.pnlDataGrid)
        Me.Controls.Add(Me.sldrVideo)
        Me.Controls.Add(Me.pnlVideo)
        Me.Controls.Add(Me.pnlControls)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmGapStudyCP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gap Study COUNTpad 2"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sldrZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frVideoControls.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.frPlaybackSpeed.ResumeLayout(False)
        Me.frPlaybackSpeed.PerformLayout()
        CType(Me.sldrPlaybackSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frStartTime.ResumeLayout(False)
        Me.frStartTime.PerformLayout()
        Me.frGapData.ResumeLayout(False)
        Me.frDirections.ResumeLayout(False)
        Me.frApproaches.ResumeLayout(False)
        Me.frStudyInterval.ResumeLayout(False)
        CType(Me.AxVLC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldrVideo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVideo.ResumeLayout(False)
        Me.frXK80Status.ResumeLayout(False)
        CType(Me.picCPLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frGapStatusSB.ResumeLayout(False)
        Me.frGapStatusEB.ResumeLayout(False)
        Me.frGapStatusWB.ResumeLayout(False)
        Me.frGapStatusNB.ResumeLayout(False)
        Me.frGapStatus.ResumeLayout(False)
        Me.pnlControls.ResumeLayout(False)
        Me.pnlControls.PerformLayout()
        CType(Me.vaGapData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaGapData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDataGrid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
