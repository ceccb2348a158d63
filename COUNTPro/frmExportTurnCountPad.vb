Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.IO

Partial Public Class frmExportTurnCountPad
    Inherits System.Windows.Forms.Form

#Region "Dimension Global variables (module)"
    '  ----------------------------------------------------------------------
    Private Shared gTMData(200, 1, 7, 7) As Int16       '  2
    '                                        '  0 - "JAN to DES", 1 - "JAN to MAR"
    '                                        '  0 - Atual interval, 15 minute interval
    '                                        '  0 - Amount of Turning Movements
    '                                        '  0 - Amount of Vehicules in Turning Movements
    '                                        ' (i, j, k, m) ==> (i, 0, 1, 7)
    '                                        '                      ==> i=> Intervaled
    '                                        '                          j=> 15 minutes Intervals
    '                                        '                              k=> Turning Movement
    '                                        '                                  m=> Amount of vehicules for Turning movement
    '                                        ' (i, j, k, m) ==> (i, 1, 7, 7)
    '                                        '                      ==> i=> Intervaled
    '                                        '                          j=> PHF 15 minutes Intervals
    '                                        '                              k=> Turning Movement
    '                                        '                                  m=> Amount of vehicules for Turning movement
    '  ----------------------------------------------------------------------
#End Region

    Private Sub frmExportCountPad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Init()
        ' The grid is loaded from the timer tick rather than here, so the form is already shown
        ' when loading starts about one second after Load.
        Timer1.Interval = 1000
        Timer1.Enabled = True

    End Sub

    Private Sub Init()
        '-----------------------------------------------------------------------------------
        '   Purpose:
        '       This is the initialization function for the form.
        '-----------------------------------------------------------------------------------
        Dim nScreenWidth As Integer
        Dim nScreenHeight As Integer
        Dim nFormLeft As Integer
        Dim nFormTop As Integer
        Dim MyScreen As Screen
        Dim bIsDebug As Boolean

        ' A debugger session widens the form so the two grids, hidden in normal use, can be seen.
        If Debugger.IsAttached Then
            bIsDebug = True
        Else
            bIsDebug = False
        End If

        If bIsDebug Then
            Width = 1620
            vaUTDFData.Visible = True
            vaExpCountPad.Visible = True
        Else
            ' In normal use the form is narrowed to hide the grids, and the count grid is also
            ' collapsed.
            Width = 700
            vaUTDFData.Visible = False
            vaExpCountPad.Height = 75
            vaExpCountPad.Visible = False
        End If

        '   Calculate best location for this form.
        MyScreen = Screen.PrimaryScreen
        nScreenWidth = MyScreen.Bounds.Width
        nScreenHeight = MyScreen.Bounds.Height
        ' The result of "/" is rounded into an Integer. For example, a 1920 wide screen and a 700
        ' wide form give a left of 610.
        nFormLeft = (nScreenWidth - Me.Width) / 2
        nFormTop = (nScreenHeight - Me.Height) / 2

        ' Set the Location to your calc values.
        StartPosition = FormStartPosition.Manual
        ' The screen's own origin is added so the form is centred on the primary screen even when
        ' that screen does not start at 0,0.
        Location = MyScreen.Bounds.Location + New Point(nFormLeft, nFormTop)

        AllowTransparency = False
        ' The form is shown during Load so it appears before the timer starts the grid loading.
        Me.Show()

        txtXLSFilePath.Text = SYS.StudyFilePath
        txtPetraProFilePath.Text = SYS.PetraProFilePath
        ' The study name comes from the video file name alone, with no folder.
        SP.StudyName = fnFileName(Path.GetFileName(SP.VideoFileFullPath))
        txtFileName.Text = SP.StudyName

        ' The date is shown as month/day/year, for example 03/07/2015.
        txtStudyDate.Text = Format(SP.StartDate, "MM/dd/yyyy")
        ' The start time is shown on a 24-hour clock, for example 13:45.
        txtStartTime.Text = Format(gdIntStartTime, "HH:mm")
        ' The interval is converted to text for display only.
        txtInterval.Text = SP.Interval
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '-----------------------------------------------------------------------------------
        '   Purpose:
        '       Upon starting the form, the time of the first interval (15' or PHF) must be
        '       corrected + or - 1 minute. This is because the file names were created by
        '       decreasing one minute so as to make the display file easier to read.
        '-----------------------------------------------------------------------------------
        Timer1.Enabled = False

        ' The timer was disabled on the line above, so this loading runs once only, however long
        ' it takes.
        ShowStatusMessage(1)

        ' Four banks are loaded when bank 1 is selected, otherwise two. The count passed to the
        ' trim must match the banks just loaded.
        If SP.Bank1Selected = True Then
            InitDataGrid4Banks()
            ' Each branch loads, trims and then updates the starting time, in that order.
            TrimLeadingAndTrailingIntervals(4)
            UpdateStartingTime()
        Else
            InitDataGrid2Banks()
            '   Trim the leading and trailing intervals.
            TrimLeadingAndTrailingIntervals(2)
            UpdateStartingTime()
        End If

        ShowStatusMessage(2)

    End Sub

End Class
