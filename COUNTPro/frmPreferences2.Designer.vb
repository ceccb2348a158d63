<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreferences2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
<System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
<System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreferences2))
Me.chkTempGap = New System.Windows.Forms.CheckBox()
Me.PictureBox2 = New System.Windows.Forms.PictureBox()
Me.chkTemCPVehCount14 = New System.Windows.Forms.CheckBox()
Me.picCPFlex = New System.Windows.Forms.PictureBox()
Me.lblStatus = New System.Windows.Forms.Label()
Me.picVehCountCP = New System.Windows.Forms.PictureBox()
Me.chkTemCPFlex = New System.Windows.Forms.CheckBox()
Me.btnEditVideoPath = New System.Windows.Forms.Button()
Me.chkTemCPClassifier = New System.Windows.Forms.CheckBox()
Me.frEnabledTemplates = New System.Windows.Forms.GroupBox()
Me.picCPClassifier = New System.Windows.Forms.PictureBox()
Me.chkTemCOUNTpad = New System.Windows.Forms.CheckBox()
Me.picCountPad = New System.Windows.Forms.PictureBox()
Me.lblVideoFilePath = New System.Windows.Forms.Label()
Me.txtVideoFilesPath = New System.Windows.Forms.TextBox()
Me.txtReportTitle1 = New System.Windows.Forms.TextBox()
Me.frDateFormat = New System.Windows.Forms.GroupBox()
Me.cmbDateFormat = New System.Windows.Forms.ComboBox()
Me.frDualMonitorMode = New System.Windows.Forms.GroupBox()
Me.chkEnableDualMonitorMode = New System.Windows.Forms.CheckBox()
Me.btnEditPetraPro = New System.Windows.Forms.Button()
Me.btnEditXLS = New System.Windows.Forms.Button()
Me.btnEditPCTASPath = New System.Windows.Forms.Button()
Me.txtReportTitle2 = New System.Windows.Forms.TextBox()
Me.frCurrentRepTitles = New System.Windows.Forms.GroupBox()
Me.txtReportTitle3 = New System.Windows.Forms.TextBox()
Me.txtPetraProPath = New System.Windows.Forms.TextBox()
Me.lblCurrentDefaultTemplate = New System.Windows.Forms.Label()
Me.lblPetraProPath = New System.Windows.Forms.Label()
Me.txtXLSPath = New System.Windows.Forms.TextBox()
Me.lblExcelPath = New System.Windows.Forms.Label()
Me.btnCurHeight = New System.Windows.Forms.Button()
Me.btnCurWidth = New System.Windows.Forms.Button()
Me.txtCurDefaultTemplate = New System.Windows.Forms.TextBox()
Me.txtVideoAspectRatio = New System.Windows.Forms.TextBox()
Me.txtScreenHeight = New System.Windows.Forms.TextBox()
Me.frDefault = New System.Windows.Forms.GroupBox()
Me.txtScreenWidth = New System.Windows.Forms.TextBox()
Me.Label1 = New System.Windows.Forms.Label()
Me.lblScreenHeight = New System.Windows.Forms.Label()
Me.lblScreenWidth = New System.Windows.Forms.Label()
Me.chkSaveTempFileAfterInterval = New System.Windows.Forms.CheckBox()
Me.btnOk = New System.Windows.Forms.Button()
Me.btnCancel = New System.Windows.Forms.Button()
Me.txtPCTASPath = New System.Windows.Forms.TextBox()
Me.frDefaultTemplate = New System.Windows.Forms.GroupBox()
Me.btnSelectNewTemplate = New System.Windows.Forms.Button()
Me.diaFolder = New System.Windows.Forms.FolderBrowserDialog()
Me.lblPCTASStudyFiles = New System.Windows.Forms.Label()
Me.frPaths = New System.Windows.Forms.GroupBox()
CType(Me.PictureBox2,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.picCPFlex,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.picVehCountCP,System.ComponentModel.ISupportInitialize).BeginInit
Me.frEnabledTemplates.SuspendLayout
CType(Me.picCPClassifier,System.ComponentModel.ISupportInitialize).BeginInit
CType(Me.picCountPad,System.ComponentModel.ISupportInitialize).BeginInit
Me.frDateFormat.SuspendLayout
Me.frDualMonitorMode.SuspendLayout
Me.frCurrentRepTitles.SuspendLayout
Me.frDefault.SuspendLayout
Me.frDefaultTemplate.SuspendLayout
Me.frPaths.SuspendLayout
Me.SuspendLayout
'
'chkTempGap
'
Me.chkTempGap.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.chkTempGap.ForeColor = System.Drawing.Color.Black
Me.chkTempGap.Location = New System.Drawing.Point(635, 131)
Me.chkTempGap.Name = "chkTempGap"
Me.chkTempGap.Size = New System.Drawing.Size(139, 24)
Me.chkTempGap.TabIndex = 115
Me.chkTempGap.Text = "CP Gap"
Me.chkTempGap.UseVisualStyleBackColor = false
'
'PictureBox2
'
Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"),System.Drawing.Image)
Me.PictureBox2.Location = New System.Drawing.Point(635, 29)
Me.PictureBox2.Name = "PictureBox2"
Me.PictureBox2.Size = New System.Drawing.Size(140, 100)
Me.PictureBox2.TabIndex = 114
Me.PictureBox2.TabStop = false
'
'chkTemCPVehCount14
'
Me.chkTemCPVehCount14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.chkTemCPVehCount14.ForeColor = System.Drawing.Color.Black
Me.chkTemCPVehCount14.Location = New System.Drawing.Point(478, 132)
Me.chkTemCPVehCount14.Name = "chkTemCPVehCount14"
Me.chkTemCPVehCount14.Size = New System.Drawing.Size(139, 24)
Me.chkTemCPVehCount14.TabIndex = 113
Me.chkTemCPVehCount14.Text = "CP Veh Count 14"
Me.chkTemCPVehCount14.UseVisualStyleBackColor = false
'
'picCPFlex
'
Me.picCPFlex.Image = CType(resources.GetObject("picCPFlex.Image"),System.Drawing.Image)
Me.picCPFlex.Location = New System.Drawing.Point(322, 29)
Me.picCPFlex.Name = "picCPFlex"
Me.picCPFlex.Size = New System.Drawing.Size(140, 100)
Me.picCPFlex.TabIndex = 104
Me.picCPFlex.TabStop = false
'
'lblStatus
'
Me.lblStatus.BackColor = System.Drawing.Color.LightBlue
Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.lblStatus.Location = New System.Drawing.Point(9, 613)
Me.lblStatus.Name = "lblStatus"
Me.lblStatus.Size = New System.Drawing.Size(668, 30)
Me.lblStatus.TabIndex = 104
Me.lblStatus.Text = "Edit settings then click Ok to save. Click Cancel to exit without saving."
Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.lblStatus.Visible = false
'
'picVehCountCP
'
Me.picVehCountCP.Image = CType(resources.GetObject("picVehCountCP.Image"),System.Drawing.Image)
Me.picVehCountCP.Location = New System.Drawing.Point(478, 29)
Me.picVehCountCP.Name = "picVehCountCP"
Me.picVehCountCP.Size = New System.Drawing.Size(140, 100)
Me.picVehCountCP.TabIndex = 112
Me.picVehCountCP.TabStop = false
'
'chkTemCPFlex
'
Me.chkTemCPFlex.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.chkTemCPFlex.ForeColor = System.Drawing.Color.Black
Me.chkTemCPFlex.Location = New System.Drawing.Point(323, 131)
Me.chkTemCPFlex.Name = "chkTemCPFlex"
Me.chkTemCPFlex.Size = New System.Drawing.Size(139, 24)
Me.chkTemCPFlex.TabIndex = 105
Me.chkTemCPFlex.Text = "COUNTpad Flex"
Me.chkTemCPFlex.UseVisualStyleBackColor = false
'
'btnEditVideoPath
'
Me.btnEditVideoPath.BackColor = System.Drawing.Color.SteelBlue
Me.btnEditVideoPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.btnEditVideoPath.ForeColor = System.Drawing.Color.White
Me.btnEditVideoPath.Location = New System.Drawing.Point(617, 110)
Me.btnEditVideoPath.Name = "btnEditVideoPath"
Me.btnEditVideoPath.Size = New System.Drawing.Size(38, 22)
Me.btnEditVideoPath.TabIndex = 96
Me.btnEditVideoPath.Text = "Edit"
Me.btnEditVideoPath.UseVisualStyleBackColor = false
'
'chkTemCPClassifier
'
Me.chkTemCPClassifier.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.chkTemCPClassifier.ForeColor = System.Drawing.Color.Black
Me.chkTemCPClassifier.Location = New System.Drawing.Point(166, 131)
Me.chkTemCPClassifier.Name = "chkTemCPClassifier"
Me.chkTemCPClassifier.Size = New System.Drawing.Size(140, 24)
Me.chkTemCPClassifier.TabIndex = 103
Me.chkTemCPClassifier.Text = "COUNTpad Classifier"
Me.chkTemCPClassifier.UseVisualStyleBackColor = false
'
'frEnabledTemplates
'
Me.frEnabledTemplates.Controls.Add(Me.chkTempGap)
Me.frEnabledTemplates.Controls.Add(Me.PictureBox2)
Me.frEnabledTemplates.Controls.Add(Me.chkTemCPVehCount14)
Me.frEnabledTemplates.Controls.Add(Me.picVehCountCP)
Me.frEnabledTemplates.Controls.Add(Me.picCPFlex)
Me.frEnabledTemplates.Controls.Add(Me.chkTemCPFlex)
Me.frEnabledTemplates.Controls.Add(Me.chkTemCPClassifier)
Me.frEnabledTemplates.Controls.Add(Me.picCPClassifier)
Me.frEnabledTemplates.Controls.Add(Me.chkTemCOUNTpad)
Me.frEnabledTemplates.Controls.Add(Me.picCountPad)
Me.frEnabledTemplates.ForeColor = System.Drawing.Color.Black
Me.frEnabledTemplates.Location = New System.Drawing.Point(12, 290)
Me.frEnabledTemplates.Name = "frEnabledTemplates"
Me.frEnabledTemplates.Size = New System.Drawing.Size(985, 209)
Me.frEnabledTemplates.TabIndex = 109
Me.frEnabledTemplates.TabStop = false
Me.frEnabledTemplates.Text = "Check COUNTpad Templates You Own"
'
'picCPClassifier
'
Me.picCPClassifier.Image = CType(resources.GetObject("picCPClassifier.Image"),System.Drawing.Image)
Me.picCPClassifier.Location = New System.Drawing.Point(166, 29)
Me.picCPClassifier.Name = "picCPClassifier"
Me.picCPClassifier.Size = New System.Drawing.Size(140, 100)
Me.picCPClassifier.TabIndex = 102
Me.picCPClassifier.TabStop = false
'
'chkTemCOUNTpad
'
Me.chkTemCOUNTpad.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.chkTemCOUNTpad.Checked = true
Me.chkTemCOUNTpad.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkTemCOUNTpad.ForeColor = System.Drawing.Color.Black
Me.chkTemCOUNTpad.Location = New System.Drawing.Point(6, 131)
Me.chkTemCOUNTpad.Name = "chkTemCOUNTpad"
Me.chkTemCOUNTpad.Size = New System.Drawing.Size(140, 24)
Me.chkTemCOUNTpad.TabIndex = 93
Me.chkTemCOUNTpad.Text = "COUNTpad Turn"
Me.chkTemCOUNTpad.UseVisualStyleBackColor = false
'
'picCountPad
'
Me.picCountPad.Image = CType(resources.GetObject("picCountPad.Image"),System.Drawing.Image)
Me.picCountPad.Location = New System.Drawing.Point(6, 29)
Me.picCountPad.Name = "picCountPad"
Me.picCountPad.Size = New System.Drawing.Size(140, 100)
Me.picCountPad.TabIndex = 92
Me.picCountPad.TabStop = false
'
'lblVideoFilePath
'
Me.lblVideoFilePath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.lblVideoFilePath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.lblVideoFilePath.ForeColor = System.Drawing.Color.Black
Me.lblVideoFilePath.Location = New System.Drawing.Point(7, 110)
Me.lblVideoFilePath.Name = "lblVideoFilePath"
Me.lblVideoFilePath.Size = New System.Drawing.Size(158, 22)
Me.lblVideoFilePath.TabIndex = 94
Me.lblVideoFilePath.Text = "Video Files Path"
Me.lblVideoFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'txtVideoFilesPath
'
Me.txtVideoFilesPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.txtVideoFilesPath.Location = New System.Drawing.Point(168, 110)
Me.txtVideoFilesPath.Name = "txtVideoFilesPath"
Me.txtVideoFilesPath.Size = New System.Drawing.Size(449, 22)
Me.txtVideoFilesPath.TabIndex = 95
'
'txtReportTitle1
'
Me.txtReportTitle1.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.txtReportTitle1.Location = New System.Drawing.Point(5, 24)
Me.txtReportTitle1.Name = "txtReportTitle1"
Me.txtReportTitle1.Size = New System.Drawing.Size(298, 26)
Me.txtReportTitle1.TabIndex = 88
Me.txtReportTitle1.Text = "Report Title 1"
Me.txtReportTitle1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'frDateFormat
'
Me.frDateFormat.Controls.Add(Me.cmbDateFormat)
Me.frDateFormat.ForeColor = System.Drawing.Color.Black
Me.frDateFormat.Location = New System.Drawing.Point(10, 160)
Me.frDateFormat.Name = "frDateFormat"
Me.frDateFormat.Size = New System.Drawing.Size(127, 64)
Me.frDateFormat.TabIndex = 112
Me.frDateFormat.TabStop = false
Me.frDateFormat.Text = "Date Format"
'
'cmbDateFormat
'
Me.cmbDateFormat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.cmbDateFormat.FormattingEnabled = true
Me.cmbDateFormat.Items.AddRange(New Object() {"MM/DD/YY", "DD/MM/YY", "YY/MM/DD"})
Me.cmbDateFormat.Location = New System.Drawing.Point(13, 19)
Me.cmbDateFormat.Name = "cmbDateFormat"
Me.cmbDateFormat.Size = New System.Drawing.Size(98, 24)
Me.cmbDateFormat.TabIndex = 0
Me.cmbDateFormat.Text = "MM/DD/YY"
'
'frDualMonitorMode
'
Me.frDualMonitorMode.BackColor = System.Drawing.Color.Gray
Me.frDualMonitorMode.Controls.Add(Me.chkEnableDualMonitorMode)
Me.frDualMonitorMode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.frDualMonitorMode.ForeColor = System.Drawing.Color.Black
Me.frDualMonitorMode.Location = New System.Drawing.Point(161, 162)
Me.frDualMonitorMode.Name = "frDualMonitorMode"
Me.frDualMonitorMode.Size = New System.Drawing.Size(236, 62)
Me.frDualMonitorMode.TabIndex = 111
Me.frDualMonitorMode.TabStop = false
Me.frDualMonitorMode.Text = "Dual Monitor Mode"
Me.frDualMonitorMode.Visible = false
'
'chkEnableDualMonitorMode
'
Me.chkEnableDualMonitorMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
Me.chkEnableDualMonitorMode.Checked = true
Me.chkEnableDualMonitorMode.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkEnableDualMonitorMode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.chkEnableDualMonitorMode.ForeColor = System.Drawing.Color.DarkGray
Me.chkEnableDualMonitorMode.Location = New System.Drawing.Point(7, 19)
Me.chkEnableDualMonitorMode.Name = "chkEnableDualMonitorMode"
Me.chkEnableDualMonitorMode.Size = New System.Drawing.Size(220, 21)
Me.chkEnableDualMonitorMode.TabIndex = 83
Me.chkEnableDualMonitorMode.Text = "Enable Dual Monitor Mode"
Me.chkEnableDualMonitorMode.UseVisualStyleBackColor = false
'
'btnEditPetraPro
'
Me.btnEditPetraPro.BackColor = System.Drawing.Color.SteelBlue
Me.btnEditPetraPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.btnEditPetraPro.ForeColor = System.Drawing.Color.White
Me.btnEditPetraPro.Location = New System.Drawing.Point(617, 80)
Me.btnEditPetraPro.Name = "btnEditPetraPro"
Me.btnEditPetraPro.Size = New System.Drawing.Size(38, 22)
Me.btnEditPetraPro.TabIndex = 93
Me.btnEditPetraPro.Text = "Edit"
Me.btnEditPetraPro.UseVisualStyleBackColor = false
'
'btnEditXLS
'
Me.btnEditXLS.BackColor = System.Drawing.Color.SteelBlue
Me.btnEditXLS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.btnEditXLS.ForeColor = System.Drawing.Color.White
Me.btnEditXLS.Location = New System.Drawing.Point(617, 50)
Me.btnEditXLS.Name = "btnEditXLS"
Me.btnEditXLS.Size = New System.Drawing.Size(38, 22)
Me.btnEditXLS.TabIndex = 92
Me.btnEditXLS.Text = "Edit"
Me.btnEditXLS.UseVisualStyleBackColor = false
'
'btnEditPCTASPath
'
Me.btnEditPCTASPath.BackColor = System.Drawing.Color.SteelBlue
Me.btnEditPCTASPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.btnEditPCTASPath.ForeColor = System.Drawing.Color.White
Me.btnEditPCTASPath.Location = New System.Drawing.Point(617, 20)
Me.btnEditPCTASPath.Name = "btnEditPCTASPath"
Me.btnEditPCTASPath.Size = New System.Drawing.Size(38, 22)
Me.btnEditPCTASPath.TabIndex = 86
Me.btnEditPCTASPath.Text = "Edit"
Me.btnEditPCTASPath.UseVisualStyleBackColor = false
'
'txtReportTitle2
'
Me.txtReportTitle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.txtReportTitle2.Location = New System.Drawing.Point(5, 60)
Me.txtReportTitle2.Name = "txtReportTitle2"
Me.txtReportTitle2.Size = New System.Drawing.Size(298, 22)
Me.txtReportTitle2.TabIndex = 89
Me.txtReportTitle2.Text = "Report Title 2"
Me.txtReportTitle2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'frCurrentRepTitles
'
Me.frCurrentRepTitles.Controls.Add(Me.txtReportTitle3)
Me.frCurrentRepTitles.Controls.Add(Me.txtReportTitle2)
Me.frCurrentRepTitles.Controls.Add(Me.txtReportTitle1)
Me.frCurrentRepTitles.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.frCurrentRepTitles.ForeColor = System.Drawing.Color.Black
Me.frCurrentRepTitles.Location = New System.Drawing.Point(686, 156)
Me.frCurrentRepTitles.Name = "frCurrentRepTitles"
Me.frCurrentRepTitles.Size = New System.Drawing.Size(311, 128)
Me.frCurrentRepTitles.TabIndex = 110
Me.frCurrentRepTitles.TabStop = false
Me.frCurrentRepTitles.Text = "Current Report Titles"
'
'txtReportTitle3
'
Me.txtReportTitle3.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.txtReportTitle3.Location = New System.Drawing.Point(5, 92)
Me.txtReportTitle3.Name = "txtReportTitle3"
Me.txtReportTitle3.Size = New System.Drawing.Size(298, 21)
Me.txtReportTitle3.TabIndex = 90
Me.txtReportTitle3.Text = "Report Title 3"
Me.txtReportTitle3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
'
'txtPetraProPath
'
Me.txtPetraProPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.txtPetraProPath.Location = New System.Drawing.Point(168, 80)
Me.txtPetraProPath.Name = "txtPetraProPath"
Me.txtPetraProPath.Size = New System.Drawing.Size(449, 22)
Me.txtPetraProPath.TabIndex = 91
'
'lblCurrentDefaultTemplate
'
Me.lblCurrentDefaultTemplate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.lblCurrentDefaultTemplate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.lblCurrentDefaultTemplate.ForeColor = System.Drawing.Color.Black
Me.lblCurrentDefaultTemplate.Location = New System.Drawing.Point(6, 24)
Me.lblCurrentDefaultTemplate.Name = "lblCurrentDefaultTemplate"
Me.lblCurrentDefaultTemplate.Size = New System.Drawing.Size(224, 22)
Me.lblCurrentDefaultTemplate.TabIndex = 88
Me.lblCurrentDefaultTemplate.Text = "Current Default Template"
Me.lblCurrentDefaultTemplate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblPetraProPath
'
Me.lblPetraProPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.lblPetraProPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.lblPetraProPath.ForeColor = System.Drawing.Color.Black
Me.lblPetraProPath.Location = New System.Drawing.Point(7, 80)
Me.lblPetraProPath.Name = "lblPetraProPath"
Me.lblPetraProPath.Size = New System.Drawing.Size(158, 22)
Me.lblPetraProPath.TabIndex = 90
Me.lblPetraProPath.Text = "PetraPro Study Files"
Me.lblPetraProPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'txtXLSPath
'
Me.txtXLSPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.txtXLSPath.Location = New System.Drawing.Point(168, 50)
Me.txtXLSPath.Name = "txtXLSPath"
Me.txtXLSPath.Size = New System.Drawing.Size(449, 22)
Me.txtXLSPath.TabIndex = 89
'
'lblExcelPath
'
Me.lblExcelPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.lblExcelPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.lblExcelPath.ForeColor = System.Drawing.Color.Black
Me.lblExcelPath.Location = New System.Drawing.Point(7, 50)
Me.lblExcelPath.Name = "lblExcelPath"
Me.lblExcelPath.Size = New System.Drawing.Size(158, 22)
Me.lblExcelPath.TabIndex = 88
Me.lblExcelPath.Text = "Excel (.xls) Study Files "
Me.lblExcelPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'btnCurHeight
'
Me.btnCurHeight.BackColor = System.Drawing.Color.SteelBlue
Me.btnCurHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.btnCurHeight.ForeColor = System.Drawing.Color.White
Me.btnCurHeight.Location = New System.Drawing.Point(160, 74)
Me.btnCurHeight.Name = "btnCurHeight"
Me.btnCurHeight.Size = New System.Drawing.Size(50, 22)
Me.btnCurHeight.TabIndex = 104
Me.btnCurHeight.Text = "Cur H"
Me.btnCurHeight.UseVisualStyleBackColor = false
'
'btnCurWidth
'
Me.btnCurWidth.BackColor = System.Drawing.Color.SteelBlue
Me.btnCurWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.btnCurWidth.ForeColor = System.Drawing.Color.White
Me.btnCurWidth.Location = New System.Drawing.Point(160, 46)
Me.btnCurWidth.Name = "btnCurWidth"
Me.btnCurWidth.Size = New System.Drawing.Size(50, 22)
Me.btnCurWidth.TabIndex = 103
Me.btnCurWidth.Text = "Cur W"
Me.btnCurWidth.UseVisualStyleBackColor = false
'
'txtCurDefaultTemplate
'
Me.txtCurDefaultTemplate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.txtCurDefaultTemplate.Location = New System.Drawing.Point(242, 24)
Me.txtCurDefaultTemplate.Name = "txtCurDefaultTemplate"
Me.txtCurDefaultTemplate.Size = New System.Drawing.Size(350, 22)
Me.txtCurDefaultTemplate.TabIndex = 96
'
'txtVideoAspectRatio
'
Me.txtVideoAspectRatio.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.txtVideoAspectRatio.Location = New System.Drawing.Point(214, 106)
Me.txtVideoAspectRatio.Name = "txtVideoAspectRatio"
Me.txtVideoAspectRatio.Size = New System.Drawing.Size(67, 22)
Me.txtVideoAspectRatio.TabIndex = 102
'
'txtScreenHeight
'
Me.txtScreenHeight.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.txtScreenHeight.Location = New System.Drawing.Point(214, 76)
Me.txtScreenHeight.Name = "txtScreenHeight"
Me.txtScreenHeight.Size = New System.Drawing.Size(67, 22)
Me.txtScreenHeight.TabIndex = 101
'
'frDefault
'
Me.frDefault.Controls.Add(Me.btnCurHeight)
Me.frDefault.Controls.Add(Me.btnCurWidth)
Me.frDefault.Controls.Add(Me.txtVideoAspectRatio)
Me.frDefault.Controls.Add(Me.txtScreenHeight)
Me.frDefault.Controls.Add(Me.txtScreenWidth)
Me.frDefault.Controls.Add(Me.Label1)
Me.frDefault.Controls.Add(Me.lblScreenHeight)
Me.frDefault.Controls.Add(Me.lblScreenWidth)
Me.frDefault.Controls.Add(Me.chkSaveTempFileAfterInterval)
Me.frDefault.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.frDefault.ForeColor = System.Drawing.Color.Black
Me.frDefault.Location = New System.Drawing.Point(686, 16)
Me.frDefault.Name = "frDefault"
Me.frDefault.Size = New System.Drawing.Size(311, 138)
Me.frDefault.TabIndex = 106
Me.frDefault.TabStop = false
Me.frDefault.Text = "Default Settings"
'
'txtScreenWidth
'
Me.txtScreenWidth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.txtScreenWidth.Location = New System.Drawing.Point(214, 46)
Me.txtScreenWidth.Name = "txtScreenWidth"
Me.txtScreenWidth.Size = New System.Drawing.Size(67, 22)
Me.txtScreenWidth.TabIndex = 100
'
'Label1
'
Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.Label1.ForeColor = System.Drawing.Color.Black
Me.Label1.Location = New System.Drawing.Point(6, 106)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(178, 22)
Me.Label1.TabIndex = 89
Me.Label1.Text = "Video Aspect Ratio (x.xx)"
Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblScreenHeight
'
Me.lblScreenHeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.lblScreenHeight.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.lblScreenHeight.ForeColor = System.Drawing.Color.Black
Me.lblScreenHeight.Location = New System.Drawing.Point(6, 76)
Me.lblScreenHeight.Name = "lblScreenHeight"
Me.lblScreenHeight.Size = New System.Drawing.Size(150, 22)
Me.lblScreenHeight.TabIndex = 88
Me.lblScreenHeight.Text = "Screen Height (pixels)"
Me.lblScreenHeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'lblScreenWidth
'
Me.lblScreenWidth.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.lblScreenWidth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.lblScreenWidth.ForeColor = System.Drawing.Color.Black
Me.lblScreenWidth.Location = New System.Drawing.Point(6, 46)
Me.lblScreenWidth.Name = "lblScreenWidth"
Me.lblScreenWidth.Size = New System.Drawing.Size(150, 22)
Me.lblScreenWidth.TabIndex = 87
Me.lblScreenWidth.Text = "Screen Width (pixels)"
Me.lblScreenWidth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'chkSaveTempFileAfterInterval
'
Me.chkSaveTempFileAfterInterval.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.chkSaveTempFileAfterInterval.Checked = true
Me.chkSaveTempFileAfterInterval.CheckState = System.Windows.Forms.CheckState.Checked
Me.chkSaveTempFileAfterInterval.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.chkSaveTempFileAfterInterval.ForeColor = System.Drawing.Color.Black
Me.chkSaveTempFileAfterInterval.Location = New System.Drawing.Point(7, 19)
Me.chkSaveTempFileAfterInterval.Name = "chkSaveTempFileAfterInterval"
Me.chkSaveTempFileAfterInterval.Size = New System.Drawing.Size(274, 21)
Me.chkSaveTempFileAfterInterval.TabIndex = 83
Me.chkSaveTempFileAfterInterval.Text = "Save Temp File After Every Interval"
Me.chkSaveTempFileAfterInterval.UseVisualStyleBackColor = false
'
'btnOk
'
Me.btnOk.BackColor = System.Drawing.Color.SteelBlue
Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.btnOk.ForeColor = System.Drawing.Color.White
Me.btnOk.Location = New System.Drawing.Point(782, 613)
Me.btnOk.Name = "btnOk"
Me.btnOk.Size = New System.Drawing.Size(71, 31)
Me.btnOk.TabIndex = 105
Me.btnOk.Text = "Ok"
Me.btnOk.UseVisualStyleBackColor = false
'
'btnCancel
'
Me.btnCancel.BackColor = System.Drawing.Color.SteelBlue
Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.btnCancel.ForeColor = System.Drawing.Color.White
Me.btnCancel.Location = New System.Drawing.Point(926, 612)
Me.btnCancel.Name = "btnCancel"
Me.btnCancel.Size = New System.Drawing.Size(71, 31)
Me.btnCancel.TabIndex = 103
Me.btnCancel.Text = "Cancel"
Me.btnCancel.UseVisualStyleBackColor = false
'
'txtPCTASPath
'
Me.txtPCTASPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.txtPCTASPath.Location = New System.Drawing.Point(166, 20)
Me.txtPCTASPath.Name = "txtPCTASPath"
Me.txtPCTASPath.Size = New System.Drawing.Size(451, 22)
Me.txtPCTASPath.TabIndex = 87
'
'frDefaultTemplate
'
Me.frDefaultTemplate.Controls.Add(Me.btnSelectNewTemplate)
Me.frDefaultTemplate.Controls.Add(Me.txtCurDefaultTemplate)
Me.frDefaultTemplate.Controls.Add(Me.lblCurrentDefaultTemplate)
Me.frDefaultTemplate.ForeColor = System.Drawing.Color.Black
Me.frDefaultTemplate.Location = New System.Drawing.Point(12, 525)
Me.frDefaultTemplate.Name = "frDefaultTemplate"
Me.frDefaultTemplate.Size = New System.Drawing.Size(985, 64)
Me.frDefaultTemplate.TabIndex = 108
Me.frDefaultTemplate.TabStop = false
Me.frDefaultTemplate.Text = "Default Template"
'
'btnSelectNewTemplate
'
Me.btnSelectNewTemplate.BackColor = System.Drawing.Color.SteelBlue
Me.btnSelectNewTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.btnSelectNewTemplate.ForeColor = System.Drawing.Color.White
Me.btnSelectNewTemplate.Location = New System.Drawing.Point(782, 19)
Me.btnSelectNewTemplate.Name = "btnSelectNewTemplate"
Me.btnSelectNewTemplate.Size = New System.Drawing.Size(191, 33)
Me.btnSelectNewTemplate.TabIndex = 97
Me.btnSelectNewTemplate.Text = "Select New Default Template"
Me.btnSelectNewTemplate.UseVisualStyleBackColor = false
'
'lblPCTASStudyFiles
'
Me.lblPCTASStudyFiles.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(192,Byte),Integer))
Me.lblPCTASStudyFiles.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.lblPCTASStudyFiles.ForeColor = System.Drawing.Color.Black
Me.lblPCTASStudyFiles.Location = New System.Drawing.Point(7, 20)
Me.lblPCTASStudyFiles.Name = "lblPCTASStudyFiles"
Me.lblPCTASStudyFiles.Size = New System.Drawing.Size(158, 22)
Me.lblPCTASStudyFiles.TabIndex = 86
Me.lblPCTASStudyFiles.Text = "COUNTpro Study Files"
Me.lblPCTASStudyFiles.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
'
'frPaths
'
Me.frPaths.Controls.Add(Me.btnEditVideoPath)
Me.frPaths.Controls.Add(Me.txtVideoFilesPath)
Me.frPaths.Controls.Add(Me.lblVideoFilePath)
Me.frPaths.Controls.Add(Me.btnEditPetraPro)
Me.frPaths.Controls.Add(Me.btnEditXLS)
Me.frPaths.Controls.Add(Me.btnEditPCTASPath)
Me.frPaths.Controls.Add(Me.txtPetraProPath)
Me.frPaths.Controls.Add(Me.lblPetraProPath)
Me.frPaths.Controls.Add(Me.txtXLSPath)
Me.frPaths.Controls.Add(Me.lblExcelPath)
Me.frPaths.Controls.Add(Me.txtPCTASPath)
Me.frPaths.Controls.Add(Me.lblPCTASStudyFiles)
Me.frPaths.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.frPaths.ForeColor = System.Drawing.Color.Black
Me.frPaths.Location = New System.Drawing.Point(12, 12)
Me.frPaths.Name = "frPaths"
Me.frPaths.Size = New System.Drawing.Size(668, 142)
Me.frPaths.TabIndex = 107
Me.frPaths.TabStop = false
Me.frPaths.Text = "Default Paths"
'
'frmPreferences2
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 14!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(1003, 649)
Me.Controls.Add(Me.lblStatus)
Me.Controls.Add(Me.frEnabledTemplates)
Me.Controls.Add(Me.frDateFormat)
Me.Controls.Add(Me.frDualMonitorMode)
Me.Controls.Add(Me.frCurrentRepTitles)
Me.Controls.Add(Me.frDefault)
Me.Controls.Add(Me.btnOk)
Me.Controls.Add(Me.btnCancel)
Me.Controls.Add(Me.frDefaultTemplate)
Me.Controls.Add(Me.frPaths)
Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
Me.Name = "frmPreferences2"
Me.Text = "frmPreferences2"
CType(Me.PictureBox2,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.picCPFlex,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.picVehCountCP,System.ComponentModel.ISupportInitialize).EndInit
Me.frEnabledTemplates.ResumeLayout(false)
CType(Me.picCPClassifier,System.ComponentModel.ISupportInitialize).EndInit
CType(Me.picCountPad,System.ComponentModel.ISupportInitialize).EndInit
Me.frDateFormat.ResumeLayout(false)
Me.frDualMonitorMode.ResumeLayout(false)
Me.frCurrentRepTitles.ResumeLayout(false)
Me.frCurrentRepTitles.PerformLayout
Me.frDefault.ResumeLayout(false)
Me.frDefault.PerformLayout
Me.frDefaultTemplate.ResumeLayout(false)
Me.frDefaultTemplate.PerformLayout
Me.frPaths.ResumeLayout(false)
Me.frPaths.PerformLayout
Me.ResumeLayout(false)

