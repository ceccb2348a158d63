<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartup2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStartup2))
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnTurnCount = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.frStudyOptions = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnGapStudy = New System.Windows.Forms.Button()
        Me.lblTurnCountDesc = New System.Windows.Forms.Label()
        Me.lblTurnBasic1Desc = New System.Windows.Forms.Label()
        Me.lblTurnBasic2BanksDesc = New System.Windows.Forms.Label()
        Me.lblTurn5Leg1ADesc = New System.Windows.Forms.Label()
        Me.lblTurn6Leg2ADesc = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.picTurnBasic1 = New System.Windows.Forms.PictureBox()
        Me.picTurnBasic2Banks = New System.Windows.Forms.PictureBox()
        Me.picTurn5Leg1A = New System.Windows.Forms.PictureBox()
        Me.picTurn6Leg2A = New System.Windows.Forms.PictureBox()
        Me.frTurnCOUNTpad = New System.Windows.Forms.GroupBox()
        Me.picTurnCOUNTpad1 = New System.Windows.Forms.PictureBox()
        Me.lblTurnCOUNTpad1Desc = New System.Windows.Forms.Label()
        Me.frSelectTurnCountCPTemplate = New System.Windows.Forms.GroupBox()
        Me.frStudyOptions.SuspendLayout()
        CType(Me.picTurnBasic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTurnBasic2Banks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTurn5Leg1A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTurn6Leg2A, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frTurnCOUNTpad.SuspendLayout()
        CType(Me.picTurnCOUNTpad1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frSelectTurnCountCPTemplate.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExit.FlatAppearance.BorderSize = 3
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(1095, 617)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(70, 31)
        Me.btnExit.TabIndex = 17
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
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
        'frStudyOptions
        '
        Me.frStudyOptions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.frStudyOptions.Controls.Add(Me.Label1)
        Me.frStudyOptions.Controls.Add(Me.btnGapStudy)
        Me.frStudyOptions.Controls.Add(Me.lblTurnCountDesc)
        Me.frStudyOptions.Controls.Add(Me.btnTurnCount)
        Me.frStudyOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frStudyOptions.ForeColor = System.Drawing.Color.Black
        Me.frStudyOptions.Location = New System.Drawing.Point(14, 2)
        Me.frStudyOptions.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.frStudyOptions.Name = "frStudyOptions"
        Me.frStudyOptions.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.frStudyOptions.Size = New System.Drawing.Size(259, 198)
        Me.frStudyOptions.TabIndex = 19
        Me.frStudyOptions.TabStop = False
        Me.frStudyOptions.Text = "Select Study"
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
        'lblTurnBasic1Desc
        '
        Me.lblTurnBasic1Desc.BackColor = System.Drawing.Color.Transparent
        Me.lblTurnBasic1Desc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTurnBasic1Desc.ForeColor = System.Drawing.Color.Black
        Me.lblTurnBasic1Desc.Location = New System.Drawing.Point(155, 17)
        Me.lblTurnBasic1Desc.Name = "lblTurnBasic1Desc"
        Me.lblTurnBasic1Desc.Size = New System.Drawing.Size(145, 100)
        Me.lblTurnBasic1Desc.TabIndex = 14
        Me.lblTurnBasic1Desc.Text = "Vehicles x 3 Movements; Plus 1 Other (Trucks, Peds, Bikes, or UTurns)"
        '
        'lblTurnBasic2BanksDesc
        '
        Me.lblTurnBasic2BanksDesc.Location = New System.Drawing.Point(0, 0)
        Me.lblTurnBasic2BanksDesc.Name = "lblTurnBasic2BanksDesc"
        Me.lblTurnBasic2BanksDesc.Size = New System.Drawing.Size(100, 23)
        Me.lblTurnBasic2BanksDesc.TabIndex = 0
        '
        'lblTurn5Leg1ADesc
        '
        Me.lblTurn5Leg1ADesc.Location = New System.Drawing.Point(0, 0)
        Me.lblTurn5Leg1ADesc.Name = "lblTurn5Leg1ADesc"
        Me.lblTurn5Leg1ADesc.Size = New System.Drawing.Size(100, 23)
        Me.lblTurn5Leg1ADesc.TabIndex = 0
        '
        'lblTurn6Leg2ADesc
        '
        Me.lblTurn6Leg2ADesc.Location = New System.Drawing.Point(0, 0)
        Me.lblTurn6Leg2ADesc.Name = "lblTurn6Leg2ADesc"
        Me.lblTurn6Leg2ADesc.Size = New System.Drawing.Size(100, 23)
        Me.lblTurn6Leg2ADesc.TabIndex = 0
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.SteelBlue
        Me.btnOk.FlatAppearance.BorderSize = 3
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.Color.White
        Me.btnOk.Location = New System.Drawing.Point(940, 617)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(70, 31)
        Me.btnOk.TabIndex = 32
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = False
        Me.btnOk.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.LightBlue
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(11, 618)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(779, 31)
        Me.lblStatus.TabIndex = 82
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatus.Visible = False
        '
        'picTurnBasic1
        '
        Me.picTurnBasic1.Location = New System.Drawing.Point(0, 0)
        Me.picTurnBasic1.Name = "picTurnBasic1"
        Me.picTurnBasic1.Size = New System.Drawing.Size(100, 50)
        Me.picTurnBasic1.TabIndex = 0
        Me.picTurnBasic1.TabStop = False
        '
        'picTurnBasic2Banks
        '
        Me.picTurnBasic2Banks.Location = New System.Drawing.Point(0, 0)
        Me.picTurnBasic2Banks.Name = "picTurnBasic2Banks"
        Me.picTurnBasic2Banks.Size = New System.Drawing.Size(100, 50)
        Me.picTurnBasic2Banks.TabIndex = 0
        Me.picTurnBasic2Banks.TabStop = False
        '
        'picTurn5Leg1A
        '
        Me.picTurn5Leg1A.Location = New System.Drawing.Point(0, 0)
        Me.picTurn5Leg1A.Name = "picTurn5Leg1A"
        Me.picTurn5Leg1A.Size = New System.Drawing.Size(100, 50)
        Me.picTurn5Leg1A.TabIndex = 0
        Me.picTurn5Leg1A.TabStop = False
        '
        'picTurn6Leg2A
        '
        Me.picTurn6Leg2A.Location = New System.Drawing.Point(0, 0)
        Me.picTurn6Leg2A.Name = "picTurn6Leg2A"
        Me.picTurn6Leg2A.Size = New System.Drawing.Size(100, 50)
        Me.picTurn6Leg2A.TabIndex = 0
        Me.picTurn6Leg2A.TabStop = False
        '
        'frTurnCOUNTpad
        '
        Me.frTurnCOUNTpad.BackColor = System.Drawing.Color.PaleGreen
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
        'frSelectTurnCountCPTemplate
        '
        Me.frSelectTurnCountCPTemplate.BackColor = System.Drawing.Color.White
        Me.frSelectTurnCountCPTemplate.Controls.Add(Me.frTurnCOUNTpad)
        Me.frSelectTurnCountCPTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frSelectTurnCountCPTemplate.ForeColor = System.Drawing.Color.Black
        Me.frSelectTurnCountCPTemplate.Location = New System.Drawing.Point(300, 2)
        Me.frSelectTurnCountCPTemplate.Name = "frSelectTurnCountCPTemplate"
        Me.frSelectTurnCountCPTemplate.Size = New System.Drawing.Size(395, 198)
        Me.frSelectTurnCountCPTemplate.TabIndex = 31
        Me.frSelectTurnCountCPTemplate.TabStop = False
        Me.frSelectTurnCountCPTemplate.Text = "Turn Count COUNTpad Template (Used for Gap Studies)"
        '
        'frmStartup2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1173, 656)
        Me.Controls.Add(Me.frSelectTurnCountCPTemplate)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.frStudyOptions)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStartup2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Video Based Studies"
        Me.frStudyOptions.ResumeLayout(False)
        CType(Me.picTurnBasic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTurnBasic2Banks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTurn5Leg1A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTurn6Leg2A, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frTurnCOUNTpad.ResumeLayout(False)
        CType(Me.picTurnCOUNTpad1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frSelectTurnCountCPTemplate.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnTurnCount As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents frStudyOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblTurnBasic1Desc As System.Windows.Forms.Label
    Friend WithEvents picTurnBasic1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTurnCountDesc As System.Windows.Forms.Label
    Friend WithEvents picTurn6Leg2A As System.Windows.Forms.PictureBox
    Friend WithEvents lblTurn6Leg2ADesc As System.Windows.Forms.Label
    Friend WithEvents picTurn5Leg1A As System.Windows.Forms.PictureBox
    Friend WithEvents lblTurn5Leg1ADesc As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents picTurnBasic2Banks As System.Windows.Forms.PictureBox
    Friend WithEvents lblTurnBasic2BanksDesc As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnGapStudy As System.Windows.Forms.Button
    Friend WithEvents frTurnCOUNTpad As System.Windows.Forms.GroupBox
    Friend WithEvents picTurnCOUNTpad1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTurnCOUNTpad1Desc As System.Windows.Forms.Label
    Friend WithEvents frSelectTurnCountCPTemplate As System.Windows.Forms.GroupBox
End Class
