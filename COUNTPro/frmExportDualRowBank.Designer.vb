<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportDualRowBank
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
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim RichTextCellType1 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType2 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType3 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType4 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType5 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType6 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType7 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType8 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType9 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType10 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType11 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType12 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType13 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType14 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType15 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim RichTextCellType16 As FarPoint.Win.Spread.CellType.RichTextCellType = New FarPoint.Win.Spread.CellType.RichTextCellType
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType46 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType47 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType48 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType49 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType50 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType51 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType52 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType53 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType54 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType55 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType56 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType57 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType58 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType59 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType60 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType61 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType62 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType63 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType64 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.frExportParms = New System.Windows.Forms.GroupBox
        Me.btmCopyEB = New System.Windows.Forms.Button
        Me.btnCopyNB = New System.Windows.Forms.Button
        Me.txtStreetNameWB = New System.Windows.Forms.TextBox
        Me.lblStreetNameWB = New System.Windows.Forms.Label
        Me.txtStreetNameEB = New System.Windows.Forms.TextBox
        Me.lblStreetNameEB = New System.Windows.Forms.Label
        Me.btnChangePath = New System.Windows.Forms.Button
        Me.txtFilePath = New System.Windows.Forms.TextBox
        Me.lblFilePath = New System.Windows.Forms.Label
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
        Me.txtStreetNameSB = New System.Windows.Forms.TextBox
        Me.lblStreet2Name = New System.Windows.Forms.Label
        Me.txtStreetNameNB = New System.Windows.Forms.TextBox
        Me.lblStreetNameNB = New System.Windows.Forms.Label
        Me.btnExportToXLSOpt1 = New System.Windows.Forms.Button
        Me.btnExport2PetraPro = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnExit = New System.Windows.Forms.Button
        Me.frPetraProExport = New System.Windows.Forms.GroupBox
        Me.lblExportToPetraProNotes = New System.Windows.Forms.Label
        Me.frExport2XLS = New System.Windows.Forms.GroupBox
        Me.lblExport2XLSOption2 = New System.Windows.Forms.Label
        Me.btnExport2XLSOpt2 = New System.Windows.Forms.Button
        Me.lblExport2XLSOption1 = New System.Windows.Forms.Label
        Me.vaExpDualRowBank1 = New FarPoint.Win.Spread.FpSpread
        Me.SheetView3 = New FarPoint.Win.Spread.SheetView
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView
        Me.vaExpDualRowBank1_Trucks = New FarPoint.Win.Spread.SheetView
        Me.diaExportPath = New System.Windows.Forms.FolderBrowserDialog
        Me.vaExpDualRowBank1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.vaExpDualRowBank1_Sheet2 = New FarPoint.Win.Spread.SheetView
        Me.frExportParms.SuspendLayout()
        Me.frPetraProExport.SuspendLayout()
        Me.frExport2XLS.SuspendLayout()
        CType(Me.vaExpDualRowBank1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaExpDualRowBank1_Trucks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaExpDualRowBank1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaExpDualRowBank1_Sheet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frExportParms
        '
        Me.frExportParms.Controls.Add(Me.btmCopyEB)
        Me.frExportParms.Controls.Add(Me.btnCopyNB)
        Me.frExportParms.Controls.Add(Me.txtStreetNameWB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameWB)
        Me.frExportParms.Controls.Add(Me.txtStreetNameEB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameEB)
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
        Me.frExportParms.Controls.Add(Me.txtStreetNameSB)
        Me.frExportParms.Controls.Add(Me.lblStreet2Name)
        Me.frExportParms.Controls.Add(Me.txtStreetNameNB)
        Me.frExportParms.Controls.Add(Me.lblStreetNameNB)
        Me.frExportParms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frExportParms.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frExportParms.Location = New System.Drawing.Point(1, 2)
        Me.frExportParms.Name = "frExportParms"
        Me.frExportParms.Size = New System.Drawing.Size(667, 398)
        Me.frExportParms.TabIndex = 29
        Me.frExportParms.TabStop = False
        Me.frExportParms.Text = "Export Parameters"
        '
        'btmCopyEB
        '
        Me.btmCopyEB.BackColor = System.Drawing.Color.Teal
        Me.btmCopyEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btmCopyEB.ForeColor = System.Drawing.Color.White
        Me.btmCopyEB.Location = New System.Drawing.Point(595, 365)
        Me.btmCopyEB.Name = "btmCopyEB"
        Me.btmCopyEB.Size = New System.Drawing.Size(64, 26)
        Me.btmCopyEB.TabIndex = 90
        Me.btmCopyEB.Text = "Copy EB"
        Me.btmCopyEB.UseVisualStyleBackColor = False
        '
        'btnCopyNB
        '
        Me.btnCopyNB.BackColor = System.Drawing.Color.Teal
        Me.btnCopyNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyNB.ForeColor = System.Drawing.Color.White
        Me.btnCopyNB.Location = New System.Drawing.Point(595, 290)
        Me.btnCopyNB.Name = "btnCopyNB"
        Me.btnCopyNB.Size = New System.Drawing.Size(64, 26)
        Me.btnCopyNB.TabIndex = 89
        Me.btnCopyNB.Text = "Copy NB"
        Me.btnCopyNB.UseVisualStyleBackColor = False
        '
        'txtStreetNameWB
        '
        Me.txtStreetNameWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameWB.Location = New System.Drawing.Point(131, 365)
        Me.txtStreetNameWB.Name = "txtStreetNameWB"
        Me.txtStreetNameWB.Size = New System.Drawing.Size(410, 22)
        Me.txtStreetNameWB.TabIndex = 88
        '
        'lblStreetNameWB
        '
        Me.lblStreetNameWB.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblStreetNameWB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameWB.ForeColor = System.Drawing.Color.White
        Me.lblStreetNameWB.Location = New System.Drawing.Point(5, 365)
        Me.lblStreetNameWB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameWB.Name = "lblStreetNameWB"
        Me.lblStreetNameWB.Size = New System.Drawing.Size(121, 26)
        Me.lblStreetNameWB.TabIndex = 87
        Me.lblStreetNameWB.Text = "WB Street"
        Me.lblStreetNameWB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetNameEB
        '
        Me.txtStreetNameEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameEB.Location = New System.Drawing.Point(131, 327)
        Me.txtStreetNameEB.Name = "txtStreetNameEB"
        Me.txtStreetNameEB.Size = New System.Drawing.Size(410, 22)
        Me.txtStreetNameEB.TabIndex = 86
        '
        'lblStreetNameEB
        '
        Me.lblStreetNameEB.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblStreetNameEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameEB.ForeColor = System.Drawing.Color.White
        Me.lblStreetNameEB.Location = New System.Drawing.Point(5, 327)
        Me.lblStreetNameEB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameEB.Name = "lblStreetNameEB"
        Me.lblStreetNameEB.Size = New System.Drawing.Size(121, 26)
        Me.lblStreetNameEB.TabIndex = 85
        Me.lblStreetNameEB.Text = "EB Street "
        Me.lblStreetNameEB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnChangePath
        '
        Me.btnChangePath.BackColor = System.Drawing.Color.Teal
        Me.btnChangePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangePath.ForeColor = System.Drawing.Color.White
        Me.btnChangePath.Location = New System.Drawing.Point(595, 33)
        Me.btnChangePath.Name = "btnChangePath"
        Me.btnChangePath.Size = New System.Drawing.Size(64, 26)
        Me.btnChangePath.TabIndex = 84
        Me.btnChangePath.Text = "Change"
        Me.btnChangePath.UseVisualStyleBackColor = False
        '
        'txtFilePath
        '
        Me.txtFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilePath.Location = New System.Drawing.Point(131, 33)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(410, 22)
        Me.txtFilePath.TabIndex = 83
        '
        'lblFilePath
        '
        Me.lblFilePath.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblFilePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilePath.ForeColor = System.Drawing.Color.White
        Me.lblFilePath.Location = New System.Drawing.Point(5, 33)
        Me.lblFilePath.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(121, 26)
        Me.lblFilePath.TabIndex = 82
        Me.lblFilePath.Text = "File Path"
        Me.lblFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFileName
        '
        Me.txtFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.Location = New System.Drawing.Point(131, 95)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(410, 22)
        Me.txtFileName.TabIndex = 81
        '
        'lblFileName
        '
        Me.lblFileName.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.White
        Me.lblFileName.Location = New System.Drawing.Point(5, 95)
        Me.lblFileName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(121, 26)
        Me.lblFileName.TabIndex = 80
        Me.lblFileName.Text = "File Name"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSiteCode
        '
        Me.txtSiteCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSiteCode.Location = New System.Drawing.Point(131, 201)
        Me.txtSiteCode.Name = "txtSiteCode"
        Me.txtSiteCode.Size = New System.Drawing.Size(94, 22)
        Me.txtSiteCode.TabIndex = 79
        '
        'lblSiteCode
        '
        Me.lblSiteCode.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblSiteCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteCode.ForeColor = System.Drawing.Color.White
        Me.lblSiteCode.Location = New System.Drawing.Point(5, 201)
        Me.lblSiteCode.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSiteCode.Name = "lblSiteCode"
        Me.lblSiteCode.Size = New System.Drawing.Size(121, 26)
        Me.lblSiteCode.TabIndex = 78
        Me.lblSiteCode.Text = "Site Code"
        Me.lblSiteCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInterval
        '
        Me.txtInterval.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterval.Location = New System.Drawing.Point(508, 151)
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(33, 22)
        Me.txtInterval.TabIndex = 77
        '
        'lblInterval
        '
        Me.lblInterval.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblInterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterval.ForeColor = System.Drawing.Color.White
        Me.lblInterval.Location = New System.Drawing.Point(434, 151)
        Me.lblInterval.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(69, 26)
        Me.lblInterval.TabIndex = 76
        Me.lblInterval.Text = "Interval"
        Me.lblInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStartTime
        '
        Me.txtStartTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTime.Location = New System.Drawing.Point(325, 151)
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.Size = New System.Drawing.Size(82, 22)
        Me.txtStartTime.TabIndex = 75
        '
        'lblStartTime
        '
        Me.lblStartTime.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTime.ForeColor = System.Drawing.Color.White
        Me.lblStartTime.Location = New System.Drawing.Point(238, 151)
        Me.lblStartTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(82, 26)
        Me.lblStartTime.TabIndex = 74
        Me.lblStartTime.Text = "Start Time"
        Me.lblStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStudyDate
        '
        Me.txtStudyDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStudyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStudyDate.Location = New System.Drawing.Point(131, 151)
        Me.txtStudyDate.Name = "txtStudyDate"
        Me.txtStudyDate.Size = New System.Drawing.Size(87, 22)
        Me.txtStudyDate.TabIndex = 73
        '
        'lblStudyDate
        '
        Me.lblStudyDate.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblStudyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStudyDate.ForeColor = System.Drawing.Color.White
        Me.lblStudyDate.Location = New System.Drawing.Point(5, 151)
        Me.lblStudyDate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStudyDate.Name = "lblStudyDate"
        Me.lblStudyDate.Size = New System.Drawing.Size(121, 26)
        Me.lblStudyDate.TabIndex = 72
        Me.lblStudyDate.Text = "Study Date"
        Me.lblStudyDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetNameSB
        '
        Me.txtStreetNameSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameSB.Location = New System.Drawing.Point(131, 290)
        Me.txtStreetNameSB.Name = "txtStreetNameSB"
        Me.txtStreetNameSB.Size = New System.Drawing.Size(410, 22)
        Me.txtStreetNameSB.TabIndex = 70
        '
        'lblStreet2Name
        '
        Me.lblStreet2Name.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblStreet2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreet2Name.ForeColor = System.Drawing.Color.White
        Me.lblStreet2Name.Location = New System.Drawing.Point(5, 290)
        Me.lblStreet2Name.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreet2Name.Name = "lblStreet2Name"
        Me.lblStreet2Name.Size = New System.Drawing.Size(121, 26)
        Me.lblStreet2Name.TabIndex = 69
        Me.lblStreet2Name.Text = "SB Street"
        Me.lblStreet2Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStreetNameNB
        '
        Me.txtStreetNameNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreetNameNB.Location = New System.Drawing.Point(131, 253)
        Me.txtStreetNameNB.Name = "txtStreetNameNB"
        Me.txtStreetNameNB.Size = New System.Drawing.Size(410, 22)
        Me.txtStreetNameNB.TabIndex = 68
        '
        'lblStreetNameNB
        '
        Me.lblStreetNameNB.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblStreetNameNB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStreetNameNB.ForeColor = System.Drawing.Color.White
        Me.lblStreetNameNB.Location = New System.Drawing.Point(5, 253)
        Me.lblStreetNameNB.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStreetNameNB.Name = "lblStreetNameNB"
        Me.lblStreetNameNB.Size = New System.Drawing.Size(121, 26)
        Me.lblStreetNameNB.TabIndex = 67
        Me.lblStreetNameNB.Text = "NB Street"
        Me.lblStreetNameNB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExportToXLSOpt1
        '
        Me.btnExportToXLSOpt1.BackColor = System.Drawing.Color.Teal
        Me.btnExportToXLSOpt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportToXLSOpt1.ForeColor = System.Drawing.Color.White
        Me.btnExportToXLSOpt1.Location = New System.Drawing.Point(591, 26)
        Me.btnExportToXLSOpt1.Name = "btnExportToXLSOpt1"
        Me.btnExportToXLSOpt1.Size = New System.Drawing.Size(61, 26)
        Me.btnExportToXLSOpt1.TabIndex = 71
        Me.btnExportToXLSOpt1.Text = "Export"
        Me.btnExportToXLSOpt1.UseVisualStyleBackColor = False
        '
        'btnExport2PetraPro
        '
        Me.btnExport2PetraPro.BackColor = System.Drawing.Color.Silver
        Me.btnExport2PetraPro.Enabled = False
        Me.btnExport2PetraPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport2PetraPro.ForeColor = System.Drawing.Color.White
        Me.btnExport2PetraPro.Location = New System.Drawing.Point(591, 22)
        Me.btnExport2PetraPro.Name = "btnExport2PetraPro"
        Me.btnExport2PetraPro.Size = New System.Drawing.Size(64, 26)
        Me.btnExport2PetraPro.TabIndex = 63
        Me.btnExport2PetraPro.Text = "Export"
        Me.btnExport2PetraPro.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Teal
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(596, 585)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 42)
        Me.btnExit.TabIndex = 28
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'frPetraProExport
        '
        Me.frPetraProExport.Controls.Add(Me.lblExportToPetraProNotes)
        Me.frPetraProExport.Controls.Add(Me.btnExport2PetraPro)
        Me.frPetraProExport.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPetraProExport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frPetraProExport.Location = New System.Drawing.Point(5, 408)
        Me.frPetraProExport.Name = "frPetraProExport"
        Me.frPetraProExport.Size = New System.Drawing.Size(663, 61)
        Me.frPetraProExport.TabIndex = 72
        Me.frPetraProExport.TabStop = False
        Me.frPetraProExport.Text = "Export to Petra Pro"
        '
        'lblExportToPetraProNotes
        '
        Me.lblExportToPetraProNotes.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblExportToPetraProNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExportToPetraProNotes.ForeColor = System.Drawing.Color.White
        Me.lblExportToPetraProNotes.Location = New System.Drawing.Point(6, 22)
        Me.lblExportToPetraProNotes.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblExportToPetraProNotes.Name = "lblExportToPetraProNotes"
        Me.lblExportToPetraProNotes.Size = New System.Drawing.Size(531, 26)
        Me.lblExportToPetraProNotes.TabIndex = 73
        Me.lblExportToPetraProNotes.Text = "Export to Petra Pro .ppd file"
        Me.lblExportToPetraProNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frExport2XLS
        '
        Me.frExport2XLS.Controls.Add(Me.lblExport2XLSOption2)
        Me.frExport2XLS.Controls.Add(Me.btnExport2XLSOpt2)
        Me.frExport2XLS.Controls.Add(Me.lblExport2XLSOption1)
        Me.frExport2XLS.Controls.Add(Me.btnExportToXLSOpt1)
        Me.frExport2XLS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frExport2XLS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frExport2XLS.Location = New System.Drawing.Point(5, 475)
        Me.frExport2XLS.Name = "frExport2XLS"
        Me.frExport2XLS.Size = New System.Drawing.Size(663, 104)
        Me.frExport2XLS.TabIndex = 73
        Me.frExport2XLS.TabStop = False
        Me.frExport2XLS.Text = "Export to Excel File Options"
        '
        'lblExport2XLSOption2
        '
        Me.lblExport2XLSOption2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblExport2XLSOption2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExport2XLSOption2.ForeColor = System.Drawing.Color.White
        Me.lblExport2XLSOption2.Location = New System.Drawing.Point(5, 64)
        Me.lblExport2XLSOption2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblExport2XLSOption2.Name = "lblExport2XLSOption2"
        Me.lblExport2XLSOption2.Size = New System.Drawing.Size(531, 26)
        Me.lblExport2XLSOption2.TabIndex = 76
        Me.lblExport2XLSOption2.Text = "Export to XLS File - Accumulated Totals Format"
        Me.lblExport2XLSOption2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExport2XLSOpt2
        '
        Me.btnExport2XLSOpt2.BackColor = System.Drawing.Color.Teal
        Me.btnExport2XLSOpt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport2XLSOpt2.ForeColor = System.Drawing.Color.White
        Me.btnExport2XLSOpt2.Location = New System.Drawing.Point(591, 64)
        Me.btnExport2XLSOpt2.Name = "btnExport2XLSOpt2"
        Me.btnExport2XLSOpt2.Size = New System.Drawing.Size(61, 26)
        Me.btnExport2XLSOpt2.TabIndex = 75
        Me.btnExport2XLSOpt2.Text = "Export"
        Me.btnExport2XLSOpt2.UseVisualStyleBackColor = False
        '
        'lblExport2XLSOption1
        '
        Me.lblExport2XLSOption1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblExport2XLSOption1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExport2XLSOption1.ForeColor = System.Drawing.Color.White
        Me.lblExport2XLSOption1.Location = New System.Drawing.Point(5, 26)
        Me.lblExport2XLSOption1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblExport2XLSOption1.Name = "lblExport2XLSOption1"
        Me.lblExport2XLSOption1.Size = New System.Drawing.Size(531, 26)
        Me.lblExport2XLSOption1.TabIndex = 74
        Me.lblExport2XLSOption1.Text = "Export to XLS File - Standard Format"
        Me.lblExport2XLSOption1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'vaExpDualRowBank1
        '
        Me.vaExpDualRowBank1.About = "2.5.2008.2005"
        Me.vaExpDualRowBank1.AccessibleDescription = "vaExpDualRowBank1, Other, Row 0, Column 0, "
        Me.vaExpDualRowBank1.BackColor = System.Drawing.SystemColors.Control
        Me.vaExpDualRowBank1.Location = New System.Drawing.Point(5, 585)
        Me.vaExpDualRowBank1.Name = "vaExpDualRowBank1"
        Me.vaExpDualRowBank1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView3, Me.SheetView1, Me.vaExpDualRowBank1_Trucks, Me.vaExpDualRowBank1_Sheet1, Me.vaExpDualRowBank1_Sheet2})
        Me.vaExpDualRowBank1.Size = New System.Drawing.Size(579, 259)
        Me.vaExpDualRowBank1.TabIndex = 75
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vaExpDualRowBank1.TextTipAppearance = TipAppearance1
        Me.vaExpDualRowBank1.Visible = False
        Me.vaExpDualRowBank1.ActiveSheetIndex = 4
        '
        'SheetView3
        '
        Me.SheetView3.Reset()
        Me.SheetView3.SheetName = "Study Info"
        Me.SheetView3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView3.ColumnCount = 2
        Me.SheetView3.RowCount = 10
        Me.SheetView3.ActiveColumnIndex = 1
        Me.SheetView3.ActiveRowIndex = 7
        Me.SheetView3.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView3.Cells.Get(0, 0).CellType = TextCellType1
        Me.SheetView3.Cells.Get(0, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView3.Cells.Get(0, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView3.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView3.Cells.Get(0, 0).Value = "File Path"
        Me.SheetView3.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView3.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView3.Cells.Get(1, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView3.Cells.Get(1, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView3.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView3.Cells.Get(1, 0).Value = "File Name"
        Me.SheetView3.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView3.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView3.Cells.Get(2, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView3.Cells.Get(2, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView3.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView3.Cells.Get(2, 0).Value = "Date"
        Me.SheetView3.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView3.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView3.Cells.Get(3, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView3.Cells.Get(3, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView3.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView3.Cells.Get(3, 0).Value = "Start Time"
        Me.SheetView3.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView3.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView3.Cells.Get(4, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView3.Cells.Get(4, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView3.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView3.Cells.Get(4, 0).Value = "Interval"
        Me.SheetView3.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView3.Cells.Get(5, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView3.Cells.Get(5, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView3.Cells.Get(5, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView3.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView3.Cells.Get(5, 0).Value = "Site Code"
        Me.SheetView3.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView3.Cells.Get(6, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView3.Cells.Get(6, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView3.Cells.Get(6, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView3.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView3.Cells.Get(6, 0).Value = "NB Street"
        Me.SheetView3.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView3.Cells.Get(7, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView3.Cells.Get(7, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView3.Cells.Get(7, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView3.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView3.Cells.Get(7, 0).Value = "SB Street"
        Me.SheetView3.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView3.Cells.Get(8, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView3.Cells.Get(8, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView3.Cells.Get(8, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView3.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView3.Cells.Get(8, 0).Value = "EB Street"
        Me.SheetView3.Cells.Get(8, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView3.Cells.Get(9, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView3.Cells.Get(9, 0).Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView3.Cells.Get(9, 0).ForeColor = System.Drawing.Color.Black
        Me.SheetView3.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView3.Cells.Get(9, 0).Value = "WB Street"
        Me.SheetView3.Cells.Get(9, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView3.ColumnHeader.Visible = False
        Me.SheetView3.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SheetView3.Columns.Get(0).ForeColor = System.Drawing.Color.Black
        Me.SheetView3.Columns.Get(0).Width = 85.0!
        Me.SheetView3.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.SheetView3.Columns.Get(1).Width = 200.0!
        Me.SheetView3.RowHeader.Columns.Default.Resizable = False
        Me.SheetView3.RowHeader.Visible = False
        Me.SheetView3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Cars+"
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView1.ColumnCount = 21
        Me.SheetView1.ActiveColumnIndex = 19
        Me.SheetView1.Cells.Get(0, 0).CellType = TextCellType2
        Me.SheetView1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 0).Value = "Time"
        Me.SheetView1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType3.WordWrap = True
        Me.SheetView1.Cells.Get(0, 1).CellType = TextCellType3
        Me.SheetView1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 1).Value = "SB Right"
        Me.SheetView1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType4.WordWrap = True
        Me.SheetView1.Cells.Get(0, 2).CellType = TextCellType4
        Me.SheetView1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 2).Value = "SB Thru"
        Me.SheetView1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType5.WordWrap = True
        Me.SheetView1.Cells.Get(0, 3).CellType = TextCellType5
        Me.SheetView1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 3).Value = "SB Left"
        Me.SheetView1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType6.WordWrap = True
        Me.SheetView1.Cells.Get(0, 4).CellType = TextCellType6
        Me.SheetView1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 4).Value = "SB UTrn"
        Me.SheetView1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Cells.Get(0, 5).CellType = TextCellType7
        Me.SheetView1.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 5).Value = "Peds"
        Me.SheetView1.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType8.WordWrap = True
        Me.SheetView1.Cells.Get(0, 6).CellType = TextCellType8
        Me.SheetView1.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 6).Value = "WB Right"
        Me.SheetView1.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType9.WordWrap = True
        Me.SheetView1.Cells.Get(0, 7).CellType = TextCellType9
        Me.SheetView1.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 7).Value = "WB Thru"
        Me.SheetView1.Cells.Get(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType10.WordWrap = True
        Me.SheetView1.Cells.Get(0, 8).CellType = TextCellType10
        Me.SheetView1.Cells.Get(0, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 8).Value = "WB Left"
        Me.SheetView1.Cells.Get(0, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType11.WordWrap = True
        Me.SheetView1.Cells.Get(0, 9).CellType = TextCellType11
        Me.SheetView1.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 9).Value = "WB Utrn"
        Me.SheetView1.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Cells.Get(0, 10).CellType = TextCellType12
        Me.SheetView1.Cells.Get(0, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 10).Value = "Peds"
        Me.SheetView1.Cells.Get(0, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType13.WordWrap = True
        Me.SheetView1.Cells.Get(0, 11).CellType = TextCellType13
        Me.SheetView1.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 11).Value = "NB Right"
        Me.SheetView1.Cells.Get(0, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType14.WordWrap = True
        Me.SheetView1.Cells.Get(0, 12).CellType = TextCellType14
        Me.SheetView1.Cells.Get(0, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 12).Value = "NB Thru"
        Me.SheetView1.Cells.Get(0, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType15.WordWrap = True
        Me.SheetView1.Cells.Get(0, 13).CellType = TextCellType15
        Me.SheetView1.Cells.Get(0, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 13).Value = "NB Left"
        Me.SheetView1.Cells.Get(0, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType16.WordWrap = True
        Me.SheetView1.Cells.Get(0, 14).CellType = TextCellType16
        Me.SheetView1.Cells.Get(0, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 14).Value = "NB UTrn"
        Me.SheetView1.Cells.Get(0, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Cells.Get(0, 15).CellType = TextCellType17
        Me.SheetView1.Cells.Get(0, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 15).Value = "Peds"
        Me.SheetView1.Cells.Get(0, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType18.WordWrap = True
        Me.SheetView1.Cells.Get(0, 16).CellType = TextCellType18
        Me.SheetView1.Cells.Get(0, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 16).Value = "EB Right"
        Me.SheetView1.Cells.Get(0, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType19.WordWrap = True
        Me.SheetView1.Cells.Get(0, 17).CellType = TextCellType19
        Me.SheetView1.Cells.Get(0, 17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 17).Value = "EB Thru"
        Me.SheetView1.Cells.Get(0, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType20.WordWrap = True
        Me.SheetView1.Cells.Get(0, 18).CellType = TextCellType20
        Me.SheetView1.Cells.Get(0, 18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 18).Value = "EB Left"
        Me.SheetView1.Cells.Get(0, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        TextCellType21.WordWrap = True
        Me.SheetView1.Cells.Get(0, 19).CellType = TextCellType21
        Me.SheetView1.Cells.Get(0, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 19).Value = "EB UTrn"
        Me.SheetView1.Cells.Get(0, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Cells.Get(0, 20).CellType = TextCellType22
        Me.SheetView1.Cells.Get(0, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView1.Cells.Get(0, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Cells.Get(0, 20).Value = "Peds"
        Me.SheetView1.Cells.Get(0, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(1).Width = 40.0!
        Me.SheetView1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(2).Width = 40.0!
        Me.SheetView1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(3).Width = 40.0!
        Me.SheetView1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(4).Width = 40.0!
        Me.SheetView1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(5).Width = 40.0!
        Me.SheetView1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(6).Width = 40.0!
        Me.SheetView1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(7).Width = 40.0!
        Me.SheetView1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(8).Width = 40.0!
        Me.SheetView1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(9).Width = 40.0!
        Me.SheetView1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(10).Width = 40.0!
        Me.SheetView1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(11).Width = 40.0!
        Me.SheetView1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(12).Width = 40.0!
        Me.SheetView1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(13).Width = 40.0!
        Me.SheetView1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(14).Width = 40.0!
        Me.SheetView1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(15).Width = 40.0!
        Me.SheetView1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(16).Width = 40.0!
        Me.SheetView1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(17).Width = 40.0!
        Me.SheetView1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(18).Width = 40.0!
        Me.SheetView1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.Columns.Get(19).Width = 40.0!
        Me.SheetView1.Columns.Get(20).Width = 40.0!
        Me.SheetView1.RowHeader.Columns.Default.Resizable = False
        Me.SheetView1.Rows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType23.Multiline = True
        Me.SheetView1.Rows.Get(0).CellType = TextCellType23
        Me.SheetView1.Rows.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SheetView1.Rows.Get(0).Height = 40.0!
        Me.SheetView1.Rows.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.SheetView1.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'vaExpDualRowBank1_Trucks
        '
        Me.vaExpDualRowBank1_Trucks.Reset()
        Me.vaExpDualRowBank1_Trucks.SheetName = "Trucks"
        Me.vaExpDualRowBank1_Trucks.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaExpDualRowBank1_Trucks.ColumnCount = 21
        Me.vaExpDualRowBank1_Trucks.RowCount = 200
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 0).Value = "Time"
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RichTextCellType1.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 1).CellType = RichTextCellType1
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 1).Value = "SB  Right"
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        RichTextCellType2.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 2).CellType = RichTextCellType2
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 2).Value = "SB Thru"
        RichTextCellType3.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 3).CellType = RichTextCellType3
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 3).Value = "SB Left"
        RichTextCellType4.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 4).CellType = RichTextCellType4
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 4).Value = "SB UTrn"
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 5).Value = "Bikes"
        RichTextCellType5.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 6).CellType = RichTextCellType5
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 6).Value = "WB Right"
        RichTextCellType6.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 7).CellType = RichTextCellType6
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 7).Value = "WB Thru"
        RichTextCellType7.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 8).CellType = RichTextCellType7
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 8).Value = "WB Left"
        RichTextCellType8.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 9).CellType = RichTextCellType8
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 9).Value = "WB Utrn"
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 10).Value = "Bikes"
        RichTextCellType9.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 11).CellType = RichTextCellType9
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 11).Value = "NB Right"
        RichTextCellType10.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 12).CellType = RichTextCellType10
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 12).Value = "NB Thru"
        RichTextCellType11.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 13).CellType = RichTextCellType11
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 13).Value = "NB Left"
        RichTextCellType12.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 14).CellType = RichTextCellType12
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 14).Value = "NB UTrn"
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 15).Value = "Bikes"
        RichTextCellType13.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 16).CellType = RichTextCellType13
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 16).Value = "EB Right"
        RichTextCellType14.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 17).CellType = RichTextCellType14
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 17).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 17).Value = "EB Thru"
        RichTextCellType15.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 18).CellType = RichTextCellType15
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 18).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 18).Value = "EB Left"
        RichTextCellType16.WordWrap = True
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 19).CellType = RichTextCellType16
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 19).Value = "EB UTrn"
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 20).Value = "Bikes"
        Me.vaExpDualRowBank1_Trucks.Cells.Get(0, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(1).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(2).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(3).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(4).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(5).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(6).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(7).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(8).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(9).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(10).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(11).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(12).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(13).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(14).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(15).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(16).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(17).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(18).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Trucks.Columns.Get(19).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.Columns.Get(20).Width = 40.0!
        Me.vaExpDualRowBank1_Trucks.RowHeader.Columns.Default.Resizable = False
        Me.vaExpDualRowBank1_Trucks.Rows.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpDualRowBank1_Trucks.Rows.Get(0).Height = 40.0!
        Me.vaExpDualRowBank1_Trucks.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'vaExpDualRowBank1_Sheet1
        '
        Me.vaExpDualRowBank1_Sheet1.Reset()
        Me.vaExpDualRowBank1_Sheet1.SheetName = "Buses"
        Me.vaExpDualRowBank1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaExpDualRowBank1_Sheet1.ColumnCount = 21
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 0).CellType = TextCellType24
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 0).Value = "Time"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType25.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 1).CellType = TextCellType25
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 1).Value = "SB  Right"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType26.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 2).CellType = TextCellType26
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 2).Value = "SB Thru"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType27.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 3).CellType = TextCellType27
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 3).Value = "SB Left"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType28.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 4).CellType = TextCellType28
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 4).Value = "SB UTrn"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 5).CellType = TextCellType29
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 5).Value = "Bikes"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 6).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType30.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 6).CellType = TextCellType30
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 6).Value = "WB Right"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 7).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType31.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 7).CellType = TextCellType31
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 7).Value = "WB Thru"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 8).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType32.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 8).CellType = TextCellType32
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 8).Value = "WB Left"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 9).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType33.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 9).CellType = TextCellType33
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 9).Value = "WB Utrn"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 10).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 10).CellType = TextCellType34
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 10).Value = "Bikes"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 11).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType35.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 11).CellType = TextCellType35
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 11).Value = "NB Right"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 12).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType36.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 12).CellType = TextCellType36
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 12).Value = "NB Thru"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 13).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType37.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 13).CellType = TextCellType37
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 13).Value = "NB Left"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 14).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType38.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 14).CellType = TextCellType38
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 14).Value = "NB UTrn"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 15).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 15).CellType = TextCellType39
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 15).Value = "Bikes"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 16).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType40.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 16).CellType = TextCellType40
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 16).Value = "EB Right"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 17).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType41.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 17).CellType = TextCellType41
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 17).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 17).Value = "EB Thru"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 18).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType42.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 18).CellType = TextCellType42
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 18).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 18).Value = "EB Left"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 19).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType43.WordWrap = True
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 19).CellType = TextCellType43
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 19).Value = "EB UTrn"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 20).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 20).CellType = TextCellType44
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 20).Value = "Bikes"
        Me.vaExpDualRowBank1_Sheet1.Cells.Get(0, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(1).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(2).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(3).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(4).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(5).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(6).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(7).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(8).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(9).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(10).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(11).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(12).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(13).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(14).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(15).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(16).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(17).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(18).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(19).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.Columns.Get(20).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.vaExpDualRowBank1_Sheet1.Rows.Get(0).Height = 40.0!
        Me.vaExpDualRowBank1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'vaExpDualRowBank1_Sheet2
        '
        Me.vaExpDualRowBank1_Sheet2.Reset()
        Me.vaExpDualRowBank1_Sheet2.SheetName = "Other"
        Me.vaExpDualRowBank1_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaExpDualRowBank1_Sheet2.ColumnCount = 21
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 0).Value = "Time"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType45.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 1).CellType = TextCellType45
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 1).Value = "SB  Right"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType46.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 2).CellType = TextCellType46
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 2).Value = "SB Thru"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType47.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 3).CellType = TextCellType47
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 3).Value = "SB Left"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType48.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 4).CellType = TextCellType48
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 4).Value = "SB UTrn"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 5).CellType = TextCellType49
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 5).Value = "Bikes"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 6).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType50.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 6).CellType = TextCellType50
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 6).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 6).Value = "WB Right"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 7).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType51.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 7).CellType = TextCellType51
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 7).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 7).Value = "WB Thru"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 8).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType52.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 8).CellType = TextCellType52
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 8).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 8).Value = "WB Left"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 9).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType53.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 9).CellType = TextCellType53
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 9).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 9).Value = "WB Utrn"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 10).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 10).CellType = TextCellType54
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 10).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 10).Value = "Bikes"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 11).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType55.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 11).CellType = TextCellType55
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 11).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 11).Value = "NB Right"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 12).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType56.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 12).CellType = TextCellType56
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 12).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 12).Value = "NB Thru"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 13).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType57.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 13).CellType = TextCellType57
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 13).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 13).Value = "NB Left"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 14).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType58.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 14).CellType = TextCellType58
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 14).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 14).Value = "NB UTrn"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 15).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 15).CellType = TextCellType59
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 15).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 15).Value = "Bikes"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 16).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType60.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 16).CellType = TextCellType60
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 16).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 16).Value = "EB Right"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 17).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType61.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 17).CellType = TextCellType61
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 17).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 17).Value = "EB Thru"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 18).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType62.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 18).CellType = TextCellType62
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 18).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 18).Value = "EB Left"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 19).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType63.WordWrap = True
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 19).CellType = TextCellType63
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 19).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 19).Value = "EB UTrn"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 20).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 20).CellType = TextCellType64
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 20).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 20).Value = "Bikes"
        Me.vaExpDualRowBank1_Sheet2.Cells.Get(0, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(1).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(2).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(3).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(4).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(5).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(6).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(7).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(8).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(9).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(10).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(11).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(12).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(13).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(14).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(15).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(16).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(17).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(18).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(19).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.Columns.Get(20).Width = 40.0!
        Me.vaExpDualRowBank1_Sheet2.RowHeader.Columns.Default.Resizable = False
        Me.vaExpDualRowBank1_Sheet2.Rows.Get(0).Height = 40.0!
        Me.vaExpDualRowBank1_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmExportDualRowBank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 862)
        Me.Controls.Add(Me.vaExpDualRowBank1)
        Me.Controls.Add(Me.frExport2XLS)
        Me.Controls.Add(Me.frPetraProExport)
        Me.Controls.Add(Me.frExportParms)
        Me.Controls.Add(Me.btnExit)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmExportDualRowBank"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Options"
        Me.frExportParms.ResumeLayout(False)
        Me.frExportParms.PerformLayout()
        Me.frPetraProExport.ResumeLayout(False)
        Me.frExport2XLS.ResumeLayout(False)
        CType(Me.vaExpDualRowBank1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaExpDualRowBank1_Trucks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaExpDualRowBank1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaExpDualRowBank1_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents frExportParms As System.Windows.Forms.GroupBox
    Friend WithEvents btmCopyEB As System.Windows.Forms.Button
    Friend WithEvents btnCopyNB As System.Windows.Forms.Button
    Friend WithEvents txtStreetNameWB As System.Windows.Forms.TextBox
    Friend WithEvents lblStreetNameWB As System.Windows.Forms.Label
    Friend WithEvents txtStreetNameEB As System.Windows.Forms.TextBox
    Friend WithEvents lblStreetNameEB As System.Windows.Forms.Label
    Friend WithEvents btnChangePath As System.Windows.Forms.Button
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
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
    Friend WithEvents btnExportToXLSOpt1 As System.Windows.Forms.Button
    Friend WithEvents txtStreetNameSB As System.Windows.Forms.TextBox
    Friend WithEvents lblStreet2Name As System.Windows.Forms.Label
    Friend WithEvents txtStreetNameNB As System.Windows.Forms.TextBox
    Friend WithEvents lblStreetNameNB As System.Windows.Forms.Label
    Friend WithEvents btnExport2PetraPro As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents frPetraProExport As System.Windows.Forms.GroupBox
    Friend WithEvents lblExportToPetraProNotes As System.Windows.Forms.Label
    Friend WithEvents frExport2XLS As System.Windows.Forms.GroupBox
    Friend WithEvents lblExport2XLSOption2 As System.Windows.Forms.Label
    Friend WithEvents btnExport2XLSOpt2 As System.Windows.Forms.Button
    Friend WithEvents lblExport2XLSOption1 As System.Windows.Forms.Label
    Friend WithEvents vaExportData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents vaExpDualRowBank1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents vaExpDualRowBank1_Trucks As FarPoint.Win.Spread.SheetView
    Friend WithEvents diaExportPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents vaExpDualRowBank1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents vaExpDualRowBank1_Sheet2 As FarPoint.Win.Spread.SheetView
End Class
