<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlaylistStats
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
        Dim FpSpread_TextTipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlaylistStats))
        Me.btnExit = New System.Windows.Forms.Button
        Me.vaPlaylistStats = New FarPoint.Win.Spread.FpSpread
        Me.vaPlaylistStats_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.vaPlaylistStats, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vaPlaylistStats_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(574, 560)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(61, 31)
        Me.btnExit.TabIndex = 83
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'vaPlaylistStats
        '
        Me.vaPlaylistStats.About = "2.5.2008.2005"
        Me.vaPlaylistStats.AccessibleDescription = "vaPlaylistStats, Sheet1, Row 0, Column 0, "
        Me.vaPlaylistStats.BackColor = System.Drawing.SystemColors.Control
        Me.vaPlaylistStats.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.vaPlaylistStats.Location = New System.Drawing.Point(12, 21)
        Me.vaPlaylistStats.Name = "vaPlaylistStats"
        Me.vaPlaylistStats.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.vaPlaylistStats_Sheet1})
        Me.vaPlaylistStats.Size = New System.Drawing.Size(623, 474)
        Me.vaPlaylistStats.TabIndex = 127
        FpSpread_TextTipAppearance1.BackColor = System.Drawing.SystemColors.Info
        FpSpread_TextTipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        FpSpread_TextTipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.vaPlaylistStats.TextTipAppearance = FpSpread_TextTipAppearance1
        Me.vaPlaylistStats.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.vaPlaylistStats.Visible = False
        '
        'vaPlaylistStats_Sheet1
        '
        Me.vaPlaylistStats_Sheet1.Reset()
        Me.vaPlaylistStats_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.vaPlaylistStats_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaPlaylistStats_Sheet1.ColumnCount = 4
        Me.vaPlaylistStats_Sheet1.RowCount = 20
        Me.vaPlaylistStats_Sheet1.AutoSortColumns = CType(resources.GetObject("vaPlaylistStats_Sheet1.AutoSortColumns"), FarPoint.Win.Spread.SheetView.SaveAutoSortColumns)
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.CornflowerBlue
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 0).ForeColor = System.Drawing.Color.White
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Video Name"
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.CornflowerBlue
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 1).ForeColor = System.Drawing.Color.White
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Start Time"
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.CornflowerBlue
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 2).ForeColor = System.Drawing.Color.White
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "End Time"
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.CornflowerBlue
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 3).ForeColor = System.Drawing.Color.White
        Me.vaPlaylistStats_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Duration"
        Me.vaPlaylistStats_Sheet1.Columns.Get(0).AllowAutoSort = True
        Me.vaPlaylistStats_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaPlaylistStats_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.vaPlaylistStats_Sheet1.Columns.Get(0).Label = "Video Name"
        Me.vaPlaylistStats_Sheet1.Columns.Get(0).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vaPlaylistStats_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaPlaylistStats_Sheet1.Columns.Get(0).Width = 327.0!
        Me.vaPlaylistStats_Sheet1.Columns.Get(1).AllowAutoSort = True
        Me.vaPlaylistStats_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaPlaylistStats_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaPlaylistStats_Sheet1.Columns.Get(1).Label = "Start Time"
        Me.vaPlaylistStats_Sheet1.Columns.Get(1).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vaPlaylistStats_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaPlaylistStats_Sheet1.Columns.Get(1).Width = 84.0!
        Me.vaPlaylistStats_Sheet1.Columns.Get(2).AllowAutoSort = True
        Me.vaPlaylistStats_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaPlaylistStats_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaPlaylistStats_Sheet1.Columns.Get(2).Label = "End Time"
        Me.vaPlaylistStats_Sheet1.Columns.Get(2).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vaPlaylistStats_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaPlaylistStats_Sheet1.Columns.Get(2).Width = 84.0!
        Me.vaPlaylistStats_Sheet1.Columns.Get(3).AllowAutoSort = True
        Me.vaPlaylistStats_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vaPlaylistStats_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaPlaylistStats_Sheet1.Columns.Get(3).Label = "Duration"
        Me.vaPlaylistStats_Sheet1.Columns.Get(3).SortIndicator = FarPoint.Win.Spread.Model.SortIndicator.Ascending
        Me.vaPlaylistStats_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaPlaylistStats_Sheet1.Columns.Get(3).Width = 71.0!
        Me.vaPlaylistStats_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.vaPlaylistStats_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.vaPlaylistStats_Sheet1.Rows.Get(0).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(1).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(2).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(3).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(4).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(5).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(6).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(7).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(8).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(9).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(10).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(11).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(12).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(13).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(14).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(15).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(16).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(17).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(18).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.Rows.Get(19).Height = 30.0!
        Me.vaPlaylistStats_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.vaPlaylistStats_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.vaPlaylistStats_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmPlaylistStats
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(647, 603)
        Me.Controls.Add(Me.vaPlaylistStats)
        Me.Controls.Add(Me.btnExit)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPlaylistStats"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Playlist Stats"
        CType(Me.vaPlaylistStats, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaPlaylistStats_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents vaPlaylistStats As FarPoint.Win.Spread.FpSpread
    Friend WithEvents vaPlaylistStats_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
