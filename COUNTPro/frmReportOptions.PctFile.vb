Imports System.IO
Imports FarPoint.Win.Spread

Partial Public Class frmReportOptions
    Inherits System.Windows.Forms.Form

    Private Sub LoadPCTFile()

        Dim NumLines As Short
        Dim pctVersion As String
        Dim videoFilesAvailable, PCTASVideoFileFound As Boolean
        Dim curTurnData As Cell
        Dim tempTurns() As String
        Dim newtime As Date
        Dim tempstr As String
        Dim row As Short
        Dim gridCol As Short, c As Short, bankcol As Short
        Dim gapcol As Short
        Dim PCTASFilePath As String
        Dim fullPCTASFileSpec As String
        Dim FileHandle As FileStream
        Dim sr As StreamReader
        Dim ln As Short, ff As Short
        Dim MinuteIncrement As Short

        PCTASFilePath = SYS.PCTASFilePath
        fullPCTASFileSpec = PCTASFilePath & SP.PCTASFilename

        FileHandle = New FileStream(fullPCTASFileSpec, FileMode.Open)
        sr = New StreamReader(FileHandle)
        Try

        pctVersion = sr.ReadLine

        ' The first line selects the layout. "1.0" is followed by the video path and name, "1.2"
        ' by a playlist, and any other value is itself the video path of the oldest layout with no
        ' header line.
        If pctVersion = "1.0" Then
            'single video without MuliCam 
            SP.PCTVersion = pctVersion
            SP.VideoFileFullPath = sr.ReadLine
            SP.VideoFileName = sr.ReadLine
            PL.NumFilesInPlaylist = 1
            videoFilesAvailable = True 'this version is only used if ALL video files were available in .pctas file
            PCTASVideoFileFound = False
        ElseIf pctVersion = "1.2" Then
            'multiple videos in playlist for MULTICAM
            SP.PCTVersion = pctVersion
            ' From here the local path holds the video folder stored in the file. The study file
            ' was already opened from the system path.
            PCTASFilePath = sr.ReadLine
            PL.NumFilesInPlaylist = sr.ReadLine
            ' Slot 0 is unused. Playlist names go in 1 to NumFilesInPlaylist, and CurVideoNum
            ' indexes that range.
            ReDim PL.FileName(0 To PL.NumFilesInPlaylist)
            ReDim PL.VideoID(0 To PL.NumFilesInPlaylist)
            For c = 1 To PL.NumFilesInPlaylist
                PL.FileName(c) = sr.ReadLine
            Next
            PL.CurVideoNum = sr.ReadLine
            SP.VideoFileFullPath = PCTASFilePath & PL.FileName(PL.CurVideoNum)
            'store video path as JOB FILE path var
            SYS.VideoFilePath = fnPathName(SP.VideoFileFullPath)
            videoFilesAvailable = False
            PCTASVideoFileFound = True
        Else
            'versions earlier than 1.0 just Cam1 video path and filename, no header line in pctas file
            SP.VideoFileFullPath = pctVersion   'we read the path/filename into the version var
            PL.NumFilesInPlaylist = 1
            SP.VideoFileName = sr.ReadLine
            videoFilesAvailable = False
            PCTASVideoFileFound = False

        End If

        SP.StartDate = sr.ReadLine
        SP.StartTime = sr.ReadLine
        SP.VideoDuration = sr.ReadLine
        SP.CurZoom = sr.ReadLine
        SP.PlaybackSpeed = sr.ReadLine
        SP.CurVideoTime = sr.ReadLine
        SP.StudyType = sr.ReadLine
        SP.Interval = sr.ReadLine
        SP.NumIntervals = sr.ReadLine
        SP.OtherTitle = sr.ReadLine
        SP.NBSelected = sr.ReadLine
        SP.SBSelected = sr.ReadLine
        SP.EBSelected = sr.ReadLine
        SP.WBSelected = sr.ReadLine

        'version 2.0 of pctas file, add multicam approaches
        'version 2.1 adds bikes, uturns, peds,# of banks on grid
        If videoFilesAvailable Or PCTASVideoFileFound Then
            SP.NWBSelected = sr.ReadLine
            SP.SWBSelected = sr.ReadLine
            SP.NEBSelected = sr.ReadLine
            SP.SEBSelected = sr.ReadLine

            SP.Bank1Selected = sr.ReadLine
            SP.Bank2Selected = sr.ReadLine
            SP.Bank3Selected = sr.ReadLine
            SP.Bank4Selected = sr.ReadLine

            SP.ApprOpt1Selected = sr.ReadLine
            SP.ApprOpt2Selected = sr.ReadLine
            SP.ApprOpt3Selected = sr.ReadLine
            SP.ApprOpt4Selected = sr.ReadLine


            SP.CurrentTemplate = sr.ReadLine 'only saved for volume/speed grid
            SP.UTurnSelected = sr.ReadLine
            SP.BikesSelected = sr.ReadLine
            SP.PedsSelected = sr.ReadLine
            ' Only "1.2" stores a separate grid start time. "1.0" reuses the study start.
            If PCTASVideoFileFound Then SP.GridStartTime = sr.ReadLine Else SP.GridStartTime = SP.StartTime
            SP.NumColsInGrid = sr.ReadLine
            SP.NumRowsInGrid = sr.ReadLine
            SP.NumBanks = sr.ReadLine
        Else
            SP.UTurnSelected = sr.ReadLine
            SP.BikesSelected = sr.ReadLine
            SP.PedsSelected = sr.ReadLine
            ' Older files assume two banks. The grid column count is not read for them, so SP
            ' keeps its previous value.
            SP.NumBanks = 2
            SP.GridStartTime = SP.StartTime
        End If

        vaTurnReportData_Cars.RowCount = SP.NumIntervals + 1
        vaTurnReportData_Trucks.RowCount = SP.NumIntervals + 1
        vaTurnReportData_Cars.ColumnCount = SP.NumColsInGrid
        vaTurnReportData_Trucks.ColumnCount = SP.NumColsInGrid
        ReDim tempTurns(0 To vaTurnReportData_Cars.ColumnCount)
        'read truck data for grid
        row = 1
        ' Each pass reads two lines, trucks first and then cars, so the line order in the file
        ' must stay paired.
        Do
            ff = 1 'skip header row so it can be overwritten
            tempstr = sr.ReadLine
            GridRowData(tempstr, tempTurns)
            For bankcol = 0 To 3
                For gridCol = 1 To 5
                    ' There are four banks of five columns each, with one spacer column between
                    ' banks. Bank 0 fills columns 1-5, bank 1 fills 7-11, bank 2 fills 13-17 and
                    ' bank 3 fills 19-23.
                    gapcol = bankcol * 6 + gridCol
                    curTurnData = vaTurnReportData_Trucks.Cells(row, gapcol)
                    curTurnData.Text = tempTurns(ff)
                    ff += 1
                Next
                ' Each bank takes ten fields from the line but only the first five are shown. The
                ' fields used are 1-5, 11-15, 21-25 and 31-35.
                ff += 5
            Next bankcol
            'read cars for grid
            ff = 1
            tempstr = sr.ReadLine
            'read data into array
            GridRowData(tempstr, tempTurns)
            For bankcol = 0 To 3
                For gridCol = 1 To 5
                    gapcol = bankcol * 6 + gridCol
                    curTurnData = vaTurnReportData_Cars.Cells(row, gapcol)
                    curTurnData.Text = tempTurns(ff)
                    ff += 1
                Next
                ff += 5
            Next bankcol

            row += 1
        Loop While row <= SP.NumIntervals

        Finally
        sr.Close()
        FileHandle.Close()
        sr.Dispose()
        FileHandle.Dispose()
        End Try

        'set endtime in form data variable

        ' The following statement is added to save the original start time. 
        ' This is done if the user want to change the startup time  and end time
        ' of the report after they been loded. 
        gdOrigStartTime = SP.StartTime

        ' VideoDuration is in seconds. For example, a 3600 s video starting at 07:00 ends at
        ' 08:00.
        SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)

        'add times in time column of grid
        NumLines = SP.NumIntervals
        MinuteIncrement = SP.Interval
        ff = 0
        ln = 0
        For row = 1 To NumLines
            ln = ln + 1
            ' Row n shows the interval start time plus (n - 1) * MinuteIncrement minutes. With
            ' 15-minute steps, row 3 shows +30 minutes.
            newtime = DateAdd(DateInterval.Minute, ((ln - 1) * MinuteIncrement), gdIntStartTime)
            tempstr = Format(newtime, "HH:mm")
            curTurnData = vaTurnReportData_Trucks.Cells(row, ff)
            curTurnData.Text = tempstr
            curTurnData.BackColor = Color.LightYellow
            curTurnData.ForeColor = Color.Black
            curTurnData = vaTurnReportData_Cars.Cells(row, ff)
            curTurnData.Text = tempstr
            curTurnData.BackColor = Color.LightYellow
            curTurnData.ForeColor = Color.Black
        Next

    End Sub

    Private Sub btnExport_Click(sender As System.Object, e As System.EventArgs) Handles btnExport.Click
        Dim SaveString As String
        Dim bRet As Boolean

        ' The workbook is saved next to the study file, with "-ReportData.xls" appended to its
        ' full name.
        SaveString = SYS.PCTASFilePath & SP.PCTASFilename & "-ReportData.xls"

        ' Study type 22 exports the gap grid. All other types export the turn grid without
        ' headers.
        If SP.StudyType = 22 Then
            bRet = vaGapData.SaveExcel(SaveString, FarPoint.Excel.ExcelSaveFlags.NoFormulas)
        Else
            bRet = vaTurnReportData.SaveExcel(SaveString, FarPoint.Win.Spread.Model.IncludeHeaders.None)
        End If

        If bRet = True Then
            MsgBox("Excel file exported successfully.")
        Else
            Beep()
            MsgBox("Problem exporting Excel file. Contact Tech Support.")


        End If

    End Sub

End Class
