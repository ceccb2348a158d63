' Declares the controls and shared state of a Windows Forms screen that combines a VLC video
' player, a FarPoint spreadsheet, approach and movement check boxes, sliders for position, zoom
' and playback speed, and buttons to start, save, export and reset a study. Because the controls
' are WithEvents fields, their events can be handled by other parts of this partial class. The
' plain Dim fields hold the study, interval, key and bank state that those handlers share. Public
' Short fields give fixed codes: four approach offsets and nine movement numbers.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTurnCountCPClassifier
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if releasing the component
        ' container throws.
        Try
            ' Components are released only when disposing is True; when it is False the call comes
            ' from finalization, and other managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents vaTurnClassData_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents vaTurnClassData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents timUpdateVideo As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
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
    Friend WithEvents chkSB As System.Windows.Forms.CheckBox
    Friend WithEvents chkWB As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeds As System.Windows.Forms.CheckBox
    Friend WithEvents chkEB As System.Windows.Forms.CheckBox
    Friend WithEvents btnStartStudy As System.Windows.Forms.Button
    Friend WithEvents chkNB As System.Windows.Forms.CheckBox
    Friend WithEvents sldrVideo As System.Windows.Forms.TrackBar
    Friend WithEvents AxVLC As AxAXVLC.AxVLCPlugin2
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents pnlVideo As System.Windows.Forms.Panel
    Friend WithEvents frApproaches As System.Windows.Forms.GroupBox
    Friend WithEvents btnPlayPause As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents txtZoomFactor As System.Windows.Forms.TextBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents sldrZoom As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSetCurPos As System.Windows.Forms.TextBox
    Friend WithEvents btnSetCurPos As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents diaSaveStudy As System.Windows.Forms.SaveFileDialog
    Friend WithEvents frVideoControls As System.Windows.Forms.GroupBox
    Friend WithEvents lblVideoTime As System.Windows.Forms.Label
    Friend WithEvents cmdCapture As System.Windows.Forms.Button
    Friend WithEvents frPlaybackSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents txtPlaybackSpeed As System.Windows.Forms.TextBox
    Friend WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents sldrPlaybackSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents lblVideoTimeT As System.Windows.Forms.Label
    Friend WithEvents chkUTurns As System.Windows.Forms.CheckBox
    Friend WithEvents lblIntWarning As System.Windows.Forms.Label
    Friend WithEvents cmbStudyInterval As System.Windows.Forms.ComboBox
    Friend WithEvents frTurnData As System.Windows.Forms.GroupBox
    Friend WithEvents frOptions As System.Windows.Forms.GroupBox
    Friend WithEvents frStudyInterval As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblBankNum As System.Windows.Forms.Label
    Friend WithEvents lblVideoXofY As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel

    ''' <summary>
    ''' Like every Boolean field here, this starts as False, and the Short fields start at 0 until
    ''' code assigns them.
    ''' </summary>
    Dim gbProcessEvents As Boolean
    ''' <summary>
    ''' Interval numbers are Short, so they are limited to the range -32768 to 32767.
    ''' </summary>
    Dim gLastIntNum As Short
    Dim gCurIntNum As Short

    ''' <summary>
    ''' Because this starts as False, no study counts as started until code explicitly sets it.
    ''' </summary>
    Dim gbStudyStarted As Boolean

    Dim gbVideoIsPlaying As Boolean             ' Whether or not we are playing in AVI

    Dim gsOtherMovementTitle As String          ' The title we'll give to the "other" movement.  This may become "Peds" or "Bikes"
                                                ' Note - gsOtherMovementTitle was retired.

    Dim gCurVidListNum As Short                 ' Pointer to the current number of video classification forms in the array

    Dim gLastKeyPressed As Short                ' Last key pressed on keyboard
    ''' <summary>
    ''' Integer rather than Short because a full 24-hour study is 86400 seconds, which is more than
    ''' the Short maximum of 32767.
    ''' </summary>
    Dim gNumSecsInStudy As Integer              ' Number of seconds in a study
    Dim gLoopCounter As Short                   ' For loops

    ''' <summary>
    ''' Bank-key state: both Shorts start at 0, meaning no bank key is enabled and no bank key has
    ''' been recorded yet.
    ''' </summary>
    Dim gBankKeyEnabled As Short
    Dim gLastBankKey As Short
    Dim gbLastKeyWasBankKey As Boolean          ' Whether or not the last key selected was a bank key.

    ''' <summary>
    ''' This is set inline, so the value 14 is already in place before the constructor runs
    ''' InitializeComponent.
    ''' </summary>
    Dim gNumClasses As Short = 14               ' The number of classes available for classifiers.  Usually = 14

    ''' <summary>
    ''' Approach offsets are spaced 10 apart. Adding any movement code from cRight (1) to cOther3
    ''' (9) to an offset stays inside that approach's block; for example, cWB + cLeft = 13, which is
    ''' still below cNB at 20.
    ''' </summary>
    Public cSB As Short = 0                     ' Consts for shifting classes in a bank.  0, 10, etc are SB approach. 10, 11, 12, etc depending are WB
    Public cWB As Short = 10
    Public cNB As Short = 20
    Public cEB As Short = 30

    ' Font used for selection of approach
    Public gFontNormal As System.Drawing.Font = New System.Drawing.Font("Arial", 9.0F, System.Drawing.FontStyle.Bold)
    ''' <summary>
    ''' Each form instance creates its own pair of Arial bold fonts, 9 pt for normal and 16 pt for
    ''' the active approach. Because they are Public, code outside the form can apply them too.
    ''' </summary>
    Public gFontActive As System.Drawing.Font = New System.Drawing.Font("Arial", 16.0F, System.Drawing.FontStyle.Bold)


    ' Const to represent the various actions for which data will be buttoned.
    Public cRight As Short = 1
    ''' <summary>
    ''' Movement codes run from 1 to 9 with no gaps, and 0 is not assigned to any movement, so a
    ''' zero value can always be told apart from a real movement.
    ''' </summary>
    Public cThru As Short = 2
    Public cLeft As Short = 3
    Public cPeds As Short = 4
    Public cTrucks As Short = 5
    Public cBikes As Short = 6
    Public cUTurn As Short = 7
    Public cOther2 As Short = 8
    Public cOther3 As Short = 9

    ''' <summary>
    ''' InitializeComponent creates and lays out the controls. Every control field stays Nothing
    ''' until it returns, so no control should be read before it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
