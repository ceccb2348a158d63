<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportGapStudy1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportGapStudy1))
        Me.C1Chart0 = New C1.Win.C1Chart.C1Chart
        Me.btnExportToPDF = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.C1PrintDocument1 = New C1.C1Preview.C1PrintDocument
        Me.frPreview = New System.Windows.Forms.GroupBox
        Me.C1PrintPreviewControl1 = New C1.Win.C1Preview.C1PrintPreviewControl
        CType(Me.C1Chart0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frPreview.SuspendLayout()
        CType(Me.C1PrintPreviewControl1.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PrintPreviewControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1Chart0
        '
        Me.C1Chart0.BackColor = System.Drawing.Color.White
        Me.C1Chart0.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.C1Chart0.Location = New System.Drawing.Point(1007, 9)
        Me.C1Chart0.Margin = New System.Windows.Forms.Padding(0)
        Me.C1Chart0.Name = "C1Chart0"
        Me.C1Chart0.PropBag = resources.GetString("C1Chart0.PropBag")
        Me.C1Chart0.Size = New System.Drawing.Size(681, 400)
        Me.C1Chart0.TabIndex = 79
        Me.C1Chart0.Visible = False
        '
        'btnExportToPDF
        '
        Me.btnExportToPDF.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExportToPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportToPDF.ForeColor = System.Drawing.Color.White
        Me.btnExportToPDF.Location = New System.Drawing.Point(1571, 715)
        Me.btnExportToPDF.Name = "btnExportToPDF"
        Me.btnExportToPDF.Size = New System.Drawing.Size(61, 31)
        Me.btnExportToPDF.TabIndex = 81
        Me.btnExportToPDF.Text = "PDF"
        Me.btnExportToPDF.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(1657, 715)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(61, 31)
        Me.btnExit.TabIndex = 80
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        '
        'C1PrintDocument1
        '
        Me.C1PrintDocument1.DocumentInfo.Creator = "C1Reports Engine version 2.6.20101.54005"
        '
        'frPreview
        '
        Me.frPreview.Controls.Add(Me.C1PrintPreviewControl1)
        Me.frPreview.Location = New System.Drawing.Point(3, 9)
        Me.frPreview.Name = "frPreview"
        Me.frPreview.Size = New System.Drawing.Size(1001, 631)
        Me.frPreview.TabIndex = 78
        Me.frPreview.TabStop = False
        Me.frPreview.Visible = False
        '
        'C1PrintPreviewControl1
        '
        Me.C1PrintPreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreviewControl1.Location = New System.Drawing.Point(3, 16)
        Me.C1PrintPreviewControl1.Name = "C1PrintPreviewControl1"
        Me.C1PrintPreviewControl1.PreviewPane.Document = Me.C1PrintDocument1
        Me.C1PrintPreviewControl1.PreviewPane.ExportOptions.Content = New C1.Win.C1Preview.ExporterOptions() {New C1.Win.C1Preview.ExporterOptions("C1dExportProvider", "C1.C1Preview.Export.C1dOptionsForm", False, False, False)}
        Me.C1PrintPreviewControl1.PreviewPane.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.C1PrintPreviewControl1.PreviewPane.IntegrateExternalTools = True
        Me.C1PrintPreviewControl1.PreviewPane.TabIndex = 0
        Me.C1PrintPreviewControl1.Size = New System.Drawing.Size(995, 612)
        Me.C1PrintPreviewControl1.TabIndex = 77
        Me.C1PrintPreviewControl1.Text = "C1PrintPreviewControl1"
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Location = New System.Drawing.Point(361, 0)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Name = "navigationStrip"
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.Size = New System.Drawing.Size(299, 25)
        Me.C1PrintPreviewControl1.ToolBars.Navigation.ToolStrip.TabIndex = 2
        '
        'frmReportGapStudy1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1721, 758)
        Me.Controls.Add(Me.frPreview)
        Me.Controls.Add(Me.btnExportToPDF)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.C1Chart0)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmReportGapStudy1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Gap Study Report"
        CType(Me.C1Chart0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frPreview.ResumeLayout(False)
        CType(Me.C1PrintPreviewControl1.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PrintPreviewControl1.ResumeLayout(False)
        Me.C1PrintPreviewControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1Chart0 As C1.Win.C1Chart.C1Chart
    Friend WithEvents btnExportToPDF As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents C1PrintDocument1 As C1.C1Preview.C1PrintDocument
    Friend WithEvents frPreview As System.Windows.Forms.GroupBox
    Friend WithEvents C1PrintPreviewControl1 As C1.Win.C1Preview.C1PrintPreviewControl
End Class
