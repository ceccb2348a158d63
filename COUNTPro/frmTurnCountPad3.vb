' Declares the controls and shared state of a turn-count form that plays video in a VLC control,
' shows data in a spreadsheet grid and takes input from PIE HID devices through the two handler
' interfaces it implements. Its fields hold the device list, the last data received, playback
' speed and study, edit and bank flags. The constructor builds the controls and Dispose releases
' them.
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Imports System.Data.SqlClient
Imports System.Timers.Timer
Imports PIEHid32Net
Imports System.Runtime.InteropServices
Imports C1.C1Preview
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTurnCountPad3
    Inherits System.Windows.Forms.Form
    Implements PIEDataHandler, PIEErrorHandler

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblCurVideoStats As System.Windows.Forms.Label
    Friend WithEvents AxVLC1 As AxAXVLC.AxVLCPlugin2
    Friend WithEvents pnlControls As System.Windows.Forms.Panel
    Friend WithEvents chkEditMode As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDataGrid As System.Windows.Forms.Panel
    Friend WithEvents vaTurn2Data As FarPoint.Win.Spread.FpSpread
    Friend WithEvents vaTurn2Data_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblVLCVersionT As System.Windows.Forms.Label
    Friend WithEvents lblVLCVersion As System.Windows.Forms.Label

    Dim devices() As PIEDevice
    Dim selecteddevice As Integer
    ''' <summary>
    ''' An upper bound of 127 gives 128 slots, indices 0 through 127.
    ''' </summary>
    Dim cbotodevice(127) As Integer
    ''' <summary>
    ''' An upper bound of -1 makes an empty array of length zero rather than Nothing.
    ''' </summary>
    Dim wdata(-1) As Byte

    Dim saveabsolutetime As Long
    Dim c As System.Windows.Forms.Control
    Dim mouseon As Boolean = False
    Dim lastval3 As Byte
    Private EnumerationSuccess As Boolean     'true when enumeration successful
    Private gbDeviceInitialized As Boolean    'true when device handle created - device can then be read and written to
    Dim gCurPlaybackSpeed As Int16
    ''' <summary>
    ''' Holds 34 bytes, indices 0 through 33.
    ''' </summary>
    Dim gLastData(33) As Byte
    Private gbProcessEvents As Boolean
    Private gbEditMode As Boolean
    Private gLastIntNum As Int16, gCurIntNum As Int16
    Private gbStudyStarted As Boolean
    Private gbVideoIsPlaying As Boolean
    Private gsOtherMovementTitle As String
    Private gLastKeyPressed As Int16
    Private gNumSecsInStudy As Integer
    Private gLoopCounter As Int16
    Private gbBank1Enabled As Boolean
    Private gbLastKeyWasBanked As Boolean
    Private gCurVidSpeedValue As Int16
    Private gbStoredPlaybackSpeed As Boolean

    ''' <summary>
    ''' cSB to cEB step by ten, more than the largest movement code of nine, so adding one of them
    ''' to one movement code gives a distinct number for every pair, for example 20 + 3 = 23.
    ''' </summary>
    Public cSB As Int16 = 0
    Public cWB As Int16 = 10
    Public cNB As Int16 = 20
    Public cEB As Int16 = 30
    Public gFontNormal As New Font("Arial", 9, FontStyle.Regular)
    Public gFontActive As New Font("Arial", 10, FontStyle.Bold)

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

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only on an explicit dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed when releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
