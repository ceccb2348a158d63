Imports System.Threading
Imports System.Windows.Forms.ListBox
Imports System.ComponentModel
Imports PIEHid32Net
Imports FarPoint.Win.Spread
Imports C1.C1Chart
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGapStudyCP
    Inherits System.Windows.Forms.Form
    Implements PIEDataHandler
    Implements PIEErrorHandler

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblGapStatusWB As System.Windows.Forms.Label
    Friend WithEvents frGapStatusNB As System.Windows.Forms.GroupBox
    Friend WithEvents lblGapStatusNB As System.Windows.Forms.Label
    Friend WithEvents frGapStatus As System.Windows.Forms.GroupBox
    Friend WithEvents frDirections As System.Windows.Forms.GroupBox
    Friend WithEvents lblDirections As System.Windows.Forms.Label
    Friend WithEvents pnlControls As System.Windows.Forms.Panel
    Friend WithEvents chkEditMode As System.Windows.Forms.CheckBox
    Friend WithEvents lblXK80Info1 As System.Windows.Forms.Label
    Friend WithEvents lblXK80InitResult As System.Windows.Forms.Label
    Friend WithEvents vaGapData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents vaGapData_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlDataGrid As System.Windows.Forms.Panel
    Friend WithEvents btnExit2 As System.Windows.Forms.Button
    Friend WithEvents lblVLCVersionT As System.Windows.Forms.Label
    Friend WithEvents lblVLCVersion As System.Windows.Forms.Label

    Dim devices() As PIEDevice
    Dim selecteddevice As Integer
    ''' <summary>
    ''' An upper bound of 127 gives 128 slots, indexes 0 to 127.
    ''' </summary>
    Dim cbotodevice(127) As Integer
    ''' <summary>
    ''' An upper bound of -1 makes a zero-length array rather than Nothing, so Length reads 0 before
    ''' any data is written. devices() above, by contrast, stays Nothing until assigned.
    ''' </summary>
    Dim wdata(-1) As Byte

    ' 3 buttons tween with number wheel, 4 directions with center. Byte 2 seems to like values of 4, 8  for other buttoms besides center
    ' When scrolling with number wheel byte 3 is value 14,15 and byte 4 is 1, 255 respectively.
    Dim saveabsolutetime As Long
    Dim c As Control
    Dim mouseon As Boolean = False
    Dim lastval3 As Byte
    Dim EnumerationSuccess As Boolean
    Dim gbDeviceInitialized As Boolean

    Dim gLastData(33) As Byte 'holds last 34 bytes of data frame
    Dim gbProcessEvents As Boolean 'conditional processing on events
    Dim gbEditMode As Boolean 'Flag to enable edit mode used in development and testing

    ''' <summary>
    ''' Short caps these interval numbers at 32767.
    ''' </summary>
    Dim gLastIntNum As Short 'Last interval number, used in adjusting screen display
    Dim gCurIntNum As Short 'Current interval number, used in adjusting screen display
    Dim gbStudyStarted As Boolean 'Flag indicating that the study is in progress
    Dim gbVideoIsPlaying As Boolean 'Flag indicating that the video is being played
    Dim gsOtherMovementTitle As String 'name of state for other possible movements - used by XK80 - input via state delegate program
    Dim gLastKeyPressed As Short 'holds the ascii value of the last key pressed to generate keypress events

    ''' <summary>
    ''' This is Integer rather than Short because study lengths pass Short's limit of 32767 quickly.
    ''' A 10-hour study is 36000 seconds.
    ''' </summary>
    Dim gNumSecsInStudy As Integer 'stores the number of actual seconds in the study period - gLoadHr: gLoadMin used in calculation

    Dim gLoopCounter As Short 'counter to show which Count period number
    Dim gbBank1Enabled As Boolean
    Dim gbLastKeyWasBanked As Boolean 'Flag set to true when last key pressed was a banked key

    Dim gCurVidSpeedValue As Short 'SetupNewCountbox tracks the current video playback speed here
    ''' <summary>
    ''' An upper bound of 4 gives five elements, indexes 0 to 4. The direction values cNB to cWB
    ''' below run only 0 to 3, so resizing these arrays must keep at least 0 to 3.
    ''' </summary>
    Dim gCurGapStartTime(4) As Integer
    Dim gCurGapEndTime(4) As Integer

    Dim gbGapEnabled(4) As Boolean

    Dim gGapUpdateLoopNum As Short 'The current interval num that gap study is updating
    ''' <summary>
    ''' These four values are distinct, 0 to 3. Any array indexed by them needs an upper bound of at
    ''' least 3. They are fields, not constants, so code outside the form can reassign them.
    ''' </summary>
    Public cNB As Short = 0
    Public cEB As Short = 1
    Public cSB As Short = 2
    Public cWB As Short = 3

    ''' <summary>
    ''' Both fonts are made once per form and shared, so controls that swap between them change
    ''' size, 9 versus 11 point.
    ''' </summary>
    Public gFontNormal As New Font("Arial", 9, System.Drawing.FontStyle.Regular)
    Public gFontActive As New Font("Arial", 11, System.Drawing.FontStyle.Bold)

    Public gNumGapGridCols As Short = 19 'determines the number of columns in the gap study grid

    ''' <summary>
    ''' Every control field is Nothing until InitializeComponent returns, so nothing that uses a
    ''' control may run before this call.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the components throws. components is
        ' Nothing when the designer added no component that needs it, hence the check.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects such
            ' as components must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
