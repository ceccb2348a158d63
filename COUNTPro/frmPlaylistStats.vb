''' <summary>
''' Shows each playlist clip's file name, start time, end time and length in a spreadsheet grid.
''' Load arms a half-second timer whose first tick turns itself off and fills the grid once. Clip
''' times are built by summing lengths onto gdOrigStartTime into gPL before any row is written.
''' </summary>
Public Class frmPlaylistStats

    ''' <summary>
    ''' Slot k holds clip k's start time, and slot N+1 holds the end of the last clip; slot 0 stays
    ''' unused.
    ''' </summary>
    Dim gPL() As Date   'array to contain start times of each clip 

    Private Sub frmPlaylistStats_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Interval = 500
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Call LoadPlaylistStats()
    End Sub

    Private Sub LoadPlaylistStats()
        'purpose:   to load the playlist info into vaPlaylistStats 
        Dim tmpSecPast As Integer       'length of time since the start of the recording
        Dim tmpRow, tmpCol As Short

        Dim curSheet As FarPoint.Win.Spread.SheetView
        Dim curCell As FarPoint.Win.Spread.Cell

        curSheet = vaPlaylistStats.ActiveSheet

        curSheet.RowCount = PL.NumFilesInPlaylist     '(ignore the title page)

        ReDim gPL(PL.NumFilesInPlaylist + 1)
        'Determine start time of each clip:
        For tmpRow = 1 To PL.NumFilesInPlaylist + 1
            ' The running total includes entry 0's length, so with lengths 30, 60 and 90 from
            ' 10:00:00, slots 1 to 3 become 10:00:30, 10:01:30 and 10:03:00.
            tmpSecPast = tmpSecPast + PL.VideoLength(tmpRow - 1)
            gPL(tmpRow) = DateAdd(DateInterval.Second, tmpSecPast, gdOrigStartTime)
        Next

        For tmpRow = 0 To CShort(curSheet.RowCount - 1)
            tmpCol = 0
            curCell = curSheet.Cells(CInt(tmpRow), CInt(tmpCol))
            curCell.Text = PL.FileName(tmpRow + 1)
            tmpCol = 1
            curCell = curSheet.Cells(CInt(tmpRow), CInt(tmpCol))
            curCell.Text = Format(gPL(tmpRow + 1), "HH:mm:ss")
            tmpCol = 2
            curCell = curSheet.Cells(CInt(tmpRow), CInt(tmpCol))
            ' The end time is the next clip's start, so row 0 shows 10:00:30 to 10:01:30 with a
            ' length of 60 seconds.
            curCell.Text = Format(gPL(tmpRow + 2), "HH:mm:ss")
            tmpCol = 3
            curCell = curSheet.Cells(CInt(tmpRow), CInt(tmpCol))
            curCell.Text = fnSecs2Time(PL.VideoLength(tmpRow + 1))
        Next

        curSheet = Nothing

        vaPlaylistStats.Visible = True

    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub
End Class