End Sub
    Friend WithEvents chkTempGap As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents chkTemCPVehCount14 As System.Windows.Forms.CheckBox
    Friend WithEvents picCPFlex As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents picVehCountCP As System.Windows.Forms.PictureBox
    Friend WithEvents chkTemCPFlex As System.Windows.Forms.CheckBox
    Friend WithEvents btnEditVideoPath As System.Windows.Forms.Button
    Friend WithEvents chkTemCPClassifier As System.Windows.Forms.CheckBox
    Friend WithEvents frEnabledTemplates As System.Windows.Forms.GroupBox
    Friend WithEvents picCPClassifier As System.Windows.Forms.PictureBox
    Friend WithEvents chkTemCOUNTpad As System.Windows.Forms.CheckBox
    Friend WithEvents picCountPad As System.Windows.Forms.PictureBox
    Friend WithEvents lblVideoFilePath As System.Windows.Forms.Label
    Friend WithEvents txtVideoFilesPath As System.Windows.Forms.TextBox
    Friend WithEvents txtReportTitle1 As System.Windows.Forms.TextBox
    Friend WithEvents frDateFormat As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents frDualMonitorMode As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableDualMonitorMode As System.Windows.Forms.CheckBox
    Friend WithEvents btnEditPetraPro As System.Windows.Forms.Button
    Friend WithEvents btnEditXLS As System.Windows.Forms.Button
    Friend WithEvents btnEditPCTASPath As System.Windows.Forms.Button
    Friend WithEvents txtReportTitle2 As System.Windows.Forms.TextBox
    Friend WithEvents frCurrentRepTitles As System.Windows.Forms.GroupBox
    Friend WithEvents txtReportTitle3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPetraProPath As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrentDefaultTemplate As System.Windows.Forms.Label
    Friend WithEvents lblPetraProPath As System.Windows.Forms.Label
    Friend WithEvents txtXLSPath As System.Windows.Forms.TextBox
    Friend WithEvents lblExcelPath As System.Windows.Forms.Label
    Friend WithEvents btnCurHeight As System.Windows.Forms.Button
    Friend WithEvents btnCurWidth As System.Windows.Forms.Button
    Friend WithEvents txtCurDefaultTemplate As System.Windows.Forms.TextBox
    Friend WithEvents txtVideoAspectRatio As System.Windows.Forms.TextBox
    Friend WithEvents txtScreenHeight As System.Windows.Forms.TextBox
    Friend WithEvents frDefault As System.Windows.Forms.GroupBox
    Friend WithEvents txtScreenWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblScreenHeight As System.Windows.Forms.Label
    Friend WithEvents lblScreenWidth As System.Windows.Forms.Label
    Friend WithEvents chkSaveTempFileAfterInterval As System.Windows.Forms.CheckBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtPCTASPath As System.Windows.Forms.TextBox
    Friend WithEvents frDefaultTemplate As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectNewTemplate As System.Windows.Forms.Button
    Friend WithEvents diaFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblPCTASStudyFiles As System.Windows.Forms.Label
    Friend WithEvents frPaths As System.Windows.Forms.GroupBox
End Class
