' Steps video playback speed in half-unit increments, showing each new rate in the speed text box
' and slider, and switches the data grid between editable and read-only with the edit-mode check
' box.
Option Strict Off
Option Explicit On

Imports System.Math
Imports PIEHid32Net
Partial Public Class frmTurnCountPad3
    Inherits System.Windows.Forms.Form
    Implements PIEDataHandler
    Implements PIEErrorHandler

    Public Delegate Sub SetSliderCallback(ByVal dSdr As Double)
    Public Delegate Sub SetVisibleCallback(ByVal visible As Boolean)
    Public Delegate Sub SetTextCallback(ByVal text As String)
    Public Delegate Sub ReadTextCallback(ByRef text As String)

    Private Sub SlowVideo()

        ' Each call lowers speed by 0.5, with a floor of 0.5 applied afterwards, so 0.5 stays 0.5.
        SP.PlaybackSpeed = SP.PlaybackSpeed - 0.5
        gCurPlaybackSpeed = CShort(SP.PlaybackSpeed)
        If SP.PlaybackSpeed <= 0.5 Then
            SP.PlaybackSpeed = 0.5
        End If
        Dim dbSpeed As Double = (SP.PlaybackSpeed)
        SetVideoPlaybackRate(dbSpeed)
        c = Me.txtPlaybackSpeed
        ' Str pads positive numbers with a leading space, which Trim removes, giving text such as
        ' 2.5x.
        SetText(Trim(Str(dbSpeed)) + "x")
        c = Me.sldrPlaybackSpeed
        ' The slider counts half-steps, so 2.5x sets it to 5.
        SetSliderValue(dbSpeed * 2)

    End Sub
    Private Sub SpeedVideo()
        SP.PlaybackSpeed = SP.PlaybackSpeed + 0.5
        ' The cap of 20 puts the slider's top at 40.
        If SP.PlaybackSpeed > 20 Then
            SP.PlaybackSpeed = 20
        End If
        gCurPlaybackSpeed = CShort(SP.PlaybackSpeed)

        Dim dbSpeed As Double = (SP.PlaybackSpeed)
        SetVideoPlaybackRate(dbSpeed)
        c = Me.txtPlaybackSpeed
        SetText(Trim(Str(dbSpeed)) + "x")
        c = Me.sldrPlaybackSpeed
        SetSliderValue(dbSpeed * 2)

    End Sub
    Private Sub chkEditMode_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEditMode.CheckedChanged


        gbEditMode = chkEditMode.Checked

        If gbEditMode = True Then
            vaTurn2Data.ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
            vaTurn2Data.EditModeReplace = True
        Else
            ' Leaving edit mode only makes the sheet read-only and leaves EditModeReplace
            ' unchanged.
            vaTurn2Data.ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.[ReadOnly]
        End If
    End Sub


End Class
