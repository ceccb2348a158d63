<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportGapStudy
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
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.diaExportPath = New System.Windows.Forms.FolderBrowserDialog
        Me.btmCopyEB = New System.Windows.Forms.Button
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
        Me.txtStreetNameWB = New System.Windows.Forms.TextBox
        Me.txtStreetNameEB = New System.Windows.Forms.TextBox
        Me.lblStreetNameEB = New System.Windows.Forms.Label
        Me.txtXLSFilePath = New System.Windows.Forms.TextBox
        Me.btnCopyNB = New System.Windows.Forms.Button
        Me.lblStreetNameWB = New System.Windows.Forms.Label
        Me.btnXLSPath = New System.Windows.Forms.Button
        Me.lblExcelFilePath = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.frExportParms = New System.Windows.Forms.GroupBox
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.lblFileName = New System.Windows.Forms.Label
        Me.txtSiteCode = New System.Windows.Forms.TextBox
        Me.lblSiteCode = New System.Windows.Forms.Label
        Me.txtInterval = New System.Windows.Forms.TextBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.vaGapData = New FarPoint.Win.Spread.FpSpread
        Me.vaGapData_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.vaGapData_Sheet2 = New FarPoint.Win.Spread.SheetView
        Me.frExportParms.SuspendLayout()
        CType(Me.vaGapData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaGapData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaGapData_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.txtStartTime.Location = New System.Drawing.Point(335, 140)
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.Size = New System.Drawing.Size(82, 22)
        Me.txtStartTime.TabIndex = 75
        '
        'lblStartTime
        '
        Me.lblStartTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTime.ForeColor = System.Drawing.Color.Black
        Me.lblStartTime.Location = New System.Drawing.Point(248, 140)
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
        Me.txtStudyDate.Location = New System.Drawing.Point(150, 140)
        Me.txtStudyDate.Name = "txtStudyDate"
        Me.txtStudyDate.Size = New System.Drawing.Size(93, 22)
        Me.txtStudyDate.TabIndex = 73
        '
        'lblStudyDate
        '
        Me.lblStudyDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStudyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudyDate.ForeColor = System.Drawing.Color.Black
        Me.lblStudyDate.Location = New System.Drawing.Point(5, 140)
        Me.lblStudyDate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStudyDate.Name = "lblStudyDate"
        Me.lblStudyDate.Size = New System.Drawing.Size(140, 24)
        Me.lblStudyDate.TabIndex = 72
        Me.lblStudyDate.Text = "Study Date"
        Me.lblStudyDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExportToExcel
        '
        Me.btnExportToExcel.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExportToExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportToExcel.ForeColor = System.Drawing.Color.White
        Me.btnExportToExcel.Location = New System.Drawing.Point(331, 388)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(139, 34)
        Me.btnExportToExcel.TabIndex = 10
        Me.btnExportToExcel.Text = "Export To Excel (.xls)"
        Me.btnExportToExcel.UseVisualStyleBackColor = False
        '
        'txtStreetNameSB
        '
        Me.txtStreetNameSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameSB.Location = New System.Drawing.Point(150, 269)
        Me.txtStreetNameSB.Name = "txtStreetNameSB"
        Me.txtStreetNameSB.Size = New System.Drawing.Size(320, 22)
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
        Me.lblStreet2Name.Size = New System.Drawing.Size(140, 24)
        Me.lblStreet2Name.TabIndex = 69
        Me.lblStreet2Name.Text = "SB Street"
        Me.lblStreet2Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetNameNB
        '
        Me.txtStreetNameNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameNB.Location = New System.Drawing.Point(150, 235)
        Me.txtStreetNameNB.Name = "txtStreetNameNB"
        Me.txtStreetNameNB.Size = New System.Drawing.Size(320, 22)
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
        Me.lblStreetNameNB.Size = New System.Drawing.Size(140, 24)
        Me.lblStreetNameNB.TabIndex = 67
        Me.lblStreetNameNB.Text = "NB Street"
        Me.lblStreetNameNB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetNameWB
        '
        Me.txtStreetNameWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameWB.Location = New System.Drawing.Point(150, 339)
        Me.txtStreetNameWB.Name = "txtStreetNameWB"
        Me.txtStreetNameWB.Size = New System.Drawing.Size(320, 22)
        Me.txtStreetNameWB.TabIndex = 8
        '
        'txtStreetNameEB
        '
        Me.txtStreetNameEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameEB.Location = New System.Drawing.Point(150, 304)
        Me.txtStreetNameEB.Name = "txtStreetNameEB"
        Me.txtStreetNameEB.Size = New System.Drawing.Size(320, 22)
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
        Me.lblStreetNameEB.Size = New System.Drawing.Size(140, 24)
        Me.lblStreetNameEB.TabIndex = 85
        Me.lblStreetNameEB.Text = "EB Street "
        Me.lblStreetNameEB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtXLSFilePath
        '
        Me.txtXLSFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXLSFilePath.Location = New System.Drawing.Point(150, 20)
        Me.txtXLSFilePath.Name = "txtXLSFilePath"
        Me.txtXLSFilePath.Size = New System.Drawing.Size(391, 22)
        Me.txtXLSFilePath.TabIndex = 1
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
        'lblStreetNameWB
        '
        Me.lblStreetNameWB.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreetNameWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameWB.ForeColor = System.Drawing.Color.Black
        Me.lblStreetNameWB.Location = New System.Drawing.Point(5, 339)
        Me.lblStreetNameWB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameWB.Name = "lblStreetNameWB"
        Me.lblStreetNameWB.Size = New System.Drawing.Size(140, 24)
        Me.lblStreetNameWB.TabIndex = 87
        Me.lblStreetNameWB.Text = "WB Street"
        Me.lblStreetNameWB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'lblExcelFilePath
        '
        Me.lblExcelFilePath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblExcelFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExcelFilePath.ForeColor = System.Drawing.Color.Black
        Me.lblExcelFilePath.Location = New System.Drawing.Point(5, 20)
        Me.lblExcelFilePath.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblExcelFilePath.Name = "lblExcelFilePath"
        Me.lblExcelFilePath.Size = New System.Drawing.Size(140, 24)
        Me.lblExcelFilePath.TabIndex = 82
        Me.lblExcelFilePath.Text = ".XLS File Path"
        Me.lblExcelFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(618, 448)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(61, 39)
        Me.btnExit.TabIndex = 138
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'frExportParms
        '
        Me.frExportParms.Controls.Add(Me.btmCopyEB)
        Me.frExportParms.Controls.Add(Me.btnCopyNB)
        Me.frExportParms.Controls.Add(Me.txtStreetNameWB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameWB)
        Me.frExportParms.Controls.Add(Me.txtStreetNameEB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameEB)
        Me.frExportParms.Controls.Add(Me.btnXLSPath)
        Me.frExportParms.Controls.Add(Me.txtXLSFilePath)
        Me.frExportParms.Controls.Add(Me.lblExcelFilePath)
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
        Me.frExportParms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frExportParms.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frExportParms.Location = New System.Drawing.Point(12, 12)
        Me.frExportParms.Name = "frExportParms"
        Me.frExportParms.Size = New System.Drawing.Size(667, 428)
        Me.frExportParms.TabIndex = 139
        Me.frExportParms.TabStop = False
        Me.frExportParms.Text = "Export Parameters"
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
        Me.txtSiteCode.Location = New System.Drawing.Point(150, 187)
        Me.txtSiteCode.Name = "txtSiteCode"
        Me.txtSiteCode.Size = New System.Drawing.Size(75, 22)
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
        Me.lblSiteCode.Size = New System.Drawing.Size(140, 24)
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
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.LightBlue
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(15, 467)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(548, 20)
        Me.lblStatus.TabIndex = 142
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatus.Visible = False
        '
        'vaGapData
        '
        Me.vaGapData.About = "2.5.2008.2005"
        Me.vaGapData.AccessibleDescription = "vaGapData, Sheet1, Row 0, Column 0, "
        Me.vaGapData.BackColor = System.Drawing.SystemColors.Control
        Me.vaGapData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.vaGapData.Location = New System.Drawing.Point(700, 12)
        Me.vaGapData.Name = "vaGapData"
        Me.vaGapData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vaGapData_Sheet1, Me.vaGapData_Sheet2})
        Me.vaGapData.Size = New System.Drawing.Size(899, 475)
        Me.vaGapData.TabIndex = 143
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vaGapData.TextTipAppearance = TipAppearance2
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
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Time"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Veh" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Gap" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Totals"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "2-4"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "4-6"
        Me.vaGapData_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "32+"
        Me.vaGapData_Sheet1.ColumnHeader.Rows.Get(0).Height = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaGapData_Sheet1.Columns.Get(0).CellType = TextCellType5
        Me.vaGapData_Sheet1.Columns.Get(0).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(0).Label = "Time"
        Me.vaGapData_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(1).CellType = TextCellType6
        Me.vaGapData_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet1.Columns.Get(1).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(1).Label = "Veh" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        Me.vaGapData_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(1).Width = 52.0!
        Me.vaGapData_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(2).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(2).Label = "Gap" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Totals"
        Me.vaGapData_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(2).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(3).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(3).Label = "2-4"
        Me.vaGapData_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(3).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(4).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(4).Label = "4-6"
        Me.vaGapData_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(4).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(5).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(5).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(6).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(6).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(7).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(7).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(8).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(8).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(9).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(9).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(9).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(10).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(10).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(10).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(11).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(11).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(11).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(12).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(12).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(12).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(13).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(13).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(13).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(14).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(14).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(14).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(15).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(15).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(15).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(16).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(16).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(16).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(17).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(17).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(17).Width = 45.0!
        Me.vaGapData_Sheet1.Columns.Get(18).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(18).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(18).Label = "32+"
        Me.vaGapData_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(18).Width = 45.0!
        Me.vaGapData_Sheet1.GrayAreaBackColor = System.Drawing.Color.Silver
        Me.vaGapData_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vaGapData_Sheet1.RowHeader.Visible = False
        Me.vaGapData_Sheet1.Rows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaGapData_Sheet1.Rows.Get(0).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Rows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaGapData_Sheet1.Rows.Get(1).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Rows.Get(2).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaGapData_Sheet1.Rows.Get(2).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Rows.Get(3).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaGapData_Sheet1.Rows.Get(3).ForeColor = System.Drawing.Color.Black
        '  Restore relative reference style
        Me.vaGapData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'vaGapData_Sheet2
        '
        Me.vaGapData_Sheet2.Reset()
        Me.vaGapData_Sheet2.SheetName = "Sheet2"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.vaGapData_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaGapData_Sheet2.ColumnCount = 2
        Me.vaGapData_Sheet2.RowCount = 10
        Me.vaGapData_Sheet2.Cells.Get(0, 0).Value = "File Path"
        Me.vaGapData_Sheet2.Cells.Get(1, 0).Value = "File Name"
        Me.vaGapData_Sheet2.Cells.Get(2, 0).Value = "Date"
        Me.vaGapData_Sheet2.Cells.Get(3, 0).Value = "Start Time"
        Me.vaGapData_Sheet2.Cells.Get(4, 0).Value = "Interval"
        Me.vaGapData_Sheet2.Cells.Get(5, 0).Value = "Site Code"
        Me.vaGapData_Sheet2.Cells.Get(6, 0).Value = "NB Street"
        Me.vaGapData_Sheet2.Cells.Get(7, 0).Value = "SB Street"
        Me.vaGapData_Sheet2.Cells.Get(8, 0).Value = "EB Street"
        Me.vaGapData_Sheet2.Cells.Get(9, 0).Value = "WB Street"
        Me.vaGapData_Sheet2.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaGapData_Sheet2.Columns.Get(0).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet2.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaGapData_Sheet2.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet2.Columns.Get(0).Width = 90.0!
        Me.vaGapData_Sheet2.Columns.Get(1).Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaGapData_Sheet2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaGapData_Sheet2.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet2.Columns.Get(1).Width = 238.0!
        Me.vaGapData_Sheet2.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.vaGapData_Sheet2.RowHeader.Columns.Default.Resizable = False
        '  Restore relative reference style
        Me.vaGapData_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmExportGapStudy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1611, 495)
        Me.Controls.Add(Me.vaGapData)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.frExportParms)
        Me.Controls.Add(Me.lblStatus)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmExportGapStudy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Gap Study"
        Me.frExportParms.ResumeLayout(False)
        Me.frExportParms.PerformLayout()
        CType(Me.vaGapData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaGapData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaGapData_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents diaExportPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btmCopyEB As System.Windows.Forms.Button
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
    Friend WithEvents txtStreetNameWB As System.Windows.Forms.TextBox
    Friend WithEvents txtStreetNameEB As System.Windows.Forms.TextBox
    Friend WithEvents lblStreetNameEB As System.Windows.Forms.Label
    Friend WithEvents txtXLSFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnCopyNB As System.Windows.Forms.Button
    Friend WithEvents lblStreetNameWB As System.Windows.Forms.Label
    Friend WithEvents btnXLSPath As System.Windows.Forms.Button
    Friend WithEvents lblExcelFilePath As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents frExportParms As System.Windows.Forms.GroupBox
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents txtSiteCode As System.Windows.Forms.TextBox
    Friend WithEvents lblSiteCode As System.Windows.Forms.Label
    Friend WithEvents txtInterval As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents vaGapData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents vaGapData_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents vaExpGapData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents vaGapData_Sheet2 As FarPoint.Win.Spread.SheetView
End Class
