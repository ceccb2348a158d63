<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportTurnCountPad
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btmCopyEB As System.Windows.Forms.Button
    Friend WithEvents btnCopyNB As System.Windows.Forms.Button
    Friend WithEvents lblStreetNameWB As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtStreetNameWB As System.Windows.Forms.TextBox
    Friend WithEvents txtStreetNameEB As System.Windows.Forms.TextBox
    Friend WithEvents StudyInfo As FarPoint.Win.Spread.SheetView
    Friend WithEvents vaExpCountPad As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Cars As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblStreetNameEB As System.Windows.Forms.Label
    Friend WithEvents btnXLSPath As System.Windows.Forms.Button
    Friend WithEvents txtXLSFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblExcelFilePath As System.Windows.Forms.Label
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
    Friend WithEvents txtStreetNameSB As System.Windows.Forms.TextBox
    Friend WithEvents lblStreet2Name As System.Windows.Forms.Label
    Friend WithEvents txtStreetNameNB As System.Windows.Forms.TextBox
    Friend WithEvents lblStreetNameNB As System.Windows.Forms.Label
    Friend WithEvents btnExport2PetraPro As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Trucks As FarPoint.Win.Spread.SheetView
    Friend WithEvents Bank3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Bank4 As FarPoint.Win.Spread.SheetView
    Friend WithEvents diaExportPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnPetraProPath As System.Windows.Forms.Button
    Friend WithEvents txtPetraProFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblPetraProFilePath As System.Windows.Forms.Label
    Friend WithEvents frExport2UTDF As System.Windows.Forms.GroupBox
    Friend WithEvents btnExport2UTDF As System.Windows.Forms.Button
    Friend WithEvents txtExportHour As System.Windows.Forms.MaskedTextBox
    Friend WithEvents vaUTDFData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView6 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblStatus As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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
End Class
