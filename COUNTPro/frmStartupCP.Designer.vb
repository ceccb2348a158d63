<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartupCP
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStartupCP))
        Me.lblExpiresT = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblCompanyT = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblNameT = New System.Windows.Forms.Label()
        Me.lblSerialT = New System.Windows.Forms.Label()
        Me.lblExpires = New System.Windows.Forms.Label()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblSerial = New System.Windows.Forms.Label()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnContinueVideoStudy = New System.Windows.Forms.Button()
        Me.btnReports = New System.Windows.Forms.Button()
        Me.btnPrefs = New System.Windows.Forms.Button()
        Me.btnStartTurnCount = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnStartGapStudy = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblExpiresT
        '
        Me.lblExpiresT.BackColor = System.Drawing.Color.SteelBlue
        Me.lblExpiresT.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpiresT.ForeColor = System.Drawing.Color.White
        Me.lblExpiresT.Location = New System.Drawing.Point(10, 95)
        Me.lblExpiresT.Name = "lblExpiresT"
        Me.lblExpiresT.Size = New System.Drawing.Size(66, 21)
        Me.lblExpiresT.TabIndex = 24
        Me.lblExpiresT.Text = "Expires:"
        Me.lblExpiresT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        '
        'lblCompanyT
        '
        Me.lblCompanyT.BackColor = System.Drawing.Color.SteelBlue
        Me.lblCompanyT.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyT.ForeColor = System.Drawing.Color.White
        Me.lblCompanyT.Location = New System.Drawing.Point(10, 45)
        Me.lblCompanyT.Name = "lblCompanyT"
        Me.lblCompanyT.Size = New System.Drawing.Size(66, 21)
        Me.lblCompanyT.TabIndex = 23
        Me.lblCompanyT.Text = "Company:"
        Me.lblCompanyT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.SteelBlue
        Me.GroupBox1.Controls.Add(Me.lblExpiresT)
        Me.GroupBox1.Controls.Add(Me.lblCompanyT)
        Me.GroupBox1.Controls.Add(Me.lblNameT)
        Me.GroupBox1.Controls.Add(Me.lblSerialT)
        Me.GroupBox1.Controls.Add(Me.lblExpires)
        Me.GroupBox1.Controls.Add(Me.lblCompany)
        Me.GroupBox1.Controls.Add(Me.lblName)
        Me.GroupBox1.Controls.Add(Me.lblSerial)
        Me.GroupBox1.Controls.Add(Me.btnEdit)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(49, 410)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(375, 131)
        Me.GroupBox1.TabIndex = 92
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "License Information"
        '
        'lblNameT
        '
        Me.lblNameT.BackColor = System.Drawing.Color.SteelBlue
        Me.lblNameT.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameT.ForeColor = System.Drawing.Color.White
        Me.lblNameT.Location = New System.Drawing.Point(10, 20)
        Me.lblNameT.Name = "lblNameT"
        Me.lblNameT.Size = New System.Drawing.Size(66, 21)
        Me.lblNameT.TabIndex = 22
        Me.lblNameT.Text = "Name:"
        Me.lblNameT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSerialT
        '
        Me.lblSerialT.BackColor = System.Drawing.Color.SteelBlue
        Me.lblSerialT.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerialT.ForeColor = System.Drawing.Color.White
        Me.lblSerialT.Location = New System.Drawing.Point(10, 70)
        Me.lblSerialT.Name = "lblSerialT"
        Me.lblSerialT.Size = New System.Drawing.Size(66, 21)
        Me.lblSerialT.TabIndex = 21
        Me.lblSerialT.Text = "Serial #:"
        Me.lblSerialT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExpires
        '
        Me.lblExpires.BackColor = System.Drawing.Color.SteelBlue
        Me.lblExpires.ForeColor = System.Drawing.Color.White
        Me.lblExpires.Location = New System.Drawing.Point(82, 93)
        Me.lblExpires.Name = "lblExpires"
        Me.lblExpires.Size = New System.Drawing.Size(197, 24)
        Me.lblExpires.TabIndex = 18
        Me.lblExpires.Text = "Never"
        Me.lblExpires.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompany
        '
        Me.lblCompany.BackColor = System.Drawing.Color.SteelBlue
        Me.lblCompany.ForeColor = System.Drawing.Color.White
        Me.lblCompany.Location = New System.Drawing.Point(82, 45)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(253, 24)
        Me.lblCompany.TabIndex = 17
        Me.lblCompany.Text = "Company"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.SteelBlue
        Me.lblName.ForeColor = System.Drawing.Color.White
        Me.lblName.Location = New System.Drawing.Point(82, 20)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(253, 24)
        Me.lblName.TabIndex = 16
        Me.lblName.Text = "Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSerial
        '
        Me.lblSerial.BackColor = System.Drawing.Color.SteelBlue
        Me.lblSerial.ForeColor = System.Drawing.Color.White
        Me.lblSerial.Location = New System.Drawing.Point(82, 70)
        Me.lblSerial.Name = "lblSerial"
        Me.lblSerial.Size = New System.Drawing.Size(197, 24)
        Me.lblSerial.TabIndex = 13
        Me.lblSerial.Text = "DEMO-DEMO-DEMO-DEMO-DEMO"
        Me.lblSerial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnEdit.FlatAppearance.BorderSize = 0
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.Location = New System.Drawing.Point(308, 90)
        Me.btnEdit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(38, 23)
        Me.btnEdit.TabIndex = 15
        Me.btnEdit.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = My.Resources.Resources.countcloud_ad
        Me.PictureBox2.Location = New System.Drawing.Point(452, 410)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(338, 140)
        Me.PictureBox2.TabIndex = 95
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Click here to learn more about COUNTCloud")
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.FlatAppearance.BorderSize = 0
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(835, 463)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(143, 78)
        Me.btnExit.TabIndex = 89
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnContinueVideoStudy
        '
        Me.btnContinueVideoStudy.BackColor = System.Drawing.Color.Transparent
        Me.btnContinueVideoStudy.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnContinueVideoStudy.FlatAppearance.BorderSize = 0
        Me.btnContinueVideoStudy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnContinueVideoStudy.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinueVideoStudy.ForeColor = System.Drawing.Color.White
        Me.btnContinueVideoStudy.Image = CType(resources.GetObject("btnContinueVideoStudy.Image"), System.Drawing.Image)
        Me.btnContinueVideoStudy.Location = New System.Drawing.Point(49, 179)
        Me.btnContinueVideoStudy.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnContinueVideoStudy.Name = "btnContinueVideoStudy"
        Me.btnContinueVideoStudy.Size = New System.Drawing.Size(143, 83)
        Me.btnContinueVideoStudy.TabIndex = 13
        Me.btnContinueVideoStudy.Tag = ""
        Me.btnContinueVideoStudy.Text = "Continue"
        Me.btnContinueVideoStudy.UseVisualStyleBackColor = False
        '
        'btnReports
        '
        Me.btnReports.BackColor = System.Drawing.Color.Transparent
        Me.btnReports.FlatAppearance.BorderSize = 0
        Me.btnReports.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReports.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReports.ForeColor = System.Drawing.Color.White
        Me.btnReports.Image = My.Resources.Resources.CPBlueButton
        Me.btnReports.Location = New System.Drawing.Point(281, 182)
        Me.btnReports.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(143, 80)
        Me.btnReports.TabIndex = 8
        Me.btnReports.Text = "Reports"
        Me.btnReports.UseVisualStyleBackColor = False
        '
        'btnPrefs
        '
        Me.btnPrefs.BackColor = System.Drawing.Color.Transparent
        Me.btnPrefs.FlatAppearance.BorderSize = 0
        Me.btnPrefs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrefs.ForeColor = System.Drawing.Color.White
        Me.btnPrefs.Image = My.Resources.Resources.CPBlueButton
        Me.btnPrefs.Location = New System.Drawing.Point(49, 297)
        Me.btnPrefs.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnPrefs.Name = "btnPrefs"
        Me.btnPrefs.Size = New System.Drawing.Size(143, 83)
        Me.btnPrefs.TabIndex = 6
        Me.btnPrefs.Text = "Preferences"
        Me.btnPrefs.UseVisualStyleBackColor = False
        '
        'btnStartTurnCount
        '
        Me.btnStartTurnCount.BackColor = System.Drawing.Color.Transparent
        Me.btnStartTurnCount.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnStartTurnCount.FlatAppearance.BorderSize = 0
        Me.btnStartTurnCount.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnStartTurnCount.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnStartTurnCount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStartTurnCount.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartTurnCount.ForeColor = System.Drawing.Color.White
        Me.btnStartTurnCount.Image = My.Resources.Resources.CPBlueButton
        Me.btnStartTurnCount.Location = New System.Drawing.Point(49, 53)
        Me.btnStartTurnCount.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStartTurnCount.Name = "btnStartTurnCount"
        Me.btnStartTurnCount.Size = New System.Drawing.Size(143, 83)
        Me.btnStartTurnCount.TabIndex = 5
        Me.btnStartTurnCount.Text = "Start" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Turn Count"
        Me.btnStartTurnCount.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1010, 559)
        Me.PictureBox1.TabIndex = 93
        Me.PictureBox1.TabStop = False
        '
        'btnStartGapStudy
        '
        Me.btnStartGapStudy.BackColor = System.Drawing.Color.Transparent
        Me.btnStartGapStudy.FlatAppearance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnStartGapStudy.FlatAppearance.BorderSize = 0
        Me.btnStartGapStudy.FlatAppearance.MouseDownBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnStartGapStudy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.btnStartGapStudy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStartGapStudy.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartGapStudy.ForeColor = System.Drawing.Color.White
        Me.btnStartGapStudy.Image = My.Resources.Resources.CPBlueButton
        Me.btnStartGapStudy.Location = New System.Drawing.Point(281, 53)
        Me.btnStartGapStudy.Margin = New System.Windows.Forms.Padding(0)
        Me.btnStartGapStudy.Name = "btnStartGapStudy"
        Me.btnStartGapStudy.Size = New System.Drawing.Size(143, 83)
        Me.btnStartGapStudy.TabIndex = 96
        Me.btnStartGapStudy.Text = "Start" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gap Study"
        Me.btnStartGapStudy.UseVisualStyleBackColor = False
        '
        'frmStartupCP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1008, 560)
        Me.Controls.Add(Me.btnStartGapStudy)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnContinueVideoStudy)
        Me.Controls.Add(Me.btnReports)
        Me.Controls.Add(Me.btnPrefs)
        Me.Controls.Add(Me.btnStartTurnCount)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStartupCP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "COUNTPro Startup Options"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblExpiresT As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblCompanyT As System.Windows.Forms.Label
    Friend WithEvents btnReports As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNameT As System.Windows.Forms.Label
    Friend WithEvents lblSerialT As System.Windows.Forms.Label
    Friend WithEvents lblExpires As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblSerial As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnStartTurnCount As System.Windows.Forms.Button
    Friend WithEvents btnContinueVideoStudy As System.Windows.Forms.Button
    Friend WithEvents btnPrefs As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnStartGapStudy As System.Windows.Forms.Button
End Class
