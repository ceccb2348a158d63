Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread

Partial Public Class frmVehCount1a
    Inherits System.Windows.Forms.Form

    Private Sub frmVehCount1a_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' InitControls runs before the form is measured, so any size it sets is included in the
        ' centring below.
        Call InitControls() 'set up initial properties of controls with values from configuration file and the registry
        'Need to set a few initial properties up here instead
        'of the InitControls sub because of dependencies between controls.

        Dim nWidth As Integer 'width of screen
        Dim nHeight As Integer 'height of screen
        Dim nRectX As Integer 'x coordinate of upper left corner of form
        Dim nRectY As Integer 'y coordinate of upper left corner of form


        'The following code will allow the form to be opened so it is centered on the screen.
        With Screen.PrimaryScreen
            nWidth = .Bounds.Width 'width of screen
            nHeight = .Bounds.Height 'height of screen
        End With
        ' With Option Strict Off the division gives a Double, which is rounded to the nearest even
        ' Integer on assignment. For example, a 1366-pixel screen and a 1001-pixel form give
        ' 182.5, which becomes 182. If the form is wider than the screen the result is negative
        ' and the left edge sits off-screen.
        nRectX = (nWidth - Me.Width) / 2 'x for upper left corner of form
        nRectY = (nHeight - Me.Height) / 2 'y for upper left corner of form

        Me.Show()

        With Me
            ' Manual makes the Location set next the position that is used, instead of a start
            ' position chosen by Windows.
            .StartPosition = FormStartPosition.Manual
            ' Adding the primary screen's origin makes the offset relative to that screen. Bounds
            ' covers the whole screen, including any taskbar area.
            .Location = Screen.PrimaryScreen.Bounds.Location + New Point(nRectX, nRectY)
        End With

        Me.Show()

        ' A run mode of 1 adds the demo marker to the title. It is added again every time Load
        ' runs.
        If gProgramRunMode = 1 Then
            Me.Text = Me.Text & "  [Demo Mode]"
        End If

        ' This flag is cleared before Timer1 is enabled, so the timer starts while playback is
        ' marked as stopped.
        gbVideoIsPlaying = False 'video is not playing at this point
        Timer1.Interval = 1500 '1.5 seconds
        Timer1.Enabled = True 'this enables the timer

    End Sub

End Class
