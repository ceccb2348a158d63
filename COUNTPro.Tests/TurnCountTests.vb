Imports System.Reflection
Imports NPOI.HSSF.UserModel
Imports PIEHid32Net

' The turn count with typed keys (frmTurnCountPad2) and with the XK-80 keypad
' (frmTurnCountPad3), its .pct study file, and its export (frmExportTurnCountPad).
Public Class TurnCountTests

    ' XK-80 key numbers (fnParseXK80Key): 6 (SB Right, trucks), U (SB Thru, cars), Q (EB Thru, cars), space.
    Private Const KeyOPT1 = 25, KeyAU1 = 32, KeyQ = 4, KeySpace = 28

    ''' <summary>
    ''' Sets SP, SYS and PL as frmStartupCP.SelectVideo does for one video of the given length,
    ''' then shows the study form; returns the messages shown while it loads.
    ''' </summary>
    Private Shared Function OpenStudy(f As Form, dir As String, seconds As Integer, inputMode As Short) As List(Of String)
        gProgramRunMode = 0
        ReadSystemSettings()
        SYS.PCTASFilePath = dir
        SYS.StudyFilePath = dir
        SYS.SaveTempFileAfterInterval = False
        SYS.DataInputMode = inputMode
        MakeAvi(dir & "site.avi", seconds)
        SP = New StudyParameters
        SP.PCTASStudySelected = False
        SP.StudyType = 2
        SYS.VideoFilePath = fnPathName(dir & "site.avi")
        SP.VideoFileFullPath = dir & "site.avi"
        SP.VideoFileName = Path.GetFileName(SP.VideoFileFullPath)
        PL.NumFilesInPlaylist = 1
        PL.CurVideoNum = 1
        ReDim PL.FileName(1)
        PL.FileName(1) = SP.VideoFileName
        ClockMs = 0
        Dim ax = CType(f.Controls.Find("AxVLC1", True)(0), AxAXVLC.AxVLCPlugin2)
        CType(ax.GetOcx(), AXVLC.VLCPlugin2Class).Clock = Function() ClockMs
        Return Answering(Sub() f.Show())
    End Function

    ''' <summary>A typed-key turn count (DataInputMode 1) on a video, started at the given time with the given interval, SB and EB.</summary>
    Private Shared Function StartPad2(dir As String, seconds As Integer, h As String, m As String, s As String, interval As String, Optional fourBanks As Boolean = False) As frmTurnCountPad2
        Dim f = COUNTPro.My.MyProject.Forms.frmTurnCountPad2
        OpenStudy(f, dir, seconds, cCOUNTpadInput)
        f.Timer1.Interval = 100
        PumpUntil(Function() f.frStartTime.Visible)
        f.txtStartHr.Text = h : f.txtStartMin.Text = m : f.txtStartSec.Text = s
        f.cmbStudyInterval.Text = interval
        f.chkSB.Checked = True
        f.chkEB.Checked = True
        f.chkBank34.Checked = fourBanks
        f.btnStartStudy.PerformClick()
        Return f
    End Function

    ''' <summary>The keypad sends a report with these keys down, then one with none.</summary>
    Private Shared Sub Press(pad As PIEDevice, key As Integer)
        Dim report(32) As Byte
        report(3 + key \ 8) = CByte(1 << (key Mod 8))
        pad.InjectReport(report)
        pad.InjectReport(New Byte(32) {})
    End Sub

    Private Shared Function Cell(f As frmTurnCountPad2, row As Integer, col As Integer) As String
        Return f.vaTurn2Data_Sheet1.Cells(row, col).Text
    End Function

    ''' <summary>Closes a study form; it opens the start screen, which is closed once its start-up checks have run.</summary>
    Private Shared Sub CloseStudy(f As Form)
        Answering(Sub() f.Close(), AddressOf CloseStartScreen)
    End Sub

    ''' <summary>Answers the save dialog with the file name; closes other windows.</summary>
    Private Shared Function SaveAs(d As Form, name As String) As Boolean
        If d.GetType().Name <> "DialogForm" Then Return True
        d.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = name
        d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
        Return False
    End Function

    <Fact>
    Public Sub TypedKeysCountIntoTheirCellsAndTheSavedStudyReadsBack()
        Dim dir = NewFolder()
        Dim f = StartPad2(dir, 900, "7", "04", "30", "5")
        Try
            PlayTo(10)
            Type(f, "667TQ")
            f.btnStartStudy.PerformClick()
            ' 2 banks: row 2 Trucks and row 3 Cars+ of 07:00; T (SB peds) is off.
            Assert.Equal({"2", "1", "", "1"}, {Cell(f, 2, 2), Cell(f, 2, 3), Cell(f, 3, 1), Cell(f, 3, 33)})
            Answering(Sub() f.btnSave.PerformClick(), Function(d) SaveAs(d, "study.pct"))
        Finally
            CloseStudy(f)
        End Try

        Dim s2 As New StudyParameters
        ReadPCTASStudyParms(s2, dir & "study.pct")
        Assert.Equal(CShort(2), s2.StudyType)
        Assert.Equal(CShort(5), s2.Interval)
        Assert.Equal("site.avi", s2.VideoFileName)
        Assert.Equal("07:04:30", Format(s2.StartTime, "HH:mm:ss"))
        Assert.Equal("07:00", Format(s2.GridStartTime, "HH:mm"))
        Assert.True(s2.SBSelected And s2.EBSelected And Not s2.NBSelected)
        ' Data lines follow the 39 header lines: rows 2 on, columns 1 on.
        Dim lines = File.ReadAllLines(dir & "study.pct")
        Assert.Equal("2,1", String.Join(",", lines(39).Split(","c).Skip(1).Take(2)))
        Assert.Equal("1", lines(40).Split(","c)(32))
    End Sub

    <Fact>
    Public Sub KeypadReportsBehindTheDongleCheckCountIntoTheirCells()
        Dim dir = NewFolder()
        Dim other = PIEDevice.Attach(pid:=1090)
        Dim pad = PIEDevice.Attach()
        Dim f = COUNTPro.My.MyProject.Forms.frmTurnCountPad3
        Try
            Dim shown = OpenStudy(f, dir, 900, cXK80CPInput)
            ' The dongle check failed: the form stopped at its message, before its timer.
            Assert.NotEmpty(shown)
            Assert.False(f.Timer1.Enabled)
            ' Behind the dongle check, as the form goes on after it:
            f.Enumerate()
            f.SetCallback()
            f.Timer1.Interval = 100
            f.Timer1.Enabled = True
            PumpUntil(Function() f.frStartTime.Visible)
            f.txtStartHr.Text = "7" : f.txtStartMin.Text = "00" : f.txtStartSec.Text = "00"
            f.cmbStudyInterval.Text = "15"
            f.chkSB.Checked = True
            f.chkEB.Checked = True
            Press(pad, KeySpace)
            PlayTo(5)
            Press(pad, KeyOPT1)
            Press(pad, KeyAU1)
            ' The library calls back from a thread of its own.
            Dim t As New Threading.Thread(Sub() Press(pad, KeyQ))
            t.Start()
            PumpUntil(Function() Not t.IsAlive)
            Press(pad, KeySpace)
            Dim sh = f.vaTurn2Data_Sheet1
            Assert.Equal({"1", "1", "1"}, {sh.Cells(2, 2).Text, sh.Cells(3, 3).Text, sh.Cells(3, 33).Text})
            Assert.True(File.Exists(dir & "Temp.pct"))
            Assert.Equal(2, pad.InjectReport(New Byte() {0, 1}))
        Finally
            CloseStudy(f)
        End Try
        ' Exit closed the keypad the form had selected.
        Assert.Equal(1, pad.InjectReport(New Byte() {0, 2}))
        pad.Detach()
        other.Detach()
    End Sub

    <Fact>
    Public Sub ExportWritesTheCountedNumbersToTheXlsAndTheUtdfCsv()
        Dim dir = NewFolder()
        Dim f = StartPad2(dir, 1800, "7", "00", "00", "15")
        Try
            PlayTo(10)
            Type(f, "666YQ")
            PlayTo(16 * 60)
            Type(f, "6")
            f.btnStartStudy.PerformClick()
            ' Behind the licence check: the test's own run mode.
            gProgramRunMode = 0
            Answering(Sub() f.btnExport.PerformClick(),
                      Function(d)
                          Dim ex = TryCast(d, frmExportTurnCountPad)
                          If ex Is Nothing Then Return True
                          If ex.lblStatus.Text <> "Data ready for export." Then Return False
                          Return Later(ex, Sub()
                                               ex.txtExportHour.Text = "07:00"
                                               ex.btnExportToExcel.PerformClick()
                                               ex.btnExport2UTDF.PerformClick()
                                               ex.btnExit.PerformClick()
                                           End Sub)
                      End Function)
        Finally
            CloseStudy(f)
        End Try

        Using xls = File.OpenRead(dir & "site.xls")
            Dim book As New HSSFWorkbook(xls)
            Assert.Equal({"Study Info", "Cars", "Trucks", "Bank3", "Bank4"}, Enumerable.Range(0, book.NumberOfSheets).Select(Function(i) book.GetSheetName(i)))
            Dim text = Function(sheet As String, r As Integer, c As Integer) book.GetSheet(sheet).GetRow(r).GetCell(c).ToString()
            ' Row 1 is 07:00, row 2 07:15; SB Right is column 2, EB Thru column 18.
            Assert.Equal({"07:00", "3", "1"}, {text("Trucks", 1, 0), text("Trucks", 1, 2), text("Trucks", 2, 2)})
            Assert.Equal({"1", "1"}, {text("Cars", 1, 2), text("Cars", 1, 18)})
        End Using
        ' The hour from 07:00, cars and trucks together: SBR (field 8) and EBT (field 10).
        Dim utdf = File.ReadAllText(dir & "site.csv").Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim fields = utdf(3).Split(","c)
        Assert.Equal({"07:00", "5", "1"}, {fields(1), fields(8), fields(10)})
    End Sub

    <Fact>
    Public Sub StudyOptionsShowOnlyForAStartTimeOfTheDay()
        Dim f = COUNTPro.My.MyProject.Forms.frmTurnCountPad2
        OpenStudy(f, NewFolder(), 900, cCOUNTpadInput)
        Try
            PumpUntil(Function() f.frStartTime.Visible)
            f.txtStartMin.Text = "00" : f.txtStartSec.Text = "00"
            f.txtStartHr.Text = "24"
            Assert.False(f.frTurnData.Visible)
            f.txtStartHr.Text = "23"
            Assert.True(f.frTurnData.Visible)
        Finally
            CloseStudy(f)
        End Try
    End Sub

    <Fact>
    Public Sub IntervalNumberComesFromTheClockUpToTheLastIntervalOfTheVideo()
        Dim f = StartPad2(NewFolder(), 900, "7", "04", "30", "5")
        Try
            ' 07:04:30 starts the grid at 07:00; the video runs to 07:19:30.
            PlayTo(29)
            Type(f, "6")
            PlayTo(31)
            Type(f, "66")
            PlayTo(880)
            Type(f, "666")
            Assert.Equal({"07:00", "1", "07:05", "2", "07:15", "3"},
                         {Cell(f, 2, 0), Cell(f, 2, 2), Cell(f, 4, 0), Cell(f, 4, 2), Cell(f, 8, 0), Cell(f, 8, 2)})
        Finally
            CloseStudy(f)
        End Try
    End Sub

    <Fact>
    Public Sub UndoTakesBackTheLastCountOnceInItsOwnBank()
        Dim f = StartPad2(NewFolder(), 900, "7", "00", "00", "15", fourBanks:=True)
        Try
            PlayTo(5)
            ' 4 banks: rows 4 Bank 4, 5 Bank 3, 6 Trucks, 7 Cars+ of 07:00.
            Type(f, "66]]")
            Assert.Equal("1", Cell(f, 6, 2))
            Type(f, "[6]")
            Type(f, "Q]")
            Assert.Equal({"0", "1", "0"}, {Cell(f, 4, 2), Cell(f, 6, 2), Cell(f, 7, 33)})
        Finally
            CloseStudy(f)
        End Try
    End Sub

    <Fact>
    Public Sub UpperBankTakesOnlyTheNextKey()
        Dim f = StartPad2(NewFolder(), 900, "7", "00", "00", "15", fourBanks:=True)
        Try
            PlayTo(5)
            Type(f, "[6[Y6Y")
            Assert.Equal({"Bank 4", "Bank 3", "Trucks", "Cars+"}, {Cell(f, 0, 0), Cell(f, 1, 0), Cell(f, 2, 0), Cell(f, 3, 0)})
            Assert.Equal({"1", "1", "1", "1"}, {Cell(f, 4, 2), Cell(f, 5, 2), Cell(f, 6, 2), Cell(f, 7, 2)})
        Finally
            CloseStudy(f)
        End Try
    End Sub

    <Fact>
    Public Sub SpeedPauseAndSeekActOnTheClockAndTheEndOfTheVideoEndsTheStudy()
        Dim f = StartPad2(NewFolder(), 60, "7", "00", "00", "5")
        Try
            Assert.Equal("00:01:00", f.lblDuration.Text)
            PlayTo(10)
            Assert.Equal({"07:00:10", "10"}, {f.lblVideoTime.Text, CStr(f.sldrVideo.Value)})
            ' + raises the rate by 0.5x: ten more seconds of wall time play fifteen of video.
            Type(f, "+")
            PlayTo(20)
            Assert.Equal({"1.5x", "07:00:25"}, {f.txtPlaybackSpeed.Text, f.lblVideoTime.Text})
            ' Space pauses: the clock stands still; after the seek, space plays on from there, slowed to 1x by -.
            Type(f, " ")
            PlayTo(30)
            Assert.Equal("07:00:25", f.lblVideoTime.Text)
            f.txtSetCurPos.Text = "07:00:40"
            f.btnSetCurPos.PerformClick()
            Assert.Equal(40, f.sldrVideo.Value)
            Type(f, "- ")
            PlayTo(38)
            Assert.Equal("07:00:48", f.lblVideoTime.Text)
            ' Within 3 seconds of the end the study stops.
            PlayTo(48)
            Assert.Equal({"Start", "PLAY", "True"}, {f.btnStartStudy.Text, f.btnPlayPause.Text, CStr(f.btnSave.Visible)})
        Finally
            CloseStudy(f)
        End Try
    End Sub

    <Fact>
    Public Sub SeekTakesATimeAfterMidnightInAStudyThatRunsPastIt()
        Dim f = StartPad2(NewFolder(), 1800, "23", "50", "00", "15")
        Try
            PlayTo(5)
            ' 23:50:00 to 00:20:00, grid from 23:45: 00:16:00 is 1560 s in, in the third interval (00:15).
            f.txtSetCurPos.Text = "00:16:00"
            Assert.Empty(Answering(Sub() f.btnSetCurPos.PerformClick()))
            Assert.Equal(1560, f.sldrVideo.Value)
            Assert.Equal(2 * SP.NumBanks, f.vaTurn2Data.GetViewportTopRow(0))
        Finally
            CloseStudy(f)
        End Try
    End Sub

End Class
