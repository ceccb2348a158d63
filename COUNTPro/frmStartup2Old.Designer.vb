<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartup2Old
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStartup2Old))
        Me.lblTurnKBErgo = New System.Windows.Forms.Label()
        Me.picTurnCPClassifier = New System.Windows.Forms.PictureBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.picTurnCountFlex = New System.Windows.Forms.PictureBox()
        Me.lblTurnCPClassifier = New System.Windows.Forms.Label()
        Me.lblTemCPFlexDesc = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.frTurnCPClassifier = New System.Windows.Forms.GroupBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.frVehCountCP14 = New System.Windows.Forms.GroupBox()
        Me.picVehCountCP14 = New System.Windows.Forms.PictureBox()
        Me.lblVehCountCP14Desc = New System.Windows.Forms.Label()
        Me.frGapTemplateCP = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblGapDesc = New System.Windows.Forms.Label()
        Me.frTurnCPFlex = New System.Windows.Forms.GroupBox()
        Me.frSelectVehCountCPTemplate = New System.Windows.Forms.GroupBox()
        Me.btnGapStudy = New System.Windows.Forms.Button()
        Me.picTurnKBErgo = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.frStudyOptions = New System.Windows.Forms.GroupBox()
        Me.lblVehCountDes = New System.Windows.Forms.Label()
        Me.btnVehicleCount = New System.Windows.Forms.Button()
        Me.lblTurnCountDesc = New System.Windows.Forms.Label()
        Me.btnTurnCount = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.frTurnCOUNTpad = New System.Windows.Forms.GroupBox()
        Me.picTurnCOUNTpad1 = New System.Windows.Forms.PictureBox()
        Me.lblTurnCOUNTpad1Desc = New System.Windows.Forms.Label()
        Me.lblTurnKBQuattro = New System.Windows.Forms.Label()
        Me.lblTurnKBBasic1 = New System.Windows.Forms.Label()
        Me.picTurnKBBasic1 = New System.Windows.Forms.PictureBox()
        Me.frTurnKBBasic1 = New System.Windows.Forms.GroupBox()
        Me.frTurnKBErgo = New System.Windows.Forms.GroupBox()
        Me.frSelectTurnCountCPTemplate = New System.Windows.Forms.GroupBox()
        Me.frSelectTurnCountKBTemplate = New System.Windows.Forms.GroupBox()
        Me.frTurnKBQuattro = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.frSelectGapStudyCPTemplate = New System.Windows.Forms.GroupBox()
        CType(Me.picTurnCPClassifier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTurnCountFlex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frTurnCPClassifier.SuspendLayout()
        Me.frVehCountCP14.SuspendLayout()
        CType(Me.picVehCountCP14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frGapTemplateCP.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frTurnCPFlex.SuspendLayout()
        Me.frSelectVehCountCPTemplate.SuspendLayout()
        CType(Me.picTurnKBErgo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frStudyOptions.SuspendLayout()
        Me.frTurnCOUNTpad.SuspendLayout()
        CType(Me.picTurnCOUNTpad1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTurnKBBasic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frTurnKBBasic1.SuspendLayout()
        Me.frTurnKBErgo.SuspendLayout()
        Me.frSelectTurnCountCPTemplate.SuspendLayout()
        Me.frSelectTurnCountKBTemplate.SuspendLayout()
        Me.frTurnKBQuattro.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frSelectGapStudyCPTemplate.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTurnKBErgo
        '
        Me.lblTurnKBErgo.BackColor = System.Drawing.Color.Transparent
        Me.lblTurnKBErgo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnKBErgo.ForeColor = System.Drawing.Color.Black
        Me.lblTurnKBErgo.Location = New System.Drawing.Point(177, 18)
        Me.lblTurnKBErgo.Name = "lblTurnKBErgo"
        Me.lblTurnKBErgo.Size = New System.Drawing.Size(162, 111)
        Me.lblTurnKBErgo.TabIndex = 26
        Me.lblTurnKBErgo.Text = "2 Classes; 4x4 turn movements; Peds by approach. Keys to select active approach."
        '
        'picTurnCPClassifier
        '
        Me.picTurnCPClassifier.Image = CType(resources.GetObject("picTurnCPClassifier.Image"), System.Drawing.Image)
        Me.picTurnCPClassifier.Location = New System.Drawing.Point(7, 18)
        Me.picTurnCPClassifier.Name = "picTurnCPClassifier"
        Me.picTurnCPClassifier.Size = New System.Drawing.Size(163, 108)
        Me.picTurnCPClassifier.TabIndex = 28
        Me.picTurnCPClassifier.TabStop = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.SteelBlue
        Me.btnOk.FlatAppearance.BorderSize = 3
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.Color.White
        Me.btnOk.Location = New System.Drawing.Point(948, 626)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(70, 31)
        Me.btnOk.TabIndex = 99
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'picTurnCountFlex
        '
        Me.picTurnCountFlex.Image = CType(resources.GetObject("picTurnCountFlex.Image"), System.Drawing.Image)
        Me.picTurnCountFlex.Location = New System.Drawing.Point(7, 22)
        Me.picTurnCountFlex.Name = "picTurnCountFlex"
        Me.picTurnCountFlex.Size = New System.Drawing.Size(163, 108)
        Me.picTurnCountFlex.TabIndex = 28
        Me.picTurnCountFlex.TabStop = False
        '
        'lblTurnCPClassifier
        '
        Me.lblTurnCPClassifier.BackColor = System.Drawing.Color.Transparent
        Me.lblTurnCPClassifier.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnCPClassifier.ForeColor = System.Drawing.Color.Black
        Me.lblTurnCPClassifier.Location = New System.Drawing.Point(181, 18)
        Me.lblTurnCPClassifier.Name = "lblTurnCPClassifier"
        Me.lblTurnCPClassifier.Size = New System.Drawing.Size(169, 108)
        Me.lblTurnCPClassifier.TabIndex = 14
        Me.lblTurnCPClassifier.Text = "Vehicles Turn (4x4) by 14 Class; Peds by approach"
        '
        'lblTemCPFlexDesc
        '
        Me.lblTemCPFlexDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblTemCPFlexDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemCPFlexDesc.ForeColor = System.Drawing.Color.Black
        Me.lblTemCPFlexDesc.Location = New System.Drawing.Point(177, 18)
        Me.lblTemCPFlexDesc.Name = "lblTemCPFlexDesc"
        Me.lblTemCPFlexDesc.Size = New System.Drawing.Size(162, 111)
        Me.lblTemCPFlexDesc.TabIndex = 26
        Me.lblTemCPFlexDesc.Text = "Count angled approaches at 5 or 6 legged intersections"
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.LightBlue
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(19, 627)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(779, 31)
        Me.lblStatus.TabIndex = 100
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatus.Visible = False
        '
        'frTurnCPClassifier
        '
        Me.frTurnCPClassifier.BackColor = System.Drawing.Color.DarkGray
        Me.frTurnCPClassifier.Controls.Add(Me.picTurnCPClassifier)
        Me.frTurnCPClassifier.Controls.Add(Me.lblTurnCPClassifier)
        Me.frTurnCPClassifier.Location = New System.Drawing.Point(428, 28)
        Me.frTurnCPClassifier.Name = "frTurnCPClassifier"
        Me.frTurnCPClassifier.Size = New System.Drawing.Size(350, 137)
        Me.frTurnCPClassifier.TabIndex = 40
        Me.frTurnCPClassifier.TabStop = False
        Me.frTurnCPClassifier.Text = "Turn - COUNTpad Classifier"
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExit.FlatAppearance.BorderSize = 3
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(1103, 626)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(70, 31)
        Me.btnExit.TabIndex = 96
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'frVehCountCP14
        '
        Me.frVehCountCP14.BackColor = System.Drawing.Color.DarkGray
        Me.frVehCountCP14.Controls.Add(Me.picVehCountCP14)
        Me.frVehCountCP14.Controls.Add(Me.lblVehCountCP14Desc)
        Me.frVehCountCP14.Location = New System.Drawing.Point(13, 22)
        Me.frVehCountCP14.Name = "frVehCountCP14"
        Me.frVehCountCP14.Size = New System.Drawing.Size(350, 137)
        Me.frVehCountCP14.TabIndex = 31
        Me.frVehCountCP14.TabStop = False
        Me.frVehCountCP14.Text = "Vehicle Count COUNTpad 14"
        '
        'picVehCountCP14
        '
        Me.picVehCountCP14.Image = CType(resources.GetObject("picVehCountCP14.Image"), System.Drawing.Image)
        Me.picVehCountCP14.Location = New System.Drawing.Point(7, 22)
        Me.picVehCountCP14.Name = "picVehCountCP14"
        Me.picVehCountCP14.Size = New System.Drawing.Size(163, 108)
        Me.picVehCountCP14.TabIndex = 28
        Me.picVehCountCP14.TabStop = False
        '
        'lblVehCountCP14Desc
        '
        Me.lblVehCountCP14Desc.BackColor = System.Drawing.Color.Transparent
        Me.lblVehCountCP14Desc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVehCountCP14Desc.ForeColor = System.Drawing.Color.Black
        Me.lblVehCountCP14Desc.Location = New System.Drawing.Point(177, 18)
        Me.lblVehCountCP14Desc.Name = "lblVehCountCP14Desc"
        Me.lblVehCountCP14Desc.Size = New System.Drawing.Size(162, 111)
        Me.lblVehCountCP14Desc.TabIndex = 26
        Me.lblVehCountCP14Desc.Text = "1 or 2 Approaches, 1-4 Lanes per Apprach, 1-14 Classes"
        '
        'frGapTemplateCP
        '
        Me.frGapTemplateCP.BackColor = System.Drawing.Color.DarkGray
        Me.frGapTemplateCP.Controls.Add(Me.PictureBox1)
        Me.frGapTemplateCP.Controls.Add(Me.lblGapDesc)
        Me.frGapTemplateCP.Location = New System.Drawing.Point(16, 18)
        Me.frGapTemplateCP.Name = "frGapTemplateCP"
        Me.frGapTemplateCP.Size = New System.Drawing.Size(350, 137)
        Me.frGapTemplateCP.TabIndex = 86
        Me.frGapTemplateCP.TabStop = False
        Me.frGapTemplateCP.Text = "Gap - COUNTpad classifier"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(7, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(163, 108)
        Me.PictureBox1.TabIndex = 28
        Me.PictureBox1.TabStop = False
        '
        'lblGapDesc
        '
        Me.lblGapDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblGapDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGapDesc.ForeColor = System.Drawing.Color.Black
        Me.lblGapDesc.Location = New System.Drawing.Point(181, 18)
        Me.lblGapDesc.Name = "lblGapDesc"
        Me.lblGapDesc.Size = New System.Drawing.Size(169, 108)
        Me.lblGapDesc.TabIndex = 14
        Me.lblGapDesc.Text = "Gaps (one lane and two lane) and Counts by approach"
        '
        'frTurnCPFlex
        '
        Me.frTurnCPFlex.BackColor = System.Drawing.Color.DarkGray
        Me.frTurnCPFlex.Controls.Add(Me.picTurnCountFlex)
        Me.frTurnCPFlex.Controls.Add(Me.lblTemCPFlexDesc)
        Me.frTurnCPFlex.Location = New System.Drawing.Point(13, 193)
        Me.frTurnCPFlex.Name = "frTurnCPFlex"
        Me.frTurnCPFlex.Size = New System.Drawing.Size(350, 137)
        Me.frTurnCPFlex.TabIndex = 41
        Me.frTurnCPFlex.TabStop = False
        Me.frTurnCPFlex.Text = "Turn - COUNTpad Flex"
        '
        'frSelectVehCountCPTemplate
        '
        Me.frSelectVehCountCPTemplate.Controls.Add(Me.frVehCountCP14)
        Me.frSelectVehCountCPTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frSelectVehCountCPTemplate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frSelectVehCountCPTemplate.Location = New System.Drawing.Point(308, 431)
        Me.frSelectVehCountCPTemplate.Name = "frSelectVehCountCPTemplate"
        Me.frSelectVehCountCPTemplate.Size = New System.Drawing.Size(380, 170)
        Me.frSelectVehCountCPTemplate.TabIndex = 101
        Me.frSelectVehCountCPTemplate.TabStop = False
        Me.frSelectVehCountCPTemplate.Text = "Select Vehicle Count COUNTpad Template"
        Me.frSelectVehCountCPTemplate.Visible = False
        '
        'btnGapStudy
        '
        Me.btnGapStudy.BackColor = System.Drawing.Color.SteelBlue
        Me.btnGapStudy.FlatAppearance.BorderSize = 3
        Me.btnGapStudy.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGapStudy.ForeColor = System.Drawing.Color.White
        Me.btnGapStudy.Location = New System.Drawing.Point(16, 128)
        Me.btnGapStudy.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnGapStudy.Name = "btnGapStudy"
        Me.btnGapStudy.Size = New System.Drawing.Size(201, 37)
        Me.btnGapStudy.TabIndex = 31
        Me.btnGapStudy.Text = "Gap Study"
        Me.btnGapStudy.UseVisualStyleBackColor = False
        '
        'picTurnKBErgo
        '
        Me.picTurnKBErgo.BackColor = System.Drawing.Color.Black
        Me.picTurnKBErgo.Location = New System.Drawing.Point(7, 18)
        Me.picTurnKBErgo.Name = "picTurnKBErgo"
        Me.picTurnKBErgo.Size = New System.Drawing.Size(163, 97)
        Me.picTurnKBErgo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTurnKBErgo.TabIndex = 0
        Me.picTurnKBErgo.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 167)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 23)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Measure gaps"
        '
        'frStudyOptions
        '
        Me.frStudyOptions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.frStudyOptions.Controls.Add(Me.Label1)
        Me.frStudyOptions.Controls.Add(Me.btnGapStudy)
        Me.frStudyOptions.Controls.Add(Me.lblVehCountDes)
        Me.frStudyOptions.Controls.Add(Me.btnVehicleCount)
        Me.frStudyOptions.Controls.Add(Me.lblTurnCountDesc)
        Me.frStudyOptions.Controls.Add(Me.btnTurnCount)
        Me.frStudyOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frStudyOptions.ForeColor = System.Drawing.Color.Black
        Me.frStudyOptions.Location = New System.Drawing.Point(22, 11)
        Me.frStudyOptions.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.frStudyOptions.Name = "frStudyOptions"
        Me.frStudyOptions.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.frStudyOptions.Size = New System.Drawing.Size(259, 541)
        Me.frStudyOptions.TabIndex = 97
        Me.frStudyOptions.TabStop = False
        Me.frStudyOptions.Text = "Select Study"
        '
        'lblVehCountDes
        '
        Me.lblVehCountDes.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.lblVehCountDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVehCountDes.ForeColor = System.Drawing.Color.Black
        Me.lblVehCountDes.Location = New System.Drawing.Point(16, 267)
        Me.lblVehCountDes.Name = "lblVehCountDes"
        Me.lblVehCountDes.Size = New System.Drawing.Size(201, 37)
        Me.lblVehCountDes.TabIndex = 30
        Me.lblVehCountDes.Text = "Count vehicles on arterials or highways"
        Me.lblVehCountDes.Visible = False
        '
        'btnVehicleCount
        '
        Me.btnVehicleCount.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.btnVehicleCount.FlatAppearance.BorderSize = 3
        Me.btnVehicleCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVehicleCount.ForeColor = System.Drawing.Color.White
        Me.btnVehicleCount.Location = New System.Drawing.Point(16, 228)
        Me.btnVehicleCount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnVehicleCount.Name = "btnVehicleCount"
        Me.btnVehicleCount.Size = New System.Drawing.Size(201, 37)
        Me.btnVehicleCount.TabIndex = 29
        Me.btnVehicleCount.Text = "Vehicle Count"
        Me.btnVehicleCount.UseVisualStyleBackColor = False
        Me.btnVehicleCount.Visible = False
        '
        'lblTurnCountDesc
        '
        Me.lblTurnCountDesc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblTurnCountDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnCountDesc.ForeColor = System.Drawing.Color.Black
        Me.lblTurnCountDesc.Location = New System.Drawing.Point(16, 67)
        Me.lblTurnCountDesc.Name = "lblTurnCountDesc"
        Me.lblTurnCountDesc.Size = New System.Drawing.Size(201, 37)
        Me.lblTurnCountDesc.TabIndex = 26
        Me.lblTurnCountDesc.Text = "Count turning movements at signalized intersection"
        '
        'btnTurnCount
        '
        Me.btnTurnCount.BackColor = System.Drawing.Color.SteelBlue
        Me.btnTurnCount.FlatAppearance.BorderSize = 3
        Me.btnTurnCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTurnCount.ForeColor = System.Drawing.Color.White
        Me.btnTurnCount.Location = New System.Drawing.Point(16, 28)
        Me.btnTurnCount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnTurnCount.Name = "btnTurnCount"
        Me.btnTurnCount.Size = New System.Drawing.Size(201, 37)
        Me.btnTurnCount.TabIndex = 25
        Me.btnTurnCount.Text = "Turn Count"
        Me.btnTurnCount.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frTurnCOUNTpad
        '
        Me.frTurnCOUNTpad.BackColor = System.Drawing.Color.DarkGray
        Me.frTurnCOUNTpad.Controls.Add(Me.picTurnCOUNTpad1)
        Me.frTurnCOUNTpad.Controls.Add(Me.lblTurnCOUNTpad1Desc)
        Me.frTurnCOUNTpad.Location = New System.Drawing.Point(13, 28)
        Me.frTurnCOUNTpad.Name = "frTurnCOUNTpad"
        Me.frTurnCOUNTpad.Size = New System.Drawing.Size(350, 137)
        Me.frTurnCOUNTpad.TabIndex = 30
        Me.frTurnCOUNTpad.TabStop = False
        Me.frTurnCOUNTpad.Text = "Turn - COUNTpad"
        '
        'picTurnCOUNTpad1
        '
        Me.picTurnCOUNTpad1.Image = CType(resources.GetObject("picTurnCOUNTpad1.Image"), System.Drawing.Image)
        Me.picTurnCOUNTpad1.Location = New System.Drawing.Point(7, 22)
        Me.picTurnCOUNTpad1.Name = "picTurnCOUNTpad1"
        Me.picTurnCOUNTpad1.Size = New System.Drawing.Size(163, 108)
        Me.picTurnCOUNTpad1.TabIndex = 28
        Me.picTurnCOUNTpad1.TabStop = False
        '
        'lblTurnCOUNTpad1Desc
        '
        Me.lblTurnCOUNTpad1Desc.BackColor = System.Drawing.Color.Transparent
        Me.lblTurnCOUNTpad1Desc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnCOUNTpad1Desc.ForeColor = System.Drawing.Color.Black
        Me.lblTurnCOUNTpad1Desc.Location = New System.Drawing.Point(177, 18)
        Me.lblTurnCOUNTpad1Desc.Name = "lblTurnCOUNTpad1Desc"
        Me.lblTurnCOUNTpad1Desc.Size = New System.Drawing.Size(162, 111)
        Me.lblTurnCOUNTpad1Desc.TabIndex = 26
        Me.lblTurnCOUNTpad1Desc.Text = "Cars, Trucks x 4 Movements; Peds, Bikes by Approach"
        '
        'lblTurnKBQuattro
        '
        Me.lblTurnKBQuattro.BackColor = System.Drawing.Color.Transparent
        Me.lblTurnKBQuattro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnKBQuattro.ForeColor = System.Drawing.Color.Black
        Me.lblTurnKBQuattro.Location = New System.Drawing.Point(177, 18)
        Me.lblTurnKBQuattro.Name = "lblTurnKBQuattro"
        Me.lblTurnKBQuattro.Size = New System.Drawing.Size(162, 111)
        Me.lblTurnKBQuattro.TabIndex = 26
        Me.lblTurnKBQuattro.Text = "4 Classes; 4x4 turn movements; Peds by approach."
        '
        'lblTurnKBBasic1
        '
        Me.lblTurnKBBasic1.BackColor = System.Drawing.Color.Transparent
        Me.lblTurnKBBasic1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnKBBasic1.ForeColor = System.Drawing.Color.Black
        Me.lblTurnKBBasic1.Location = New System.Drawing.Point(177, 17)
        Me.lblTurnKBBasic1.Name = "lblTurnKBBasic1"
        Me.lblTurnKBBasic1.Size = New System.Drawing.Size(155, 111)
        Me.lblTurnKBBasic1.TabIndex = 26
        Me.lblTurnKBBasic1.Text = "16 turn movements. Peds by approach."
        '
        'picTurnKBBasic1
        '
        Me.picTurnKBBasic1.BackColor = System.Drawing.Color.Black
        Me.picTurnKBBasic1.Location = New System.Drawing.Point(7, 18)
        Me.picTurnKBBasic1.Name = "picTurnKBBasic1"
        Me.picTurnKBBasic1.Size = New System.Drawing.Size(163, 97)
        Me.picTurnKBBasic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTurnKBBasic1.TabIndex = 0
        Me.picTurnKBBasic1.TabStop = False
        '
        'frTurnKBBasic1
        '
        Me.frTurnKBBasic1.BackColor = System.Drawing.Color.Transparent
        Me.frTurnKBBasic1.Controls.Add(Me.lblTurnKBBasic1)
        Me.frTurnKBBasic1.Controls.Add(Me.picTurnKBBasic1)
        Me.frTurnKBBasic1.Location = New System.Drawing.Point(13, 17)
        Me.frTurnKBBasic1.Name = "frTurnKBBasic1"
        Me.frTurnKBBasic1.Size = New System.Drawing.Size(343, 137)
        Me.frTurnKBBasic1.TabIndex = 34
        Me.frTurnKBBasic1.TabStop = False
        Me.frTurnKBBasic1.Text = "Turn Count KBBasic1"
        '
        'frTurnKBErgo
        '
        Me.frTurnKBErgo.BackColor = System.Drawing.Color.White
        Me.frTurnKBErgo.Controls.Add(Me.lblTurnKBErgo)
        Me.frTurnKBErgo.Controls.Add(Me.picTurnKBErgo)
        Me.frTurnKBErgo.Location = New System.Drawing.Point(20, 185)
        Me.frTurnKBErgo.Name = "frTurnKBErgo"
        Me.frTurnKBErgo.Size = New System.Drawing.Size(350, 137)
        Me.frTurnKBErgo.TabIndex = 32
        Me.frTurnKBErgo.TabStop = False
        Me.frTurnKBErgo.Text = "Turn Count KBErgo"
        '
        'frSelectTurnCountCPTemplate
        '
        Me.frSelectTurnCountCPTemplate.Controls.Add(Me.frSelectTurnCountKBTemplate)
        Me.frSelectTurnCountCPTemplate.Controls.Add(Me.frTurnCPFlex)
        Me.frSelectTurnCountCPTemplate.Controls.Add(Me.frTurnCPClassifier)
        Me.frSelectTurnCountCPTemplate.Controls.Add(Me.frTurnCOUNTpad)
        Me.frSelectTurnCountCPTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frSelectTurnCountCPTemplate.ForeColor = System.Drawing.Color.Black
        Me.frSelectTurnCountCPTemplate.Location = New System.Drawing.Point(308, 11)
        Me.frSelectTurnCountCPTemplate.Name = "frSelectTurnCountCPTemplate"
        Me.frSelectTurnCountCPTemplate.Size = New System.Drawing.Size(830, 175)
        Me.frSelectTurnCountCPTemplate.TabIndex = 98
        Me.frSelectTurnCountCPTemplate.TabStop = False
        Me.frSelectTurnCountCPTemplate.Text = "Select Turn Count COUNTpad Template"
        Me.frSelectTurnCountCPTemplate.Visible = False
        '
        'frSelectTurnCountKBTemplate
        '
        Me.frSelectTurnCountKBTemplate.BackColor = System.Drawing.Color.DarkGray
        Me.frSelectTurnCountKBTemplate.Controls.Add(Me.frTurnKBQuattro)
        Me.frSelectTurnCountKBTemplate.Controls.Add(Me.frTurnKBBasic1)
        Me.frSelectTurnCountKBTemplate.Controls.Add(Me.frTurnKBErgo)
        Me.frSelectTurnCountKBTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frSelectTurnCountKBTemplate.ForeColor = System.Drawing.Color.Black
        Me.frSelectTurnCountKBTemplate.Location = New System.Drawing.Point(7, 347)
        Me.frSelectTurnCountKBTemplate.Name = "frSelectTurnCountKBTemplate"
        Me.frSelectTurnCountKBTemplate.Size = New System.Drawing.Size(801, 164)
        Me.frSelectTurnCountKBTemplate.TabIndex = 85
        Me.frSelectTurnCountKBTemplate.TabStop = False
        Me.frSelectTurnCountKBTemplate.Text = "Select Turn Count Keyboard Template"
        Me.frSelectTurnCountKBTemplate.Visible = False
        '
        'frTurnKBQuattro
        '
        Me.frTurnKBQuattro.BackColor = System.Drawing.Color.White
        Me.frTurnKBQuattro.Controls.Add(Me.lblTurnKBQuattro)
        Me.frTurnKBQuattro.Controls.Add(Me.PictureBox2)
        Me.frTurnKBQuattro.Location = New System.Drawing.Point(469, 185)
        Me.frTurnKBQuattro.Name = "frTurnKBQuattro"
        Me.frTurnKBQuattro.Size = New System.Drawing.Size(350, 137)
        Me.frTurnKBQuattro.TabIndex = 35
        Me.frTurnKBQuattro.TabStop = False
        Me.frTurnKBQuattro.Text = "Turn Count KBQuattro"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Location = New System.Drawing.Point(7, 18)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(163, 97)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'frSelectGapStudyCPTemplate
        '
        Me.frSelectGapStudyCPTemplate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.frSelectGapStudyCPTemplate.Controls.Add(Me.frGapTemplateCP)
        Me.frSelectGapStudyCPTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frSelectGapStudyCPTemplate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.frSelectGapStudyCPTemplate.Location = New System.Drawing.Point(308, 226)
        Me.frSelectGapStudyCPTemplate.Name = "frSelectGapStudyCPTemplate"
        Me.frSelectGapStudyCPTemplate.Size = New System.Drawing.Size(380, 170)
        Me.frSelectGapStudyCPTemplate.TabIndex = 102
        Me.frSelectGapStudyCPTemplate.TabStop = False
        Me.frSelectGapStudyCPTemplate.Text = "Select Gap Study COUNTpadTemplate"
        Me.frSelectGapStudyCPTemplate.Visible = False
        '
        'frmStartup2Old
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1189, 665)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.frSelectVehCountCPTemplate)
        Me.Controls.Add(Me.frStudyOptions)
        Me.Controls.Add(Me.frSelectTurnCountCPTemplate)
        Me.Controls.Add(Me.frSelectGapStudyCPTemplate)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmStartup2Old"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmStartup2Old"
        CType(Me.picTurnCPClassifier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTurnCountFlex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frTurnCPClassifier.ResumeLayout(False)
        Me.frVehCountCP14.ResumeLayout(False)
        CType(Me.picVehCountCP14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frGapTemplateCP.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frTurnCPFlex.ResumeLayout(False)
        Me.frSelectVehCountCPTemplate.ResumeLayout(False)
        CType(Me.picTurnKBErgo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frStudyOptions.ResumeLayout(False)
        Me.frTurnCOUNTpad.ResumeLayout(False)
        CType(Me.picTurnCOUNTpad1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTurnKBBasic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frTurnKBBasic1.ResumeLayout(False)
        Me.frTurnKBErgo.ResumeLayout(False)
        Me.frSelectTurnCountCPTemplate.ResumeLayout(False)
        Me.frSelectTurnCountKBTemplate.ResumeLayout(False)
        Me.frTurnKBQuattro.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frSelectGapStudyCPTemplate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTurnKBErgo As System.Windows.Forms.Label
    Friend WithEvents picTurnCPClassifier As System.Windows.Forms.PictureBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents picTurnCountFlex As System.Windows.Forms.PictureBox
    Friend WithEvents lblTurnCPClassifier As System.Windows.Forms.Label
    Friend WithEvents lblTemCPFlexDesc As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents frTurnCPClassifier As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents frVehCountCP14 As System.Windows.Forms.GroupBox
    Friend WithEvents picVehCountCP14 As System.Windows.Forms.PictureBox
    Friend WithEvents lblVehCountCP14Desc As System.Windows.Forms.Label
    Friend WithEvents frGapTemplateCP As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblGapDesc As System.Windows.Forms.Label
    Friend WithEvents frTurnCPFlex As System.Windows.Forms.GroupBox
    Friend WithEvents frSelectVehCountCPTemplate As System.Windows.Forms.GroupBox
    Friend WithEvents btnGapStudy As System.Windows.Forms.Button
    Friend WithEvents picTurnKBErgo As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents frStudyOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblVehCountDes As System.Windows.Forms.Label
    Friend WithEvents btnVehicleCount As System.Windows.Forms.Button
    Friend WithEvents lblTurnCountDesc As System.Windows.Forms.Label
    Friend WithEvents btnTurnCount As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents frTurnCOUNTpad As System.Windows.Forms.GroupBox
    Friend WithEvents picTurnCOUNTpad1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTurnCOUNTpad1Desc As System.Windows.Forms.Label
    Friend WithEvents lblTurnKBQuattro As System.Windows.Forms.Label
    Friend WithEvents lblTurnKBBasic1 As System.Windows.Forms.Label
    Friend WithEvents picTurnKBBasic1 As System.Windows.Forms.PictureBox
    Friend WithEvents frTurnKBBasic1 As System.Windows.Forms.GroupBox
    Friend WithEvents frTurnKBErgo As System.Windows.Forms.GroupBox
    Friend WithEvents frSelectTurnCountCPTemplate As System.Windows.Forms.GroupBox
    Friend WithEvents frSelectTurnCountKBTemplate As System.Windows.Forms.GroupBox
    Friend WithEvents frTurnKBQuattro As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents frSelectGapStudyCPTemplate As System.Windows.Forms.GroupBox
End Class
