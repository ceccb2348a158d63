<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportTurnCPClassifier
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
        Me.components = New System.ComponentModel.Container
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportTurnCPClassifier))
        Me.frExportParms = New System.Windows.Forms.GroupBox
        Me.txtPetraProFilePath = New System.Windows.Forms.TextBox
        Me.btnPetraProPath = New System.Windows.Forms.Button
        Me.lblPetraProFilePath = New System.Windows.Forms.Label
        Me.btmCopyEB = New System.Windows.Forms.Button
        Me.btnCopyNB = New System.Windows.Forms.Button
        Me.txtStreetNameWB = New System.Windows.Forms.TextBox
        Me.lblStreetNameWB = New System.Windows.Forms.Label
        Me.txtStreetNameEB = New System.Windows.Forms.TextBox
        Me.lblStreetNameEB = New System.Windows.Forms.Label
        Me.btnXLSPath = New System.Windows.Forms.Button
        Me.txtXLSFilePath = New System.Windows.Forms.TextBox
        Me.lblXLSFilePath = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.lblFileName = New System.Windows.Forms.Label
        Me.txtSiteCode = New System.Windows.Forms.TextBox
        Me.lblSiteCode = New System.Windows.Forms.Label
        Me.txtInterval = New System.Windows.Forms.TextBox
        Me.lblInterval = New System.Windows.Forms.Label
        Me.txtStartTime = New System.Windows.Forms.TextBox
        Me.lblStartTime = New System.Windows.Forms.Label
        Me.txtStudyDate = New System.Windows.Forms.TextBox
        Me.lblStudyDate = New System.Windows.Forms.Label
        Me.btnExportToExcel = New System.Windows.Forms.Button
        Me.txtStreetNameSB = New System.Windows.Forms.TextBox
        Me.lblStreet2Name = New System.Windows.Forms.Label
        Me.txtStreetNameNB = New System.Windows.Forms.TextBox
        Me.lblStreetNameNB = New System.Windows.Forms.Label
        Me.btnExport2PetraPro = New System.Windows.Forms.Button
        Me.Data = New FarPoint.Win.Spread.SheetView
        Me.vaExpClassifier = New FarPoint.Win.Spread.FpSpread
        Me.StudyInfo = New FarPoint.Win.Spread.SheetView
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnExit = New System.Windows.Forms.Button
        Me.diaExportPath = New System.Windows.Forms.FolderBrowserDialog
        Me.frExportParms.SuspendLayout()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaExpClassifier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StudyInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frExportParms
        '
        Me.frExportParms.Controls.Add(Me.txtPetraProFilePath)
        Me.frExportParms.Controls.Add(Me.btnPetraProPath)
        Me.frExportParms.Controls.Add(Me.lblPetraProFilePath)
        Me.frExportParms.Controls.Add(Me.btmCopyEB)
        Me.frExportParms.Controls.Add(Me.btnCopyNB)
        Me.frExportParms.Controls.Add(Me.txtStreetNameWB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameWB)
        Me.frExportParms.Controls.Add(Me.txtStreetNameEB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameEB)
        Me.frExportParms.Controls.Add(Me.btnXLSPath)
        Me.frExportParms.Controls.Add(Me.txtXLSFilePath)
        Me.frExportParms.Controls.Add(Me.lblXLSFilePath)
        Me.frExportParms.Controls.Add(Me.txtFileName)
        Me.frExportParms.Controls.Add(Me.lblFileName)
        Me.frExportParms.Controls.Add(Me.txtSiteCode)
        Me.frExportParms.Controls.Add(Me.lblSiteCode)
        Me.frExportParms.Controls.Add(Me.txtInterval)
        Me.frExportParms.Controls.Add(Me.lblInterval)
        Me.frExportParms.Controls.Add(Me.txtStartTime)
        Me.frExportParms.Controls.Add(Me.lblStartTime)
        Me.frExportParms.Controls.Add(Me.txtStudyDate)
        Me.frExportParms.Controls.Add(Me.lblStudyDate)
        Me.frExportParms.Controls.Add(Me.btnExportToExcel)
        Me.frExportParms.Controls.Add(Me.txtStreetNameSB)
        Me.frExportParms.Controls.Add(Me.lblStreet2Name)
        Me.frExportParms.Controls.Add(Me.txtStreetNameNB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameNB)
        Me.frExportParms.Controls.Add(Me.btnExport2PetraPro)
        Me.frExportParms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frExportParms.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frExportParms.Location = New System.Drawing.Point(3, 3)
        Me.frExportParms.Name = "frExportParms"
        Me.frExportParms.Size = New System.Drawing.Size(667, 428)
        Me.frExportParms.TabIndex = 29
        Me.frExportParms.TabStop = False
        Me.frExportParms.Text = "Export Parameters"
        '
        'txtPetraProFilePath
        '
        Me.txtPetraProFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPetraProFilePath.Location = New System.Drawing.Point(150, 50)
        Me.txtPetraProFilePath.Name = "txtPetraProFilePath"
        Me.txtPetraProFilePath.Size = New System.Drawing.Size(391, 22)
        Me.txtPetraProFilePath.TabIndex = 2
        '
        'btnPetraProPath
        '
        Me.btnPetraProPath.BackColor = System.Drawing.Color.SteelBlue
        Me.btnPetraProPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPetraProPath.ForeColor = System.Drawing.Color.White
        Me.btnPetraProPath.Location = New System.Drawing.Point(595, 50)
        Me.btnPetraProPath.Name = "btnPetraProPath"
        Me.btnPetraProPath.Size = New System.Drawing.Size(64, 24)
        Me.btnPetraProPath.TabIndex = 95
        Me.btnPetraProPath.Text = "Change"
        Me.btnPetraProPath.UseVisualStyleBackColor = False
        '
        'lblPetraProFilePath
        '
        Me.lblPetraProFilePath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPetraProFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPetraProFilePath.ForeColor = System.Drawing.Color.Black
        Me.lblPetraProFilePath.Location = New System.Drawing.Point(5, 50)
        Me.lblPetraProFilePath.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPetraProFilePath.Name = "lblPetraProFilePath"
        Me.lblPetraProFilePath.Size = New System.Drawing.Size(140, 24)
        Me.lblPetraProFilePath.TabIndex = 94
        Me.lblPetraProFilePath.Text = "PetraPro File Path"
        Me.lblPetraProFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btmCopyEB
        '
        Me.btmCopyEB.BackColor = System.Drawing.Color.SteelBlue
        Me.btmCopyEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btmCopyEB.ForeColor = System.Drawing.Color.White
        Me.btmCopyEB.Location = New System.Drawing.Point(595, 339)
        Me.btmCopyEB.Name = "btmCopyEB"
        Me.btmCopyEB.Size = New System.Drawing.Size(64, 24)
        Me.btmCopyEB.TabIndex = 90
        Me.btmCopyEB.Text = "Copy EB"
        Me.btmCopyEB.UseVisualStyleBackColor = False
        '
        'btnCopyNB
        '
        Me.btnCopyNB.BackColor = System.Drawing.Color.SteelBlue
        Me.btnCopyNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyNB.ForeColor = System.Drawing.Color.White
        Me.btnCopyNB.Location = New System.Drawing.Point(595, 269)
        Me.btnCopyNB.Name = "btnCopyNB"
        Me.btnCopyNB.Size = New System.Drawing.Size(64, 24)
        Me.btnCopyNB.TabIndex = 89
        Me.btnCopyNB.Text = "Copy NB"
        Me.btnCopyNB.UseVisualStyleBackColor = False
        '
        'txtStreetNameWB
        '
        Me.txtStreetNameWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameWB.Location = New System.Drawing.Point(131, 339)
        Me.txtStreetNameWB.Name = "txtStreetNameWB"
        Me.txtStreetNameWB.Size = New System.Drawing.Size(339, 22)
        Me.txtStreetNameWB.TabIndex = 8
        '
        'lblStreetNameWB
        '
        Me.lblStreetNameWB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreetNameWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameWB.ForeColor = System.Drawing.Color.Black
        Me.lblStreetNameWB.Location = New System.Drawing.Point(5, 339)
        Me.lblStreetNameWB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameWB.Name = "lblStreetNameWB"
        Me.lblStreetNameWB.Size = New System.Drawing.Size(121, 24)
        Me.lblStreetNameWB.TabIndex = 87
        Me.lblStreetNameWB.Text = "WB Street"
        Me.lblStreetNameWB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetNameEB
        '
        Me.txtStreetNameEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameEB.Location = New System.Drawing.Point(131, 304)
        Me.txtStreetNameEB.Name = "txtStreetNameEB"
        Me.txtStreetNameEB.Size = New System.Drawing.Size(339, 22)
        Me.txtStreetNameEB.TabIndex = 7
        '
        'lblStreetNameEB
        '
        Me.lblStreetNameEB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreetNameEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameEB.ForeColor = System.Drawing.Color.Black
        Me.lblStreetNameEB.Location = New System.Drawing.Point(5, 304)
        Me.lblStreetNameEB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameEB.Name = "lblStreetNameEB"
        Me.lblStreetNameEB.Size = New System.Drawing.Size(121, 24)
        Me.lblStreetNameEB.TabIndex = 85
        Me.lblStreetNameEB.Text = "EB Street "
        Me.lblStreetNameEB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnXLSPath
        '
        Me.btnXLSPath.BackColor = System.Drawing.Color.SteelBlue
        Me.btnXLSPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXLSPath.ForeColor = System.Drawing.Color.White
        Me.btnXLSPath.Location = New System.Drawing.Point(595, 20)
        Me.btnXLSPath.Name = "btnXLSPath"
        Me.btnXLSPath.Size = New System.Drawing.Size(64, 24)
        Me.btnXLSPath.TabIndex = 84
        Me.btnXLSPath.Text = "Change"
        Me.btnXLSPath.UseVisualStyleBackColor = False
        '
        'txtXLSFilePath
        '
        Me.txtXLSFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXLSFilePath.Location = New System.Drawing.Point(150, 20)
        Me.txtXLSFilePath.Name = "txtXLSFilePath"
        Me.txtXLSFilePath.Size = New System.Drawing.Size(391, 22)
        Me.txtXLSFilePath.TabIndex = 1
        '
        'lblXLSFilePath
        '
        Me.lblXLSFilePath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblXLSFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXLSFilePath.ForeColor = System.Drawing.Color.Black
        Me.lblXLSFilePath.Location = New System.Drawing.Point(5, 20)
        Me.lblXLSFilePath.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblXLSFilePath.Name = "lblXLSFilePath"
        Me.lblXLSFilePath.Size = New System.Drawing.Size(140, 24)
        Me.lblXLSFilePath.TabIndex = 82
        Me.lblXLSFilePath.Text = ".XLS File Path"
        Me.lblXLSFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFileName
        '
        Me.txtFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.Location = New System.Drawing.Point(150, 90)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(391, 22)
        Me.txtFileName.TabIndex = 3
        '
        'lblFileName
        '
        Me.lblFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.Black
        Me.lblFileName.Location = New System.Drawing.Point(5, 90)
        Me.lblFileName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(140, 24)
        Me.lblFileName.TabIndex = 80
        Me.lblFileName.Text = "File Name"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSiteCode
        '
        Me.txtSiteCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSiteCode.Location = New System.Drawing.Point(131, 187)
        Me.txtSiteCode.Name = "txtSiteCode"
        Me.txtSiteCode.Size = New System.Drawing.Size(94, 22)
        Me.txtSiteCode.TabIndex = 4
        '
        'lblSiteCode
        '
        Me.lblSiteCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSiteCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteCode.ForeColor = System.Drawing.Color.Black
        Me.lblSiteCode.Location = New System.Drawing.Point(5, 187)
        Me.lblSiteCode.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSiteCode.Name = "lblSiteCode"
        Me.lblSiteCode.Size = New System.Drawing.Size(121, 24)
        Me.lblSiteCode.TabIndex = 78
        Me.lblSiteCode.Text = "Site Code"
        Me.lblSiteCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInterval
        '
        Me.txtInterval.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterval.Location = New System.Drawing.Point(508, 140)
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(33, 22)
        Me.txtInterval.TabIndex = 77
        '
        'lblInterval
        '
        Me.lblInterval.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterval.ForeColor = System.Drawing.Color.Black
        Me.lblInterval.Location = New System.Drawing.Point(434, 140)
        Me.lblInterval.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(69, 24)
        Me.lblInterval.TabIndex = 76
        Me.lblInterval.Text = "Interval"
        Me.lblInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStartTime
        '
        Me.txtStartTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTime.Location = New System.Drawing.Point(325, 140)
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.Size = New System.Drawing.Size(82, 22)
        Me.txtStartTime.TabIndex = 75
        '
        'lblStartTime
        '
        Me.lblStartTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTime.ForeColor = System.Drawing.Color.Black
        Me.lblStartTime.Location = New System.Drawing.Point(238, 140)
        Me.lblStartTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(82, 24)
        Me.lblStartTime.TabIndex = 74
        Me.lblStartTime.Text = "Start Time"
        Me.lblStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStudyDate
        '
        Me.txtStudyDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStudyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStudyDate.Location = New System.Drawing.Point(131, 140)
        Me.txtStudyDate.Name = "txtStudyDate"
        Me.txtStudyDate.Size = New System.Drawing.Size(87, 22)
        Me.txtStudyDate.TabIndex = 12
        '
        'lblStudyDate
        '
        Me.lblStudyDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStudyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudyDate.ForeColor = System.Drawing.Color.Black
        Me.lblStudyDate.Location = New System.Drawing.Point(5, 140)
        Me.lblStudyDate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStudyDate.Name = "lblStudyDate"
        Me.lblStudyDate.Size = New System.Drawing.Size(121, 24)
        Me.lblStudyDate.TabIndex = 72
        Me.lblStudyDate.Text = "Study Date"
        Me.lblStudyDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExportToExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportToExcel.ForeColor = System.Drawing.Color.White
        Me.btnExportToExcel.Location = New System.Drawing.Point(520, 386)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(139, 37)
        Me.btnExportToExcel.TabIndex = 10
        Me.btnExportToExcel.Text = "Export To Excel (.xls)"
        Me.btnExportToExcel.UseVisualStyleBackColor = False
        '
        'txtStreetNameSB
        '
        Me.txtStreetNameSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameSB.Location = New System.Drawing.Point(131, 269)
        Me.txtStreetNameSB.Name = "txtStreetNameSB"
        Me.txtStreetNameSB.Size = New System.Drawing.Size(339, 22)
        Me.txtStreetNameSB.TabIndex = 6
        '
        'lblStreet2Name
        '
        Me.lblStreet2Name.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreet2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreet2Name.ForeColor = System.Drawing.Color.Black
        Me.lblStreet2Name.Location = New System.Drawing.Point(5, 269)
        Me.lblStreet2Name.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreet2Name.Name = "lblStreet2Name"
        Me.lblStreet2Name.Size = New System.Drawing.Size(121, 24)
        Me.lblStreet2Name.TabIndex = 69
        Me.lblStreet2Name.Text = "SB Street"
        Me.lblStreet2Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetNameNB
        '
        Me.txtStreetNameNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameNB.Location = New System.Drawing.Point(131, 235)
        Me.txtStreetNameNB.Name = "txtStreetNameNB"
        Me.txtStreetNameNB.Size = New System.Drawing.Size(339, 22)
        Me.txtStreetNameNB.TabIndex = 5
        '
        'lblStreetNameNB
        '
        Me.lblStreetNameNB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreetNameNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameNB.ForeColor = System.Drawing.Color.Black
        Me.lblStreetNameNB.Location = New System.Drawing.Point(5, 235)
        Me.lblStreetNameNB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameNB.Name = "lblStreetNameNB"
        Me.lblStreetNameNB.Size = New System.Drawing.Size(121, 24)
        Me.lblStreetNameNB.TabIndex = 67
        Me.lblStreetNameNB.Text = "NB Street"
        Me.lblStreetNameNB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExport2PetraPro
        '
        Me.btnExport2PetraPro.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExport2PetraPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport2PetraPro.ForeColor = System.Drawing.Color.White
        Me.btnExport2PetraPro.Location = New System.Drawing.Point(6, 386)
        Me.btnExport2PetraPro.Name = "btnExport2PetraPro"
        Me.btnExport2PetraPro.Size = New System.Drawing.Size(139, 37)
        Me.btnExport2PetraPro.TabIndex = 9
        Me.btnExport2PetraPro.Text = "Export To PetraPro"
        Me.btnExport2PetraPro.UseVisualStyleBackColor = False
        '
        'Data
        '
        Me.Data.Reset()
        Me.Data.SheetName = "Data"
        Me.Data.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Data.ColumnCount = 40
        Me.Data.RowCount = 499
        Me.Data.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Data.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Data.Columns.Get(0).Width = 104.0!
        Me.Data.RowHeader.Columns.Default.Resizable = False
        Me.Data.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'vaExpClassifier
        '
        Me.vaExpClassifier.About = "2.5.2008.2005"
        Me.vaExpClassifier.AccessibleDescription = "vaExpClassifier, Study Info, Row 7, Column 1, "
        Me.vaExpClassifier.BackColor = System.Drawing.SystemColors.Control
        Me.vaExpClassifier.Location = New System.Drawing.Point(3, 439)
        Me.vaExpClassifier.Name = "vaExpClassifier"
        Me.vaExpClassifier.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.StudyInfo, Me.Data})
        Me.vaExpClassifier.Size = New System.Drawing.Size(600, 111)
        Me.vaExpClassifier.TabIndex = 30
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vaExpClassifier.TextTipAppearance = TipAppearance1
        Me.vaExpClassifier.Visible = False
        '
        'StudyInfo
        '
        Me.StudyInfo.Reset()
        Me.StudyInfo.SheetName = "Study Info"
        Me.StudyInfo.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.StudyInfo.ColumnCount = 2
        Me.StudyInfo.RowCount = 10
        Me.StudyInfo.ActiveColumnIndex = 1
        Me.StudyInfo.ActiveRowIndex = 7
        Me.StudyInfo.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(0, 0).CellType = TextCellType1
        Me.StudyInfo.Cells.Get(0, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(0, 0).Value = "File Path"
        Me.StudyInfo.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(1, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(1, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(1, 0).Value = "File Name"
        Me.StudyInfo.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(2, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(2, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(2, 0).Value = "Date"
        Me.StudyInfo.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(3, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(3, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(3, 0).Value = "Start Time"
        Me.StudyInfo.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(4, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(4, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(4, 0).Value = "Interval"
        Me.StudyInfo.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(5, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(5, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(5, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(5, 0).Value = "Site Code"
        Me.StudyInfo.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(6, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(6, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(6, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(6, 0).Value = "NB Street"
        Me.StudyInfo.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(7, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(7, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(7, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(7, 0).Value = "SB Street"
        Me.StudyInfo.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(8, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(8, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(8, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(8, 0).Value = "EB Street"
        Me.StudyInfo.Cells.Get(8, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.Cells.Get(9, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Cells.Get(9, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StudyInfo.Cells.Get(9, 0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Cells.Get(9, 0).Value = "WB Street"
        Me.StudyInfo.Cells.Get(9, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.StudyInfo.ColumnHeader.Visible = False
        Me.StudyInfo.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StudyInfo.Columns.Get(0).ForeColor = System.Drawing.Color.Black
        Me.StudyInfo.Columns.Get(0).Width = 85.0!
        Me.StudyInfo.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.StudyInfo.Columns.Get(1).Width = 200.0!
        Me.StudyInfo.RowHeader.Columns.Default.Resizable = False
        Me.StudyInfo.RowHeader.Visible = False
        Me.StudyInfo.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(609, 502)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(61, 39)
        Me.btnExit.TabIndex = 11
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'frmExportTurnCPClassifier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(684, 562)
        Me.Controls.Add(Me.frExportParms)
        Me.Controls.Add(Me.vaExpClassifier)
        Me.Controls.Add(Me.btnExit)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExportTurnCPClassifier"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Turn CPClassifier"
        Me.frExportParms.ResumeLayout(False)
        Me.frExportParms.PerformLayout()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaExpClassifier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StudyInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents frExportParms As System.Windows.Forms.GroupBox
    Friend WithEvents btmCopyEB As System.Windows.Forms.Button
    Friend WithEvents btnCopyNB As System.Windows.Forms.Button
    Friend WithEvents txtStreetNameWB As System.Windows.Forms.TextBox
    Friend WithEvents lblStreetNameWB As System.Windows.Forms.Label
    Friend WithEvents txtStreetNameEB As System.Windows.Forms.TextBox
    Friend WithEvents lblStreetNameEB As System.Windows.Forms.Label
    Friend WithEvents btnXLSPath As System.Windows.Forms.Button
    Friend WithEvents txtXLSFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblXLSFilePath As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents txtSiteCode As System.Windows.Forms.TextBox
    Friend WithEvents lblSiteCode As System.Windows.Forms.Label
    Friend WithEvents txtInterval As System.Windows.Forms.TextBox
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents txtStartTime As System.Windows.Forms.TextBox
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents txtStudyDate As System.Windows.Forms.TextBox
    Friend WithEvents lblStudyDate As System.Windows.Forms.Label
    Friend WithEvents btnExportToExcel As System.Windows.Forms.Button
    Friend WithEvents txtStreetNameSB As System.Windows.Forms.TextBox
    Friend WithEvents lblStreet2Name As System.Windows.Forms.Label
    Friend WithEvents txtStreetNameNB As System.Windows.Forms.TextBox
    Friend WithEvents lblStreetNameNB As System.Windows.Forms.Label
    Friend WithEvents btnExport2PetraPro As System.Windows.Forms.Button
    Friend WithEvents Data As FarPoint.Win.Spread.SheetView
    Friend WithEvents vaExpClassifier As FarPoint.Win.Spread.FpSpread
    Friend WithEvents StudyInfo As FarPoint.Win.Spread.SheetView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents diaExportPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnPetraProPath As System.Windows.Forms.Button
    Friend WithEvents lblPetraProFilePath As System.Windows.Forms.Label
    Friend WithEvents txtPetraProFilePath As System.Windows.Forms.TextBox

End Class
