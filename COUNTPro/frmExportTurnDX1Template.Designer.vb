<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportTurnDX1Template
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
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.btnCopyEB = New System.Windows.Forms.Button
        Me.btnCopyNB = New System.Windows.Forms.Button
        Me.lblStreetName4 = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.txtStreetName4 = New System.Windows.Forms.TextBox
        Me.txtStreetName3 = New System.Windows.Forms.TextBox
        Me.vaExpTurnDX1 = New FarPoint.Win.Spread.SheetView
        Me.lblStreetName3 = New System.Windows.Forms.Label
        Me.btnXLSPath = New System.Windows.Forms.Button
        Me.txtXLSFilePath = New System.Windows.Forms.TextBox
        Me.lblXLSFilePath = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.vaExpDX1Template = New FarPoint.Win.Spread.FpSpread
        Me.vaExpDX1Template_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.lblFileName = New System.Windows.Forms.Label
        Me.txtSiteCode = New System.Windows.Forms.TextBox
        Me.lblSiteCode = New System.Windows.Forms.Label
        Me.txtInterval = New System.Windows.Forms.TextBox
        Me.frExportParms = New System.Windows.Forms.GroupBox
        Me.txtPetraProFilePath = New System.Windows.Forms.TextBox
        Me.btnPetraProPath = New System.Windows.Forms.Button
        Me.lblPetraProFilePath = New System.Windows.Forms.Label
        Me.lblInterval = New System.Windows.Forms.Label
        Me.txtStartTime = New System.Windows.Forms.TextBox
        Me.lblStartTime = New System.Windows.Forms.Label
        Me.txtStudyDate = New System.Windows.Forms.TextBox
        Me.lblStudyDate = New System.Windows.Forms.Label
        Me.btnExportToExcel = New System.Windows.Forms.Button
        Me.txtStreetName2 = New System.Windows.Forms.TextBox
        Me.lblStreetName2 = New System.Windows.Forms.Label
        Me.txtStreetName1 = New System.Windows.Forms.TextBox
        Me.lblStreetName1 = New System.Windows.Forms.Label
        Me.btnExport2PetraPro = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.diaExportPath = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.vaExpTurnDX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaExpDX1Template, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaExpDX1Template_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frExportParms.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCopyEB
        '
        Me.btnCopyEB.BackColor = System.Drawing.Color.Teal
        Me.btnCopyEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyEB.ForeColor = System.Drawing.Color.White
        Me.btnCopyEB.Location = New System.Drawing.Point(595, 339)
        Me.btnCopyEB.Name = "btnCopyEB"
        Me.btnCopyEB.Size = New System.Drawing.Size(64, 24)
        Me.btnCopyEB.TabIndex = 90
        Me.btnCopyEB.Text = "Copy EB"
        Me.btnCopyEB.UseVisualStyleBackColor = False
        '
        'btnCopyNB
        '
        Me.btnCopyNB.BackColor = System.Drawing.Color.Teal
        Me.btnCopyNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyNB.ForeColor = System.Drawing.Color.White
        Me.btnCopyNB.Location = New System.Drawing.Point(595, 269)
        Me.btnCopyNB.Name = "btnCopyNB"
        Me.btnCopyNB.Size = New System.Drawing.Size(64, 24)
        Me.btnCopyNB.TabIndex = 89
        Me.btnCopyNB.Text = "Copy NB"
        Me.btnCopyNB.UseVisualStyleBackColor = False
        '
        'lblStreetName4
        '
        Me.lblStreetName4.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblStreetName4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetName4.ForeColor = System.Drawing.Color.White
        Me.lblStreetName4.Location = New System.Drawing.Point(5, 339)
        Me.lblStreetName4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetName4.Name = "lblStreetName4"
        Me.lblStreetName4.Size = New System.Drawing.Size(121, 24)
        Me.lblStreetName4.TabIndex = 87
        Me.lblStreetName4.Text = "Street 4"
        Me.lblStreetName4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Teal
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(607, 446)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(61, 39)
        Me.btnExit.TabIndex = 11
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'txtStreetName4
        '
        Me.txtStreetName4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetName4.Location = New System.Drawing.Point(131, 339)
        Me.txtStreetName4.Name = "txtStreetName4"
        Me.txtStreetName4.Size = New System.Drawing.Size(339, 22)
        Me.txtStreetName4.TabIndex = 8
        '
        'txtStreetName3
        '
        Me.txtStreetName3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetName3.Location = New System.Drawing.Point(131, 304)
        Me.txtStreetName3.Name = "txtStreetName3"
        Me.txtStreetName3.Size = New System.Drawing.Size(339, 22)
        Me.txtStreetName3.TabIndex = 7
        '
        'vaExpTurnDX1
        '
        Me.vaExpTurnDX1.Reset()
        Me.vaExpTurnDX1.SheetName = "Study Info"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.vaExpTurnDX1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaExpTurnDX1.ColumnCount = 2
        Me.vaExpTurnDX1.RowCount = 10
        Me.vaExpTurnDX1.ActiveRowIndex = 9
        Me.vaExpTurnDX1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpTurnDX1.Cells.Get(0, 0).CellType = TextCellType3
        Me.vaExpTurnDX1.Cells.Get(0, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpTurnDX1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Black
        Me.vaExpTurnDX1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaExpTurnDX1.Cells.Get(0, 0).Value = "File Path"
        Me.vaExpTurnDX1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpTurnDX1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpTurnDX1.Cells.Get(1, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpTurnDX1.Cells.Get(1, 0).ForeColor = System.Drawing.Color.Black
        Me.vaExpTurnDX1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaExpTurnDX1.Cells.Get(1, 0).Value = "File Name"
        Me.vaExpTurnDX1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpTurnDX1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpTurnDX1.Cells.Get(2, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpTurnDX1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.Black
        Me.vaExpTurnDX1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaExpTurnDX1.Cells.Get(2, 0).Value = "Date"
        Me.vaExpTurnDX1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpTurnDX1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpTurnDX1.Cells.Get(3, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpTurnDX1.Cells.Get(3, 0).ForeColor = System.Drawing.Color.Black
        Me.vaExpTurnDX1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaExpTurnDX1.Cells.Get(3, 0).Value = "Start Time"
        Me.vaExpTurnDX1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpTurnDX1.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpTurnDX1.Cells.Get(4, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpTurnDX1.Cells.Get(4, 0).ForeColor = System.Drawing.Color.Black
        Me.vaExpTurnDX1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaExpTurnDX1.Cells.Get(4, 0).Value = "Interval"
        Me.vaExpTurnDX1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpTurnDX1.Cells.Get(5, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpTurnDX1.Cells.Get(5, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpTurnDX1.Cells.Get(5, 0).ForeColor = System.Drawing.Color.Black
        Me.vaExpTurnDX1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaExpTurnDX1.Cells.Get(5, 0).Value = "Site Code"
        Me.vaExpTurnDX1.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpTurnDX1.Cells.Get(6, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpTurnDX1.Cells.Get(6, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpTurnDX1.Cells.Get(6, 0).ForeColor = System.Drawing.Color.Black
        Me.vaExpTurnDX1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaExpTurnDX1.Cells.Get(6, 0).Value = "Street 1"
        Me.vaExpTurnDX1.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpTurnDX1.Cells.Get(7, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpTurnDX1.Cells.Get(7, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpTurnDX1.Cells.Get(7, 0).ForeColor = System.Drawing.Color.Black
        Me.vaExpTurnDX1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaExpTurnDX1.Cells.Get(7, 0).Value = "Street 2"
        Me.vaExpTurnDX1.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpTurnDX1.Cells.Get(8, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpTurnDX1.Cells.Get(8, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpTurnDX1.Cells.Get(8, 0).ForeColor = System.Drawing.Color.Black
        Me.vaExpTurnDX1.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaExpTurnDX1.Cells.Get(8, 0).Value = "Street 3"
        Me.vaExpTurnDX1.Cells.Get(8, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpTurnDX1.Cells.Get(9, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpTurnDX1.Cells.Get(9, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpTurnDX1.Cells.Get(9, 0).ForeColor = System.Drawing.Color.Black
        Me.vaExpTurnDX1.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaExpTurnDX1.Cells.Get(9, 0).Value = "Street 4"
        Me.vaExpTurnDX1.Cells.Get(9, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpTurnDX1.ColumnHeader.Visible = False
        Me.vaExpTurnDX1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpTurnDX1.Columns.Get(0).ForeColor = System.Drawing.Color.Black
        Me.vaExpTurnDX1.Columns.Get(0).Width = 85.0!
        Me.vaExpTurnDX1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaExpTurnDX1.Columns.Get(1).Width = 200.0!
        Me.vaExpTurnDX1.RowHeader.Columns.Default.Resizable = False
        Me.vaExpTurnDX1.RowHeader.Visible = False
        Me.vaExpTurnDX1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblStreetName3
        '
        Me.lblStreetName3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblStreetName3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetName3.ForeColor = System.Drawing.Color.White
        Me.lblStreetName3.Location = New System.Drawing.Point(5, 304)
        Me.lblStreetName3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetName3.Name = "lblStreetName3"
        Me.lblStreetName3.Size = New System.Drawing.Size(121, 24)
        Me.lblStreetName3.TabIndex = 85
        Me.lblStreetName3.Text = "Street 3"
        Me.lblStreetName3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnXLSPath
        '
        Me.btnXLSPath.BackColor = System.Drawing.Color.Teal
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
        Me.lblXLSFilePath.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblXLSFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXLSFilePath.ForeColor = System.Drawing.Color.White
        Me.lblXLSFilePath.Location = New System.Drawing.Point(5, 20)
        Me.lblXLSFilePath.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblXLSFilePath.Name = "lblXLSFilePath"
        Me.lblXLSFilePath.Size = New System.Drawing.Size(140, 24)
        Me.lblXLSFilePath.TabIndex = 82
        Me.lblXLSFilePath.Text = "File Path"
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
        'vaExpDX1Template
        '
        Me.vaExpDX1Template.About = "2.5.2008.2005"
        Me.vaExpDX1Template.AccessibleDescription = "vaExpDX1Template, Data, Row 0, Column 0, "
        Me.vaExpDX1Template.BackColor = System.Drawing.SystemColors.Control
        Me.vaExpDX1Template.Location = New System.Drawing.Point(1, 495)
        Me.vaExpDX1Template.Name = "vaExpDX1Template"
        Me.vaExpDX1Template.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vaExpTurnDX1, Me.vaExpDX1Template_Sheet1})
        Me.vaExpDX1Template.Size = New System.Drawing.Size(980, 355)
        Me.vaExpDX1Template.TabIndex = 27
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vaExpDX1Template.TextTipAppearance = TipAppearance1
        Me.vaExpDX1Template.Visible = False
        Me.vaExpDX1Template.ActiveSheetIndex = 1
        '
        'vaExpDX1Template_Sheet1
        '
        Me.vaExpDX1Template_Sheet1.Reset()
        Me.vaExpDX1Template_Sheet1.SheetName = "Data"
        Me.vaExpDX1Template_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaExpDX1Template_Sheet1.ColumnCount = 20
        Me.vaExpDX1Template_Sheet1.ColumnHeader.Rows.Get(0).Height = 35.0!
        Me.vaExpDX1Template_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Silver)
        Me.vaExpDX1Template_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vaExpDX1Template_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Silver)
        Me.vaExpDX1Template_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblFileName
        '
        Me.lblFileName.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.White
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
        Me.lblSiteCode.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblSiteCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteCode.ForeColor = System.Drawing.Color.White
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
        Me.frExportParms.Controls.Add(Me.txtPetraProFilePath)
        Me.frExportParms.Controls.Add(Me.btnPetraProPath)
        Me.frExportParms.Controls.Add(Me.lblPetraProFilePath)
        Me.frExportParms.Controls.Add(Me.btnCopyEB)
        Me.frExportParms.Controls.Add(Me.btnCopyNB)
        Me.frExportParms.Controls.Add(Me.txtStreetName4)
        Me.frExportParms.Controls.Add(Me.lblStreetName4)
        Me.frExportParms.Controls.Add(Me.txtStreetName3)
        Me.frExportParms.Controls.Add(Me.lblStreetName3)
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
        Me.frExportParms.Controls.Add(Me.txtStreetName2)
        Me.frExportParms.Controls.Add(Me.lblStreetName2)
        Me.frExportParms.Controls.Add(Me.txtStreetName1)
        Me.frExportParms.Controls.Add(Me.lblStreetName1)
        Me.frExportParms.Controls.Add(Me.btnExport2PetraPro)
        Me.frExportParms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frExportParms.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frExportParms.Location = New System.Drawing.Point(1, 3)
        Me.frExportParms.Name = "frExportParms"
        Me.frExportParms.Size = New System.Drawing.Size(667, 428)
        Me.frExportParms.TabIndex = 26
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
        Me.btnPetraProPath.BackColor = System.Drawing.Color.Teal
        Me.btnPetraProPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPetraProPath.ForeColor = System.Drawing.Color.White
        Me.btnPetraProPath.Location = New System.Drawing.Point(595, 50)
        Me.btnPetraProPath.Name = "btnPetraProPath"
        Me.btnPetraProPath.Size = New System.Drawing.Size(64, 24)
        Me.btnPetraProPath.TabIndex = 98
        Me.btnPetraProPath.Text = "Change"
        Me.btnPetraProPath.UseVisualStyleBackColor = False
        '
        'lblPetraProFilePath
        '
        Me.lblPetraProFilePath.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblPetraProFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPetraProFilePath.ForeColor = System.Drawing.Color.White
        Me.lblPetraProFilePath.Location = New System.Drawing.Point(5, 50)
        Me.lblPetraProFilePath.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPetraProFilePath.Name = "lblPetraProFilePath"
        Me.lblPetraProFilePath.Size = New System.Drawing.Size(140, 24)
        Me.lblPetraProFilePath.TabIndex = 97
        Me.lblPetraProFilePath.Text = "PetraPro File Path"
        Me.lblPetraProFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInterval
        '
        Me.lblInterval.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterval.ForeColor = System.Drawing.Color.White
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
        Me.lblStartTime.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTime.ForeColor = System.Drawing.Color.White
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
        Me.lblStudyDate.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblStudyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudyDate.ForeColor = System.Drawing.Color.White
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
        Me.btnExportToExcel.BackColor = System.Drawing.Color.Teal
        Me.btnExportToExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportToExcel.ForeColor = System.Drawing.Color.White
        Me.btnExportToExcel.Location = New System.Drawing.Point(520, 386)
        Me.btnExportToExcel.Name = "btnExportToExcel"
        Me.btnExportToExcel.Size = New System.Drawing.Size(139, 37)
        Me.btnExportToExcel.TabIndex = 10
        Me.btnExportToExcel.Text = "Export To Excel (.xls)"
        Me.btnExportToExcel.UseVisualStyleBackColor = False
        '
        'txtStreetName2
        '
        Me.txtStreetName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetName2.Location = New System.Drawing.Point(131, 269)
        Me.txtStreetName2.Name = "txtStreetName2"
        Me.txtStreetName2.Size = New System.Drawing.Size(339, 22)
        Me.txtStreetName2.TabIndex = 6
        '
        'lblStreetName2
        '
        Me.lblStreetName2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblStreetName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetName2.ForeColor = System.Drawing.Color.White
        Me.lblStreetName2.Location = New System.Drawing.Point(5, 269)
        Me.lblStreetName2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetName2.Name = "lblStreetName2"
        Me.lblStreetName2.Size = New System.Drawing.Size(121, 24)
        Me.lblStreetName2.TabIndex = 69
        Me.lblStreetName2.Text = "Street 2"
        Me.lblStreetName2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetName1
        '
        Me.txtStreetName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetName1.Location = New System.Drawing.Point(131, 235)
        Me.txtStreetName1.Name = "txtStreetName1"
        Me.txtStreetName1.Size = New System.Drawing.Size(339, 22)
        Me.txtStreetName1.TabIndex = 5
        '
        'lblStreetName1
        '
        Me.lblStreetName1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblStreetName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetName1.ForeColor = System.Drawing.Color.White
        Me.lblStreetName1.Location = New System.Drawing.Point(5, 235)
        Me.lblStreetName1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetName1.Name = "lblStreetName1"
        Me.lblStreetName1.Size = New System.Drawing.Size(121, 24)
        Me.lblStreetName1.TabIndex = 67
        Me.lblStreetName1.Text = "Street 1"
        Me.lblStreetName1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExport2PetraPro
        '
        Me.btnExport2PetraPro.BackColor = System.Drawing.Color.Teal
        Me.btnExport2PetraPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport2PetraPro.ForeColor = System.Drawing.Color.White
        Me.btnExport2PetraPro.Location = New System.Drawing.Point(6, 386)
        Me.btnExport2PetraPro.Name = "btnExport2PetraPro"
        Me.btnExport2PetraPro.Size = New System.Drawing.Size(139, 37)
        Me.btnExport2PetraPro.TabIndex = 9
        Me.btnExport2PetraPro.Text = "Export To PetraPro"
        Me.btnExport2PetraPro.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        '
        'frmExportTurnDX1Template
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(984, 862)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.vaExpDX1Template)
        Me.Controls.Add(Me.frExportParms)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmExportTurnDX1Template"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Options"
        CType(Me.vaExpTurnDX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaExpDX1Template, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaExpDX1Template_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frExportParms.ResumeLayout(False)
        Me.frExportParms.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCopyEB As System.Windows.Forms.Button
    Friend WithEvents btnCopyNB As System.Windows.Forms.Button
    Friend WithEvents lblStreetName4 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtStreetName4 As System.Windows.Forms.TextBox
    Friend WithEvents txtStreetName3 As System.Windows.Forms.TextBox
    Friend WithEvents vaExpTurnDX1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents vaExportData2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents lblStreetName3 As System.Windows.Forms.Label
    Friend WithEvents btnXLSPath As System.Windows.Forms.Button
    Friend WithEvents txtXLSFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblXLSFilePath As System.Windows.Forms.Label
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
    Friend WithEvents txtStreetName2 As System.Windows.Forms.TextBox
    Friend WithEvents lblStreetName2 As System.Windows.Forms.Label
    Friend WithEvents txtStreetName1 As System.Windows.Forms.TextBox
    Friend WithEvents lblStreetName1 As System.Windows.Forms.Label
    Friend WithEvents btnExport2PetraPro As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents vaExpDX1Template As FarPoint.Win.Spread.FpSpread
    Friend WithEvents vaExpDX1Template_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents diaExportPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtPetraProFilePath As System.Windows.Forms.TextBox
    Friend WithEvents btnPetraProPath As System.Windows.Forms.Button
    Friend WithEvents lblPetraProFilePath As System.Windows.Forms.Label
End Class
