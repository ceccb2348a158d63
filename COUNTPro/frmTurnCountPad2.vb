' Holds the designer-side half of a turn-count form: disposal of its component container, one
' label, and instance fields for direction and movement codes, fonts and study and video state
' flags. The direction codes are 0, 10, 20 and 30 and the movement codes run 1 to 9, so a movement
' code never reaches the next direction's value.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.FileIO
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTurnCountPad2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblCurVideoStats As System.Windows.Forms.Label

    ''' <summary>
    ''' These are Public fields rather than constants, so any caller can change them on one form
    ''' instance.
    ''' </summary>
    Public cSB As Short = 0
    Public cWB As Short = 10
    Public cNB As Short = 20
    Public cEB As Short = 30
    Dim gbProcessEvents As Boolean
    Dim gLastIntNum, gCurIntNum As Short

    Public gFontNormal As New Font("Arial", 9, FontStyle.Regular)
    Public gFontActive As New Font("Arial", 11, FontStyle.Bold)

    Dim gbStudyStarted As Boolean
    Dim gbVideoIsPlaying As Boolean
    Public cRight As Short = 1
    Public cThru As Short = 2
    Public cLeft As Short = 3
    Public cPeds As Short = 4
    Public cTrucks As Short = 5
    Public cBikes As Short = 6
    Public cUTurn As Short = 7

    Public cOther2 As Short = 8
    Public cOther3 As Short = 9
    Dim gsOtherMovementTitle As String
    Dim gLastKeyPressed As Short
    Dim gNumSecsInStudy As Integer
    Dim gLoopCounter As Short
    Dim gbBank1Enabled As Boolean
    Dim gbLastKeyWasBanked As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, or controls such as lblCurVideoStats stay Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
