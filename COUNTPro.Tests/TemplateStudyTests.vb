Imports System.Reflection
Imports NPOI.HSSF.UserModel

' Template studies chosen at the start (frmStartup2Old), the template turn count
' (frmTurnDX1Template with a shipped template file), its .pct and its export (frmExportTurnDX1Template).
Public Class TemplateStudyTests

    ''' <summary>Runs the template choice's Ok and returns the type names of the forms it opens.</summary>
    Private Shared Function FormsOpenedByOk(Optional pick As Action(Of frmStartup2Old) = Nothing) As List(Of String)
        Dim opened As New List(Of String)
        Dim s = COUNTPro.My.MyProject.Forms.frmStartup2Old
        s.Show()
        s.btnTurnCount.PerformClick()
        If pick IsNot Nothing Then pick(s)
        ' A study form is dropped (a tick after its Load's messages are answered) without closing it,
        ' since its FormClosing opens the start screen.
        Answering(Sub() s.btnOk.PerformClick(), Function(f)
                                                   If Not f.GetType().Name.StartsWith("frm") Then Return True
                                                   If opened.Contains(f.GetType().Name) Then f.Dispose() Else opened.Add(f.GetType().Name)
                                                   Return False
                                               End Function)
        Pump(300)
        Return opened
    End Function

    <Fact>
    Public Sub TheChosenTemplateNameOpensItsStudyFormAndTheDefaultOpensThePadTurnCount()
        gProgramRunMode = 0
        gUserOs = 0
        File.Delete(Path.Combine(COUNTPro.My.MyProject.Application.Info.DirectoryPath, "COUNTpro.bin"))
        ReadSystemSettings()

        Assert.Equal("frmTurnCountPad3", FormsOpenedByOk()(0))
        SYS.DataInputMode = cCOUNTpadInput
        Assert.Equal("frmTurnCountPad2", FormsOpenedByOk()(0))

        SYS.TemCPFlexEnabled = True
        Dim opened = FormsOpenedByOk(Sub(s) InvokeClick(s.picTurnCountFlex))
        Assert.Equal("Turn Count CPFlex", SYS.CurrentTemplateName)
        Assert.Equal("frmTurnDX1Template", opened(0))

        SYS.CurrentTemplateName = "Vehicle Count CP14"
        Assert.Equal("frmVehCount1a", FormsOpenedByOk()(0))
    End Sub

    Private Shared Sub InvokeClick(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub TypedKeysCountWhereTheTemplateMapsThemAndTheStudySavesAndExports()
        Dim dir = NewFolder()
        gProgramRunMode = 0
        gUserOs = 0
        ReadSystemSettings()
        SYS.DataInputMode = cXK80CPInput
        SYS.CurrentTemplateName = "Turn Count CPQuattro"
        ' The templates as shipped beside the program (the tests run from a shadow copy).
        SYS.TemplateFilePath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates") & Path.DirectorySeparatorChar
        SYS.PCTASFilePath = dir
        SYS.StudyFilePath = dir
        SYS.SaveTempFileAfterInterval = False
        MakeAvi(dir & "site.avi", 900)
        SP.PCTASStudySelected = False
        SYS.VideoFilePath = dir
        SP.VideoFileFullPath = dir & "site.avi"
        SP.VideoFileName = "site.avi"
        PL.NumFilesInPlaylist = 1
        PL.CurVideoNum = 1
        ReDim PL.FileName(1)
        PL.FileName(1) = SP.VideoFileName
        ClockMs = 0

        Dim f = COUNTPro.My.MyProject.Forms.frmTurnDX1Template
        CType(f.AxVLC.GetOcx(), AXVLC.VLCPlugin2Class).Clock = Function() ClockMs
        f.Show()
        PumpUntil(Function() f.frStartTime.Visible)
        Assert.Empty(Answering(Sub()
                                   ' An hour with a letter after it is not yet a time.
                                   f.txtStartMin.Text = "04" : f.txtStartSec.Text = "30" : f.txtStartHr.Text = "7a"
                                   Assert.False(f.frVideoControls.Visible)
                                   f.txtStartHr.Text = "7"
                               End Sub))
        f.cmbStudyInterval.Text = "5"
        f.chkSB.Checked = True
        f.chkEB.Checked = True
        f.btnStartStudy.PerformClick()
        PlayTo(10)
        ' SB Right twice, EB Thru, Trucks (bank 1) SB Right, Other (bank 3) SB Thru then undone.
        Type(f, "11x[1o2'")
        f.btnStartStudy.PerformClick()

        ' 07:00 to 07:05 is interval 1: rows 4 to 7, one per bank; SB from column 1, EB from 31.
        Dim sh = f.vaTurn2Data_Sheet1
        Assert.Equal("2", sh.Cells(4, 1).Text)
        Assert.Equal("1", sh.Cells(4, 32).Text)
        Assert.Equal("1", sh.Cells(5, 1).Text)
        Assert.Equal("0", sh.Cells(7, 2).Text)

        Dim s As New StudyParameters
        ReadPCTASStudyParms(s, dir & "Temp.pct")
        Assert.Equal(CShort(8), s.StudyType)
        Assert.Equal("Turn Count CPQuattro", s.CurrentTemplate)
        ' The header ends with NumBanks; the grid rows from row NumBanks follow, one a line.
        Dim lines = File.ReadAllLines(dir & "Temp.pct")
        Dim firstData = lines.Length - (sh.RowCount - 4)
        Assert.Equal("4", lines(firstData - 1))
        Assert.Equal("2", lines(firstData).Split(","c)(0))
        ' Save over a longer study file: it holds what Temp.pct holds and nothing of the old file.
        File.WriteAllLines(dir & "study.pct", Enumerable.Repeat("9", 20000))
        Answering(Sub() f.btnSave.PerformClick(), GapStudyTests.SaveAs(dir & "study.pct"))
        Assert.Equal(lines, File.ReadAllLines(dir & "study.pct"))

        ' The export form (what Export opens without the NORLAVEX licence) loads its grid a second
        ' after it opens.
        Dim ex As New frmExportTurnDX1Template
        ex.Show()
        Pump(1500)
        Answering(Sub() ex.btnExportToExcel.PerformClick())
        ex.Close()
        Using x = File.OpenRead(dir & "site.avi.xls")
            Dim data = New HSSFWorkbook(x).GetSheetAt(1)
            ' The data sheet is the study grid one row down, five columns an approach.
            Assert.Equal("2", data.GetRow(5).GetCell(1).ToString())
            Assert.Equal("1", data.GetRow(5).GetCell(17).ToString())
            Assert.Equal("1", data.GetRow(6).GetCell(1).ToString())
        End Using
        ' Closing would open the start screen again (FormClosing); the test only drops the form.
        f.Dispose()
    End Sub

    <Fact>
    Public Sub PlaylistInfoListsEachFileWithItsStartEndAndTheLengthTheShellGives()
        Dim dir = NewFolder()
        gProgramRunMode = 0
        gUserOs = 0
        ReadSystemSettings()
        SYS.TemplateFilePath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates") & Path.DirectorySeparatorChar
        SYS.VideoFilePath = dir
        SP.PCTASStudySelected = False
        SP.VideoFileFullPath = dir & "a.avi"
        SP.VideoFileName = "a.avi"
        ' As the start screen fills the playlist, on a system whose Explorer shows the length.
        gUserOs = cOSIsXP
        PL.NumFilesInPlaylist = 2
        PL.CurVideoNum = 1
        ReDim PL.FileName(2)
        ReDim PL.VideoID(2)
        ReDim PL.VideoLength(2)
        For Each v In {New With {.i = 1, .name = "a.avi", .secs = 300}, New With {.i = 2, .name = "b.avi", .secs = 180}}
            MakeAvi(dir & v.name, v.secs)
            PL.FileName(v.i) = v.name
            PL.VideoLength(v.i) = fnGetDuration(dir & v.name)
            Assert.Equal(v.secs, PL.VideoLength(v.i))
        Next
        gUserOs = 0

        Dim f = COUNTPro.My.MyProject.Forms.frmTurnDX1Template
        f.Show()
        PumpUntil(Function() f.frStartTime.Visible)
        Answering(Sub()
                      f.txtStartHr.Text = "7" : f.txtStartMin.Text = "04" : f.txtStartSec.Text = "30"
                  End Sub)
        Dim rows As New List(Of String)
        Answering(Sub() f.btnPlaylistInfo.PerformClick(), Function(w)
                                                              Dim stats = TryCast(w, frmPlaylistStats)
                                                              If stats Is Nothing OrElse Not stats.vaPlaylistStats.Visible Then Return stats Is Nothing
                                                              Dim sh = stats.vaPlaylistStats.ActiveSheet
                                                              For r = 0 To sh.RowCount - 1
                                                                  rows.Add(String.Join(" ", Enumerable.Range(0, 4).Select(Function(c) sh.Cells(r, c).Text)))
                                                              Next
                                                              Return True
                                                          End Function)
        Assert.Equal({"a.avi 07:04:30 07:09:30 00:05:00", "b.avi 07:09:30 07:12:30 00:03:00"}, rows)
        f.Dispose()
    End Sub

End Class
