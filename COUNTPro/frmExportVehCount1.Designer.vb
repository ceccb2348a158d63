<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportVehCount1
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
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportVehCount1))
        Me.btnExit = New System.Windows.Forms.Button
        Me.SheetView2 = New FarPoint.Win.Spread.SheetView
        Me.btnChangePath = New System.Windows.Forms.Button
        Me.txtFilePath = New System.Windows.Forms.TextBox
        Me.vaExpVehCount_Data = New FarPoint.Win.Spread.SheetView
        Me.lblFilePath = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.vaExpVehCount = New FarPoint.Win.Spread.FpSpread
        Me.lblFileName = New System.Windows.Forms.Label
        Me.txtSiteCode = New System.Windows.Forms.TextBox
        Me.lblSiteCode = New System.Windows.Forms.Label
        Me.txtInterval = New System.Windows.Forms.TextBox
        Me.frExportParms = New System.Windows.Forms.GroupBox
        Me.lblInterval = New System.Windows.Forms.Label
        Me.txtStartTime = New System.Windows.Forms.TextBox
        Me.lblStartTime = New System.Windows.Forms.Label
        Me.txtStudyDate = New System.Windows.Forms.TextBox
        Me.lblStudyDate = New System.Windows.Forms.Label
        Me.btnExportToExcel = New System.Windows.Forms.Button
        Me.txtStreet2 = New System.Windows.Forms.TextBox
        Me.lblStreet2 = New System.Windows.Forms.Label
        Me.txtStreet1 = New System.Windows.Forms.TextBox
        Me.lblStreet1 = New System.Windows.Forms.Label
        Me.btnExport2TraxPro = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.diaExportPath = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.SheetView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaExpVehCount_Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaExpVehCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frExportParms.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(608, 445)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(61, 39)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'SheetView2
        '
        Me.SheetView2.Reset()
        Me.SheetView2.SheetName = "Study Info"
        Me.SheetView2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView2.ColumnCount = 2
        Me.SheetView2.RowCount = 8
        Me.SheetView2.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView2.Cells.Get(0, 0).CellType = TextCellType1
        Me.SheetView2.Cells.Get(0, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView2.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView2.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView2.Cells.Get(0, 0).Value = "File Path"
        Me.SheetView2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView2.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView2.Cells.Get(1, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView2.Cells.Get(1, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView2.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView2.Cells.Get(1, 0).Value = "File Name"
        Me.SheetView2.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView2.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView2.Cells.Get(2, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView2.Cells.Get(2, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView2.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView2.Cells.Get(2, 0).Value = "Date"
        Me.SheetView2.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView2.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView2.Cells.Get(3, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView2.Cells.Get(3, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView2.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView2.Cells.Get(3, 0).Value = "Start Time"
        Me.SheetView2.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView2.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView2.Cells.Get(4, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView2.Cells.Get(4, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView2.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView2.Cells.Get(4, 0).Value = "Interval"
        Me.SheetView2.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView2.Cells.Get(5, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView2.Cells.Get(5, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView2.Cells.Get(5, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView2.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView2.Cells.Get(5, 0).Value = "Site Code"
        Me.SheetView2.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView2.Cells.Get(6, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView2.Cells.Get(6, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView2.Cells.Get(6, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView2.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView2.Cells.Get(6, 0).Value = "Street 1"
        Me.SheetView2.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView2.Cells.Get(7, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView2.Cells.Get(7, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView2.Cells.Get(7, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView2.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView2.Cells.Get(7, 0).Value = "Street 2"
        Me.SheetView2.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView2.ColumnHeader.Visible = False
        Me.SheetView2.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView2.Columns.Get(0).ForeColor = System.Drawing.Color.Black
        Me.SheetView2.Columns.Get(0).Width = 85.0!
        Me.SheetView2.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView2.Columns.Get(1).Width = 200.0!
        Me.SheetView2.RowHeader.Columns.Default.Resizable = False
        Me.SheetView2.RowHeader.Visible = False
        Me.SheetView2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnChangePath
        '
        Me.btnChangePath.BackColor = System.Drawing.Color.SteelBlue
        Me.btnChangePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangePath.ForeColor = System.Drawing.Color.White
        Me.btnChangePath.Location = New System.Drawing.Point(595, 31)
        Me.btnChangePath.Name = "btnChangePath"
        Me.btnChangePath.Size = New System.Drawing.Size(64, 24)
        Me.btnChangePath.TabIndex = 84
        Me.btnChangePath.Text = "Change"
        Me.btnChangePath.UseVisualStyleBackColor = False
        '
        'txtFilePath
        '
        Me.txtFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilePath.Location = New System.Drawing.Point(131, 31)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(410, 22)
        Me.txtFilePath.TabIndex = 1
        '
        'vaExpVehCount_Data
        '
        Me.vaExpVehCount_Data.Reset()
        Me.vaExpVehCount_Data.SheetName = "Data"
        Me.vaExpVehCount_Data.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaExpVehCount_Data.ColumnCount = 1
        Me.vaExpVehCount_Data.Cells.Get(0, 0).Value = "Time"
        Me.vaExpVehCount_Data.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpVehCount_Data.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpVehCount_Data.RowHeader.Columns.Default.Resizable = False
        Me.vaExpVehCount_Data.Rows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType2.Multiline = True
        Me.vaExpVehCount_Data.Rows.Get(0).CellType = TextCellType2
        Me.vaExpVehCount_Data.Rows.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpVehCount_Data.Rows.Get(0).Height = 40.0!
        Me.vaExpVehCount_Data.Rows.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpVehCount_Data.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpVehCount_Data.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblFilePath
        '
        Me.lblFilePath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilePath.ForeColor = System.Drawing.Color.Black
        Me.lblFilePath.Location = New System.Drawing.Point(5, 31)
        Me.lblFilePath.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(121, 24)
        Me.lblFilePath.TabIndex = 82
        Me.lblFilePath.Text = "File Path"
        Me.lblFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFileName
        '
        Me.txtFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.Location = New System.Drawing.Point(131, 88)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(410, 22)
        Me.txtFileName.TabIndex = 2
        '
        'vaExpVehCount
        '
        Me.vaExpVehCount.About = "2.5.2008.2005"
        Me.vaExpVehCount.AccessibleDescription = "vaExpVehCount, Study Info, Row 0, Column 0, File Path"
        Me.vaExpVehCount.BackColor = System.Drawing.SystemColors.Control
        Me.vaExpVehCount.Location = New System.Drawing.Point(8, 497)
        Me.vaExpVehCount.Name = "vaExpVehCount"
        Me.vaExpVehCount.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView2, Me.vaExpVehCount_Data})
        Me.vaExpVehCount.Size = New System.Drawing.Size(1031, 126)
        Me.vaExpVehCount.TabIndex = 27
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vaExpVehCount.TextTipAppearance = TipAppearance1
        Me.vaExpVehCount.Visible = False
        '
        'lblFileName
        '
        Me.lblFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.Black
        Me.lblFileName.Location = New System.Drawing.Point(5, 88)
        Me.lblFileName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(121, 24)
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
        Me.txtSiteCode.TabIndex = 3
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
        'frExportParms
        '
        Me.frExportParms.Controls.Add(Me.btnChangePath)
        Me.frExportParms.Controls.Add(Me.txtFilePath)
        Me.frExportParms.Controls.Add(Me.lblFilePath)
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
        Me.frExportParms.Controls.Add(Me.txtStreet2)
        Me.frExportParms.Controls.Add(Me.lblStreet2)
        Me.frExportParms.Controls.Add(Me.txtStreet1)
        Me.frExportParms.Controls.Add(Me.lblStreet1)
        Me.frExportParms.Controls.Add(Me.btnExport2TraxPro)
        Me.frExportParms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frExportParms.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frExportParms.Location = New System.Drawing.Point(2, 11)
        Me.frExportParms.Name = "frExportParms"
        Me.frExportParms.Size = New System.Drawing.Size(667, 428)
        Me.frExportParms.TabIndex = 26
        Me.frExportParms.TabStop = False
        Me.frExportParms.Text = "Export Parameters"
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
        Me.btnExportToExcel.TabIndex = 6
        Me.btnExportToExcel.Text = "Export To Excel (.xls)"
        Me.btnExportToExcel.UseVisualStyleBackColor = False
        '
        'txtStreet2
        '
        Me.txtStreet2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreet2.Location = New System.Drawing.Point(131, 269)
        Me.txtStreet2.Name = "txtStreet2"
        Me.txtStreet2.Size = New System.Drawing.Size(339, 22)
        Me.txtStreet2.TabIndex = 5
        '
        'lblStreet2
        '
        Me.lblStreet2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreet2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreet2.ForeColor = System.Drawing.Color.Black
        Me.lblStreet2.Location = New System.Drawing.Point(5, 269)
        Me.lblStreet2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreet2.Name = "lblStreet2"
        Me.lblStreet2.Size = New System.Drawing.Size(121, 24)
        Me.lblStreet2.TabIndex = 69
        Me.lblStreet2.Text = "Street 2"
        Me.lblStreet2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreet1
        '
        Me.txtStreet1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreet1.Location = New System.Drawing.Point(131, 235)
        Me.txtStreet1.Name = "txtStreet1"
        Me.txtStreet1.Size = New System.Drawing.Size(339, 22)
        Me.txtStreet1.TabIndex = 4
        '
        'lblStreet1
        '
        Me.lblStreet1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStreet1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreet1.ForeColor = System.Drawing.Color.Black
        Me.lblStreet1.Location = New System.Drawing.Point(5, 235)
        Me.lblStreet1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreet1.Name = "lblStreet1"
        Me.lblStreet1.Size = New System.Drawing.Size(121, 24)
        Me.lblStreet1.TabIndex = 67
        Me.lblStreet1.Text = "Street 1"
        Me.lblStreet1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExport2TraxPro
        '
        Me.btnExport2TraxPro.BackColor = System.Drawing.Color.Gray
        Me.btnExport2TraxPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport2TraxPro.ForeColor = System.Drawing.Color.White
        Me.btnExport2TraxPro.Location = New System.Drawing.Point(6, 386)
        Me.btnExport2TraxPro.Name = "btnExport2TraxPro"
        Me.btnExport2TraxPro.Size = New System.Drawing.Size(139, 37)
        Me.btnExport2TraxPro.TabIndex = 63
        Me.btnExport2TraxPro.Text = "Export To TraxPro"
        Me.btnExport2TraxPro.UseVisualStyleBackColor = False
        Me.btnExport2TraxPro.Visible = False
        '
        'Timer1
        '
        '
        'frmExportVehCount1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1051, 632)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.vaExpVehCount)
        Me.Controls.Add(Me.frExportParms)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExportVehCount1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Veh Count Data"
        CType(Me.SheetView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaExpVehCount_Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaExpVehCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frExportParms.ResumeLayout(False)
        Me.frExportParms.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents SheetView2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents vaExpVehCount As FarPoint.Win.Spread.FpSpread
    Friend WithEvents vaExpVehCount_Data As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnChangePath As System.Windows.Forms.Button
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents txtSiteCode As System.Windows.Forms.TextBox
    Friend WithEvents lblSiteCode As System.Windows.Forms.Label
    Friend WithEvents txtInterval As System.Windows.Forms.TextBox
    Friend WithEvents frExportParms As System.Windows.Forms.GroupBox
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents txtStartTime As System.Windows.Forms.TextBox
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents txtStudyDate As System.Windows.Forms.TextBox
    Friend WithEvents lblStudyDate As System.Windows.Forms.Label
    Friend WithEvents btnExportToExcel As System.Windows.Forms.Button
    Friend WithEvents txtStreet2 As System.Windows.Forms.TextBox
    Friend WithEvents lblStreet2 As System.Windows.Forms.Label
    Friend WithEvents txtStreet1 As System.Windows.Forms.TextBox
    Friend WithEvents lblStreet1 As System.Windows.Forms.Label
    Friend WithEvents btnExport2TraxPro As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents diaExportPath As System.Windows.Forms.FolderBrowserDialog
End Class
