' Designer half of a Windows Forms window for counting vehicles from video. It declares the
' controls: a VLC ActiveX player with its timers and sliders, a FarPoint Spread grid for the count
' data, and combo boxes for approaches, study interval and lanes per approach. It also holds
' form-wide state flags and counters and a set of numbered movement codes. The constructor builds
' the controls through InitializeComponent, and Dispose releases the component container before
' the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmVehCount1a
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components that Dispose must release along with the form. It may be Nothing, so
    ''' Dispose checks it before use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Each control field is declared WithEvents, so handlers in the partial class can attach with
    ''' Handles clauses. Assigning a different control to a field moves those handlers to the new
    ''' control.
    ''' </summary>
    Friend WithEvents txtSetCurPos As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The sheet and the spread control are kept as separate fields. The sheet is the view that
    ''' holds the grid's rows and cells, while the spread control is the visible host.
    ''' </summary>
    Friend WithEvents vaVehCountData_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents vaVehCountData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents lblStartSec As System.Windows.Forms.Label
    Friend WithEvents lblStartMin As System.Windows.Forms.Label
    Friend WithEvents lblKeyCode As System.Windows.Forms.Label
    Friend WithEvents frApproaches As System.Windows.Forms.GroupBox
    Friend WithEvents lblAppr2 As System.Windows.Forms.Label
    Friend WithEvents cmbAppr2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblAppr1 As System.Windows.Forms.Label
    Friend WithEvents cmbAppr1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents frStudyInterval As System.Windows.Forms.GroupBox
    Friend WithEvents lblIntWarning As System.Windows.Forms.Label
    Friend WithEvents cmbStudyInterval As System.Windows.Forms.ComboBox
    Friend WithEvents btnStartStudy As System.Windows.Forms.Button
    Friend WithEvents lblStartHr As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents timUpdateVideo As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents sldrVideo As System.Windows.Forms.TrackBar
    Friend WithEvents AxVLC As AxAXVLC.AxVLCPlugin2
    Friend WithEvents lblDuration As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtStartSec As System.Windows.Forms.TextBox
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents lblDurationT As System.Windows.Forms.Label
    Friend WithEvents txtStartMin As System.Windows.Forms.TextBox
    Friend WithEvents frStartTime As System.Windows.Forms.GroupBox
    Friend WithEvents txtStartHr As System.Windows.Forms.TextBox
    Friend WithEvents lblStartTimeHr As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents sldrZoom As System.Windows.Forms.TrackBar
    Friend WithEvents lstVehClasses As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSetCurPos As System.Windows.Forms.Button
    Friend WithEvents txtZoomFactor As System.Windows.Forms.TextBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents lblVideoTime As System.Windows.Forms.Label
    Friend WithEvents cmdCapture As System.Windows.Forms.Button
    Friend WithEvents btnPlayPause As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents diaSaveStudy As System.Windows.Forms.SaveFileDialog
    Friend WithEvents frVideoControls As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents frPlaybackSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents txtPlaybackSpeed As System.Windows.Forms.TextBox
    Friend WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents sldrPlaybackSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents lblVideoTimeT As System.Windows.Forms.Label
    Friend WithEvents lblCurrentTemplate As System.Windows.Forms.Label
    Friend WithEvents frCurrentTemplate As System.Windows.Forms.GroupBox
    Friend WithEvents frVehCountData As System.Windows.Forms.GroupBox
    Friend WithEvents frClassList As System.Windows.Forms.GroupBox
    Friend WithEvents frNumLanesPerAppr As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNumLanesPerAppr As System.Windows.Forms.ComboBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents pnlVideo As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents lblVideoXofY As System.Windows.Forms.Label

    ''' <summary>
    ''' Like the other Dim fields below, this is private to the form and starts as False, 0 or
    ''' Nothing until code assigns it.
    ''' </summary>
    Dim gbProcessEvents As Boolean

    ' h InterAct variables
    Dim gLastIntNum As Int16               ' Last intersection number
    Dim gCurIntNum As Int16                ' Current intersection number
    Dim gbStudyStarted As Boolean

    ' Video variables
    Dim gbVideoIsPlaying As Boolean
    Dim gsOtherMovementTitle As String          ' Stores the movement name for "other (lane 2)" (Channelized right turn lane, bike lane, etc...)
    ''' <summary>
    ''' Int16 holds -32768 to 32767, so the key codes and class numbers stored here must fit that
    ''' range.
    ''' </summary>
    Dim gLastKeyPressed As Int16
    Dim gLastClassNum As Int16

    ''' <summary>
    ''' This is Integer rather than Int16, so study lengths above 32767 seconds (about 9.1 hours)
    ''' still fit.
    ''' </summary>
    Dim gNumSecsInStudy As Integer

    ' Loop counters
    Dim gLoopCounter As Int16
    ''' <summary>
    ''' Flags that something changed so later code can react. It starts False for each new form
    ''' instance.
    ''' </summary>
    Dim gbNumLanesPerApprChanged As Boolean

    ' Flag to enable, disable theAssign Class key
    Dim gClassKeyEnabled As Int16

    ' Columns
    Dim gArrayCol(128) As Int16


    ''' <summary>
    ''' VB array bounds give upper indexes, so this is a 2 by 2 array indexed 0 to 1 in each
    ''' dimension. Storing more counts needs a ReDim first.
    ''' </summary>
    Dim VehDta(1, 1) As Int16
    ''' <summary>
    ''' These fonts are created once per form instance and are not disposed in Dispose. The active
    ''' font is 14 point, against 9 point for normal.
    ''' </summary>
    Public gFontNormal As New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
    Public gFontActive As New System.Drawing.Font("Arial", 14, System.Drawing.FontStyle.Bold)
    Public gHeaderFont As New System.Drawing.Font("ArialNarrow", 8, System.Drawing.FontStyle.Bold)
    ''' <summary>
    ''' The movement codes run from 1 to 9 and are all distinct. They are public instance fields
    ''' rather than constants, so each form carries its own copy and other code can read them
    ''' through the form.
    ''' </summary>
    Public cRight As Int16 = 1
    Public cThru As Int16 = 2
    Public cLeft As Int16 = 3
    Public cPeds As Int16 = 4
    Public cTrucks As Int16 = 5
    Public cBikes As Int16 = 6
    Public cUTurn As Int16 = 7
    Public cOther2 As Int16 = 8
    Public cOther3 As Int16 = 9

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The attribute makes the debugger step over this method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if releasing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, where disposing is True,
            ' not during finalization, and only if the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
