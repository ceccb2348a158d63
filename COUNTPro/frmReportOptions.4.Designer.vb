Partial Class frmReportOptions
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportOptions))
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
        Me.vaGapData_Sheet1.Columns.Get(3).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(4).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(4).Label = "4-6"
        Me.vaGapData_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(4).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(5).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(5).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(6).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(6).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(7).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(7).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(8).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(8).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(9).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(9).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(9).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(10).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(10).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(10).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(11).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(11).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(11).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(12).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(12).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(12).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(13).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(13).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(13).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(14).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(14).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(14).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(15).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(15).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(15).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(16).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(16).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(16).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(17).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(17).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(17).Width = 40.0!
        Me.vaGapData_Sheet1.Columns.Get(18).BackColor = System.Drawing.Color.White
        Me.vaGapData_Sheet1.Columns.Get(18).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(18).Label = "32+"
        Me.vaGapData_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.vaGapData_Sheet1.Columns.Get(18).Width = 40.0!
        Me.vaGapData_Sheet1.GrayAreaBackColor = System.Drawing.Color.Silver
        CType(Me.vaGapData_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.vaGapData_Sheet1.RowHeader.Visible = False
        Me.vaGapData_Sheet1.Rows.Get(0).BackColor = System.Drawing.Color.LightYellow
        Me.vaGapData_Sheet1.Rows.Get(0).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Rows.Get(1).BackColor = System.Drawing.Color.LightYellow
        Me.vaGapData_Sheet1.Rows.Get(1).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Rows.Get(2).BackColor = System.Drawing.Color.LightYellow
        Me.vaGapData_Sheet1.Rows.Get(2).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.Rows.Get(3).BackColor = System.Drawing.Color.LightYellow
        Me.vaGapData_Sheet1.Rows.Get(3).ForeColor = System.Drawing.Color.Black
        Me.vaGapData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.vaGapData_Sheet2.Reset()
        Me.vaGapData_Sheet2.SheetName = "Sheet2"
        Me.vaGapData_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.vaGapData_Sheet2.ColumnCount = 2
        Me.vaGapData_Sheet2.RowCount = 12
        Me.vaGapData_Sheet2.Cells.Get(0, 0).Value = "File Path"
        Me.vaGapData_Sheet2.Cells.Get(1, 0).Value = "File Name"
        Me.vaGapData_Sheet2.Cells.Get(2, 0).Value = "Date"
        Me.vaGapData_Sheet2.Cells.Get(3, 0).Value = "Start Time"
        Me.vaGapData_Sheet2.Cells.Get(4, 0).Value = "Interval"
        Me.vaGapData_Sheet2.Cells.Get(5, 0).Value = "Site Code"
        Me.vaGapData_Sheet2.Cells.Get(6, 0).Value = "Location 1"
        Me.vaGapData_Sheet2.Cells.Get(7, 0).Value = "Location 2"
        Me.vaGapData_Sheet2.Cells.Get(8, 0).Value = "NB Street"
        Me.vaGapData_Sheet2.Cells.Get(9, 0).Value = "SB Street"
        Me.vaGapData_Sheet2.Cells.Get(10, 0).Value = "EB Street"
        Me.vaGapData_Sheet2.Cells.Get(11, 0).Value = "WB Street"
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
        CType(Me.vaGapData_Sheet2.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = False
        Me.vaGapData_Sheet2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1829, 764)
        Me.Controls.Add(Me.vaGapData)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.vaTurn2Data)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.vaTurnReportData)
        Me.Controls.Add(Me.frExportParms)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnGenerateReport)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReportOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Options"
        CType(Me.vaTurnReportData_Bank3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaTurnReportData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaTurnReportData_Cars, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaTurnReportData_Trucks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaTurnReportData_Bank4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaTurnReportData_All, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frExportParms.ResumeLayout(False)
        Me.frExportParms.PerformLayout()
        Me.frGapReportOptions.ResumeLayout(False)
        Me.frApprToPrint.ResumeLayout(False)
        Me.frGapReportsToPrint.ResumeLayout(False)
        Me.frTurnCountReportOptions.ResumeLayout(False)
        Me.frBanksToPrint.ResumeLayout(False)
        Me.frBanksToPrint.PerformLayout()
        Me.frReportsToPrint.ResumeLayout(False)
        Me.frCurrentRepTitles.ResumeLayout(False)
        Me.frCurrentRepTitles.PerformLayout()
        CType(Me.vaTurn2Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaTurn2Data_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaGapData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaGapData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vaGapData_Sheet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
