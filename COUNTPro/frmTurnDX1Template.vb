' Declares the state of a Windows Forms turn-count form: private flags, counters and two
' 129-element arrays, three shared fonts, public numeric movement codes, and the controls,
' including a FarPoint spreadsheet. The constructor builds the controls and Dispose releases the
' designer's component container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTurnDX1Template
    Inherits System.Windows.Forms.Form
    Dim gbProcessEvents As Boolean
    Dim gLastIntNum As Short
    Dim gCurIntNum As Short
    Dim gbStudyStarted As Boolean
    Dim gbVideoIsPlaying As Boolean
    Dim gsOtherMovementTitle As String
    Dim gLastKeyPressed As Short
    Dim gNumSecsInStudy As Integer
    Dim gTotNumSecs As Integer
    Dim gLoopCounter As Short
    Dim gbBank1Enabled As Boolean
    Dim gbBank2Enabled As Boolean
    Dim gbBank3Enabled As Boolean
    Dim gbRunningInIDE As Boolean
    ''' <summary>
    ''' Declared with an upper bound of 128, so each array holds 129 elements indexed 0 through 128.
    ''' </summary>
    Dim gArrayBank(128) As Short
    Dim gArrayCol(128) As Short

    ''' <summary>
    ''' Each form instance creates these three Font objects once, when its field initializers run.
    ''' </summary>
    Public gFontNormal As New Font("Arial", 9, FontStyle.Bold)
    Public gFontActive As New Font("Arial", 14, FontStyle.Bold)
    Public gHeaderFont As New Font("ArialNarrow", 8, FontStyle.Bold)

    ''' <summary>
    ''' The movement codes run from 1 to 9, so 0 matches none of them; they are mutable fields, not
    ''' constants.
    ''' </summary>
    Public cRight As Short = 1
    Public cThru As Short = 2
    Public cLeft As Short = 3
    Public cPeds As Short = 4
    Public cTrucks As Short = 5
    Public cBikes As Short = 6
    Public cUTurn As Short = 7
    Public cOther2 As Short = 8
    Public cOther3 As Short = 9

    ''' <summary>
    ''' The field initializers above run before this body, so the fonts and codes already exist when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, and only if the container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents chkSWB As System.Windows.Forms.CheckBox
    Friend WithEvents chkSEB As System.Windows.Forms.CheckBox
    Friend WithEvents chkBank0 As System.Windows.Forms.CheckBox
    Friend WithEvents frApproachOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkApprOpt4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkApprOpt3 As System.Windows.Forms.CheckBox
    Friend WithEvents lblKeyCode As System.Windows.Forms.Label
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents lblVideoXofY As System.Windows.Forms.Label
    Friend WithEvents lblTechTime As System.Windows.Forms.Label
    Friend WithEvents frTechStats As System.Windows.Forms.GroupBox
    Friend WithEvents vaTechStats As FarPoint.Win.Spread.FpSpread
    Friend WithEvents vaTechStats_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnPlaylistInfo As System.Windows.Forms.Button
End Class
