' Designer-side part of a Windows form that keeps its component container, two text box fields and
' arrays indexed by peak, and releases the container when the form is disposed.
Imports FarPoint.Win.Spread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReportOptions
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtBank4Name As System.Windows.Forms.TextBox
    Friend WithEvents txtBank3Name As System.Windows.Forms.TextBox

    Dim gbSkipEvent As Boolean = True
    ''' <summary>
    ''' Upper bounds 2 and 26 give 3 by 27 elements each, so cAMPeak (1) and cPMPeak (2) both fit as
    ''' first indices.
    ''' </summary>
    Dim gPkHrStartRow(2, 26) As Short
    Dim gPkHrVol(2, 26) As Integer
    Dim gPkHrIntVol(2, 26) As Integer
    Dim cAMPeak As Short = 1
    Dim cPMPeak As Short = 2

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if disposing the component container
        ' throws.
        Try
            ' When disposing is False, components is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
