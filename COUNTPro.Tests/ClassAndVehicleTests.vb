Imports System.Reflection
Imports NPOI.HSSF.UserModel

' The 14-class turn count (frmTurnCountCPClassifier), the ergonomic template turn count
' (frmTurnCPErgo) and the vehicle count by lane and class (frmVehCount1a), each started as the
' template choice starts it, with their .pct files and exports.
Public Class ClassAndVehicleTests

    ''' <summary>
    ''' Sets what the start screen sets for a chosen template and a video (SelectVideo), licence
    ''' passed, then shows the study form on the test's play clock. Returns the study folder.
    ''' </summary>
    Private Shared Function StartStudy(f As Form, player As AxAXVLC.AxVLCPlugin2, template As String, ParamArray videos() As String) As String
        Dim dir = NewFolder()
        gProgramRunMode = 0
        gUserOs = 0
        ReadSystemSettings()
        SYS.DataInputMode = cXK80CPInput
        SYS.CurrentTemplateName = template
        ' The shipped templates, beside the test assembly (not its shadow copy).
        SYS.TemplateFilePath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates") & Path.DirectorySeparatorChar
        SYS.PCTASFilePath = dir
        SYS.StudyFilePath = dir
        SYS.SaveTempFileAfterInterval = False
        SYS.VideoFilePath = dir
        For Each v In videos
            MakeAvi(dir & v, 60)
        Next
        SP.PCTASStudySelected = False
        SP.StudyType = 2
        SP.VideoFileFullPath = dir & videos(0)
        SP.VideoFileName = videos(0)
        PL.NumFilesInPlaylist = videos.Length
        PL.CurVideoNum = 1
        ReDim PL.FileName(videos.Length)
        ReDim PL.VideoID(videos.Length)
        ReDim PL.VideoLength(videos.Length)
        For i = 1 To videos.Length
            PL.FileName(i) = videos(i - 1)
        Next
        ClockMs = 0
        CType(player.GetOcx(), AXVLC.VLCPlugin2Class).Clock = Function() ClockMs
        f.Show()
        Return dir
    End Function

    ''' <summary>Closes a study form; it opens the start screen, which is closed once it has loaded.</summary>
    Private Shared Sub CloseStudy(f As Form)
        Answering(Sub() f.Close(), Function(d)
                                       If d.Name <> "frmStartupCP" Then Return True
                                       ' Once loaded (its start-up timer set), it is closed with that timer stopped.
                                       Dim start = CType(d, frmStartupCP)
                                       If start.Timer1.Enabled Then start.Timer1.Enabled = False : start.Close()
                                       Return False
                                   End Function)
    End Sub

    ''' <summary>Clicks Save and answers the save dialog with the file name; closes other windows.</summary>
    Private Shared Sub SaveStudy(save As Button, name As String)
        Answering(Sub() save.PerformClick(), Function(d)
                                                 If d.GetType().Name <> "DialogForm" Then Return True
                                                 d.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = name
                                                 d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                                 Return False
                                             End Function)
    End Sub

    ''' <summary>Opens the study's export form, lets it load its grid and clicks its Excel export.</summary>
    Private Shared Sub ExportToExcel(exportButton As Button, clickExcel As Action(Of Form))
        Answering(Sub() exportButton.PerformClick(), Function(w)
                                                         If w.GetType().Name.StartsWith("frmExport") Then
                                                             Pump(1500)
                                                             Answering(Sub() clickExcel(w))
                                                         End If
                                                         Return True
                                                     End Function)
    End Sub

    Private Shared Function XlsCell(file As String, sheet As Integer, row As Integer, col As Integer) As String
        Using x = IO.File.OpenRead(file)
            Dim r = New HSSFWorkbook(x).GetSheetAt(sheet).GetRow(row)
            If r Is Nothing OrElse r.GetCell(col) Is Nothing Then Return ""
            Return r.GetCell(col).ToString()
        End Using
    End Function

    ''' <summary>The grid row saved on a line of a .pct, counting rows from firstSavedRow.</summary>
    Private Shared Function SavedRow(pct As String, rowCount As Integer, firstSavedRow As Integer, row As Integer) As String()
        Dim lines = File.ReadAllLines(pct)
        Return lines(lines.Length - (rowCount - firstSavedRow) + (row - firstSavedRow)).Split(","c)
    End Function

    <Fact>
    Public Sub ClassifierCountsKeysIntoTheArmedClassRowOfTheIntervalBlockAndSavesAndExportsThem()
        Dim f = COUNTPro.My.MyProject.Forms.frmTurnCountCPClassifier
        Dim dir = StartStudy(f, f.AxVLC, "Turn Count CPClassifier", "site.avi")
        PumpUntil(Function() f.frStartTime.Visible)
        f.txtStartHr.Text = "7" : f.txtStartMin.Text = "04" : f.txtStartSec.Text = "30"
        f.cmbStudyInterval.Text = "5"
        f.chkSB.Checked = True
        f.chkNB.Checked = True
        f.chkPeds.Checked = True
        f.btnStartStudy.PerformClick()
        PlayTo(40)
        ' 07:05:10 is interval 2, rows 15 to 29: peds on its header row, class n on row 15 + n.
        ' SB Right (class 2 by default), class 3 then SB Thru, NB Right, SB and NB peds, SB Left undone.
        Type(f, "1m2a5e3'")
        ' Back into interval 1 and on into 2 again: the counts of interval 2 stay.
        PlayTo(5) : PlayTo(40)
        ' Paused, then stopped: the video stays paused.
        f.btnPlayPause.PerformClick()
        f.btnStartStudy.PerformClick()
        Assert.False(f.AxVLC.playlist.isPlaying)

        Dim sh = f.vaTurnClassData_Sheet1
        Assert.Equal("1", sh.Cells(17, 1).Text)
        Assert.Equal("1", sh.Cells(18, 2).Text)
        Assert.Equal("1", sh.Cells(17, 21).Text)
        Assert.Equal("1", sh.Cells(15, 5).Text)
        Assert.Equal("1", sh.Cells(15, 25).Text)
        Assert.Equal("0", sh.Cells(17, 3).Text)

        ' Setting a time scrolls that interval's 15-row block to the top.
        f.txtSetCurPos.Text = "07:05:20"
        Assert.Empty(Answering(Sub() f.btnSetCurPos.PerformClick()))
        Assert.Equal(15, f.vaTurnClassData.GetViewportTopRow(0))

        SaveStudy(f.btnSave, "study.pct")
        Dim s As New StudyParameters
        ReadPCTASStudyParms(s, dir & "study.pct")
        Assert.Equal(CShort(3), s.StudyType)
        Assert.Equal("Turn Count CPClassifier", s.CurrentTemplate)
        Assert.Equal("1", SavedRow(dir & "study.pct", sh.RowCount, 0, 18)(1))

        ExportToExcel(f.btnExport, Sub(w) CType(w, frmExportTurnCPClassifier).btnExportToExcel.PerformClick())
        ' The Data sheet is the grid one row down, five columns an approach (NB from 11).
        Assert.Equal("1", XlsCell(dir & "site.avi.xls", 1, 18, 1))
        Assert.Equal("1", XlsCell(dir & "site.avi.xls", 1, 19, 2))
        Assert.Equal("1", XlsCell(dir & "site.avi.xls", 1, 18, 11))
        Assert.Equal("1", XlsCell(dir & "site.avi.xls", 1, 16, 15))
        CloseStudy(f)
    End Sub

    <Fact>
    Public Sub ErgoCountsTheTemplatesKeysOnTheChosenApproachAndBankAndSavesAndExports()
        Dim f = COUNTPro.My.MyProject.Forms.frmTurnCPErgo
        Dim dir = StartStudy(f, f.AxVLC, "Turn Count CPErgo", "site.avi")
        PumpUntil(Function() f.frStartTime.Visible)
        f.txtStartHr.Text = "7" : f.txtStartMin.Text = "04" : f.txtStartSec.Text = "30"
        f.cmbStudyInterval.Text = "5"
        f.chkSB.Checked = True
        f.chkEB.Checked = True
        f.chkPeds.Checked = True
        f.chkBank1.Checked = True
        f.btnStartStudy.PerformClick()
        PlayTo(40)
        ' Interval 2 is rows 4 (Cars) and 5 (Trucks). A count key before an approach key counts
        ' nothing; then SB Right, Trucks SB Thru, EB Left twice and undo once, EB Peds.
        Type(f, "jaj[kfll'p")
        f.btnStartStudy.PerformClick()

        Dim sh = f.vaTurnData_Sheet1
        Assert.Equal("1", sh.Cells(4, 1).Text)
        Assert.Equal("1", sh.Cells(5, 2).Text)
        Assert.Equal("1", sh.Cells(4, 33).Text)
        Assert.Equal("1", sh.Cells(4, 35).Text)

        SaveStudy(f.btnSave, "study.pct")
        Dim s As New StudyParameters
        ReadPCTASStudyParms(s, dir & "study.pct")
        Assert.Equal(CShort(5), s.StudyType)
        Assert.Equal("Turn Count CPErgo", s.CurrentTemplate)
        Assert.True(s.PedsSelected)
        Assert.Equal(#7:00:00 AM#.TimeOfDay, s.GridStartTime.TimeOfDay)
        Assert.Equal("1", SavedRow(dir & "study.pct", sh.RowCount, 2, 5)(1))

        Assert.False(f.btnReport.Visible)

        ExportToExcel(f.btnExport, Sub(w) CType(w, frmExportTurnDX1Template).btnExportToExcel.PerformClick())
        ' The Data sheet is the grid one row down, five columns an approach (EB from 16).
        Assert.Equal("1", XlsCell(dir & "site.avi.xls", 1, 5, 1))
        Assert.Equal("1", XlsCell(dir & "site.avi.xls", 1, 6, 2))
        Assert.Equal("1", XlsCell(dir & "site.avi.xls", 1, 5, 18))
        Assert.Equal("1", XlsCell(dir & "site.avi.xls", 1, 5, 20))
        CloseStudy(f)
    End Sub

    Private Shared Sub PickVehicleStudy(f As frmVehCount1a, interval As String, Optional startSec As String = "30")
        f.txtStartHr.Text = "7" : f.txtStartMin.Text = "04" : f.txtStartSec.Text = startSec
        f.cmbAppr1.Text = "SB"
        f.cmbAppr2.Text = "EB"
        f.cmbNumLanesPerAppr.Text = "2"
        f.lstVehClasses.SetSelected(1, True)
        f.lstVehClasses.SetSelected(4, True)
        f.cmbStudyInterval.Text = interval
    End Sub

    <Fact>
    Public Sub VehicleCountCountsLaneKeysInTheClassRowsAndItsSavedStudyContinuesWithThem()
        Dim f = COUNTPro.My.MyProject.Forms.frmVehCount1a
        Dim dir = StartStudy(f, f.AxVLC, "Vehicle Count CP14", "site.avi")
        PumpUntil(Function() f.frStartTime.Visible)
        PickVehicleStudy(f, "5")
        f.btnStartStudy.PerformClick()
        PlayTo(40)
        ' Interval 2 starts at row 2 * 14 + 1. SB Lane 1 twice (default Class 2), Class 5 then
        ' EB Lane 2, a WB lane (not chosen) that counts nothing.
        Type(f, "119xq")
        f.btnStartStudy.PerformClick()

        Dim sh = f.vaVehCountData_Sheet1
        Assert.Equal("2", sh.Cells(30, 1).Text)
        Assert.Equal("1", sh.Cells(33, 32).Text)
        Assert.Equal("0", sh.Cells(30, 11).Text)

        SaveStudy(f.btnSave, "study.pct")
        ExportToExcel(f.btnExport, Sub(w) CType(w, frmExportVehCount1).btnExportToExcel.PerformClick())
        ' The Data sheet keeps the grid's rows, four columns an approach (EB from 13).
        Assert.Equal("2", XlsCell(dir & "site.avi.xls", 1, 30, 1))
        Assert.Equal("1", XlsCell(dir & "site.avi.xls", 1, 33, 14))
        CloseStudy(f)

        ' Continue the saved study: the form reads its .pct back into the class rows.
        SP.PCTASStudySelected = True
        SP.PCTASFilename = "study.pct"
        TP.bParmsLoaded = False
        f = COUNTPro.My.MyProject.Forms.frmVehCount1a
        CType(f.AxVLC.GetOcx(), AXVLC.VLCPlugin2Class).Clock = Function() ClockMs
        Answering(Sub()
                      f.Show()
                      PumpUntil(Function() f.btnStartStudy.Visible)
                  End Sub)
        sh = f.vaVehCountData_Sheet1
        Assert.Equal("2", sh.Cells(30, 1).Text)
        Assert.Equal("1", sh.Cells(33, 32).Text)
        SP.PCTASStudySelected = False
        CloseStudy(f)
    End Sub

    <Fact>
    Public Sub VehicleCountGridCoversAPartIntervalAtTheEndAndTheDemosHalfHour()
        Dim f = COUNTPro.My.MyProject.Forms.frmVehCount1a
        StartStudy(f, f.AxVLC, "Vehicle Count CP14", "site.avi")
        PumpUntil(Function() f.frStartTime.Visible)
        PickVehicleStudy(f, "1", "10")
        ' 07:04:10 plus 60 s ends at 07:05:10: from the 07:04 grid start, one whole minute and a part.
        Assert.Equal(14 * 2 + 14 + 1, f.vaVehCountData_Sheet1.RowCount)

        gProgramRunMode = 1
        f.cmbStudyInterval.Text = "60"
        Assert.Equal(14 * 2 + 14 + 1, f.vaVehCountData_Sheet1.RowCount)
        f.btnStartStudy.PerformClick()
        Pump(300)
        Type(f, "1")
        Assert.Equal("1", f.vaVehCountData_Sheet1.Cells(16, 1).Text)
        gProgramRunMode = 0
        CloseStudy(f)
    End Sub

    <Fact>
    Public Sub VehicleCountPlaysEveryFileOfAPlaylistAndStopsOnTheLast()
        Dim f = COUNTPro.My.MyProject.Forms.frmVehCount1a
        StartStudy(f, f.AxVLC, "Vehicle Count CP14", "a.avi", "b.avi")
        PumpUntil(Function() f.frStartTime.Visible)
        PickVehicleStudy(f, "5")
        f.btnStartStudy.PerformClick()
        PlayTo(59)
        Assert.Equal(CShort(2), PL.CurVideoNum)
        Assert.Equal("Video 2 of 2", f.lblVideoXofY.Text)
        PlayTo(118)
        Assert.Equal(CShort(2), PL.CurVideoNum)
        Assert.Equal("Start", f.btnStartStudy.Text)
        CloseStudy(f)
    End Sub

End Class
