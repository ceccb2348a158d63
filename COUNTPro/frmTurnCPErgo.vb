' Partial form class that declares the controls and form-level state of a video-driven counting
' screen, with Dispose releasing the designer's component container. The controls include a
' FarPoint spread grid, a VLC ActiveX player inside a panel, two timers, trackbars for video
' position, zoom and playback speed, checkboxes for four approaches and two banks, and start-time
' entry boxes. The private fields hold study, video and key state that the form's other code
' shares. The public movement codes and fonts are also reachable from outside the form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTurnCPErgo
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field stays Nothing until InitializeComponent assigns it. WithEvents lets
    ''' methods attach to the control's events through Handles clauses, and assigning a new object
    ''' to the field moves those handlers to that object.
    ''' </summary>
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents vaTurnData_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents vaTurnData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents timUpdateVideo As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents frApproaches As System.Windows.Forms.GroupBox
    Friend WithEvents chkWB As System.Windows.Forms.CheckBox
    Friend WithEvents chkEB As System.Windows.Forms.CheckBox
    Friend WithEvents chkNB As System.Windows.Forms.CheckBox
    Friend WithEvents chkSB As System.Windows.Forms.CheckBox
    Friend WithEvents frStartTime As System.Windows.Forms.GroupBox
    Friend WithEvents lblStartSec As System.Windows.Forms.Label
    Friend WithEvents lblStartMin As System.Windows.Forms.Label
    Friend WithEvents lblStartHr As System.Windows.Forms.Label
    Friend WithEvents lblDuration As System.Windows.Forms.Label
    Friend WithEvents lblDurationT As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtStartSec As System.Windows.Forms.TextBox
    Friend WithEvents txtStartMin As System.Windows.Forms.TextBox
    Friend WithEvents txtStartHr As System.Windows.Forms.TextBox
    Friend WithEvents lblStartTimeHr As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkPeds As System.Windows.Forms.CheckBox
    Friend WithEvents btnStartStudy As System.Windows.Forms.Button
    Friend WithEvents sldrVideo As System.Windows.Forms.TrackBar
    Friend WithEvents AxVLC As AxAXVLC.AxVLCPlugin2
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents pnlVideo As System.Windows.Forms.Panel
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents chkUTurns As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSetCurPos As System.Windows.Forms.TextBox
    Friend WithEvents btnSetCurPos As System.Windows.Forms.Button
    Friend WithEvents sldrZoom As System.Windows.Forms.TrackBar
    Friend WithEvents txtZoomFactor As System.Windows.Forms.TextBox
    Friend WithEvents lblVideoTime As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents diaSaveStudy As System.Windows.Forms.SaveFileDialog
    Friend WithEvents frVideoControls As System.Windows.Forms.GroupBox
    Friend WithEvents btnPlayPause As System.Windows.Forms.Button
    Friend WithEvents cmdCapture As System.Windows.Forms.Button
    Friend WithEvents frPlaybackSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents txtPlaybackSpeed As System.Windows.Forms.TextBox
    Friend WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents sldrPlaybackSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents lblVideoTimeT As System.Windows.Forms.Label
    Friend WithEvents frTurnData As System.Windows.Forms.GroupBox
    Friend WithEvents frBanks As System.Windows.Forms.GroupBox
    Friend WithEvents chkBank1 As System.Windows.Forms.CheckBox
    Friend WithEvents frOptions As System.Windows.Forms.GroupBox
    Friend WithEvents frStudyInterval As System.Windows.Forms.GroupBox
    Friend WithEvents lblIntWarning As System.Windows.Forms.Label
    Friend WithEvents cmbStudyInterval As System.Windows.Forms.ComboBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents chkBank2 As System.Windows.Forms.CheckBox
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents lblVideoXofY As System.Windows.Forms.Label

#Region "Global Variables"

    ''' <summary>
    ''' Class-level Dim makes these fields Private to the form. Booleans start False and numeric
    ''' fields start at 0 until other code sets them.
    ''' </summary>
    Dim gbProcessEvents As Boolean
    Dim gLastIntNum As Short
    Dim gCurIntNum As Short
    Dim gbStudyStarted As Boolean
    Dim gbVideoIsPlaying As Boolean
    Dim gsOtherMovementTitle As String
    Dim gCurVidListNum As Short
    Dim gLastKeyPressed As Short
    Dim gNumSecsInStudy As Integer
    Dim gLoopCounter As Short
    Dim gbBank1Enabled As Boolean
    Dim gbBank2Enabled As Boolean
    Dim gbLastKeyRow As Short
    Dim gbLastKeyCol As Short

    Dim gCurActiveAppr As Short
    ''' <summary>
    ''' A VB array bound is the upper index, so each of these arrays holds 129 elements, indices 0
    ''' through 128.
    ''' </summary>
    Dim gArrayBank(128) As Short
    Dim gArrayCol(128) As Short

    ''' <summary>
    ''' Holds 49 Short values, indices 0 through 48.
    ''' </summary>
    Dim gKey(48) As Short
    ''' <summary>
    ''' Two bold Arial fonts, at sizes 9 and 16, are created once for each form instance when the
    ''' form is constructed.
    ''' </summary>
    Public gFontNormal As New Font("Arial", 9, FontStyle.Bold)
    Public gFontActive As New Font("Arial", 16, FontStyle.Bold)
    ''' <summary>
    ''' The movement codes run from 1 to 9 in declaration order. They are ordinary Public fields
    ''' rather than Const, so any code holding a reference to the form can change them at run time.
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
#End Region

    ''' <summary>
    ''' InitializeComponent must run here before anything touches a control field, since every
    ''' control is created and assigned inside it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call, when disposing is True,
            ' and not during finalization. The Nothing check covers the case where the container
            ' was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
