Imports NPOI.HSSF.UserModel
Imports PIEHid32Net

' The gap study with the XK-80 keypad (frmGapStudyCP), its .pct study file, its
' export (frmExportGapStudy) and its report (frmReportOptions, frmReportGapStudy1).
Public Class GapStudyTests

    ' XK-80 key numbers (fnParseXK80Key): gap and count keys of NB and SB.
    Private Const NBGap = 38, NBCount = 39, SBGap = 33, SBCount = 32

    ''' <summary>
    ''' Starts a gap study on a video of the given length as frmStartupCP leaves SP for it, with
    ''' an XK-80 attached: the form's dongle check fails (its message box is returned), and the test
    ''' goes on behind it as the form would: Enumerate, SetCallback, Timer1. Then the start time
    ''' 07:00:00, interval 15 and the given approaches.
    ''' </summary>
    Private Shared Function OpenGapStudy(dir As String, seconds As Integer, approaches As CheckBox(), ByRef messages As List(Of String)) As frmGapStudyCP
        gProgramRunMode = 0
        ReadSystemSettings()
        SYS.PCTASFilePath = dir
        SYS.StudyFilePath = dir
        SYS.SaveTempFileAfterInterval = False
        gbEnableReports = True
        MakeAvi(dir & "site.avi", seconds)
        SP = New StudyParameters
        SP.PCTASStudySelected = False
        SP.StudyType = 22
        SYS.VideoFilePath = fnPathName(dir & "site.avi")
        SP.VideoFileFullPath = dir & "site.avi"
        SP.VideoFileName = Path.GetFileName(SP.VideoFileFullPath)
        PL.NumFilesInPlaylist = 1
        PL.CurVideoNum = 1
        ReDim PL.FileName(1)
        PL.FileName(1) = SP.VideoFileName

        Dim f = COUNTPro.My.MyProject.Forms.frmGapStudyCP
        ClockMs = 0
        CType(f.AxVLC1.GetOcx(), AXVLC.VLCPlugin2Class).Clock = Function() ClockMs
        messages = Answering(Sub() f.Show())
        Assert.False(f.Timer1.Enabled)   ' the failed check stops the form before its timer
        ' Behind the dongle check:
        f.Enumerate()
        f.SetCallback()
        f.Timer1.Interval = 100
        f.Timer1.Enabled = True
        PumpUntil(Function() f.frStartTime.Visible)
        f.txtStartHr.Text = "7" : f.txtStartMin.Text = "00" : f.txtStartSec.Text = "00"
        f.cmbStudyInterval.Text = "15"
        For Each chk In approaches
            f.Controls.Find(chk.Name, True).OfType(Of CheckBox)().First().Checked = True
        Next
        Return f
    End Function

    ''' <summary>The keypad sends a report with these keys down (bit key Mod 8 of byte 3 + key \ 8).</summary>
    Private Shared Sub Keys(pad As PIEDevice, ParamArray down As Integer())
        Dim report(32) As Byte
        For Each k In down
            report(3 + k \ 8) = report(3 + k \ 8) Or CByte(1 << (k Mod 8))
        Next
        pad.InjectReport(report)
    End Sub

    ''' <summary>Holds a gap key from second <paramref name="from"/> of the video for <paramref name="seconds"/> seconds.</summary>
    Private Shared Sub Gap(pad As PIEDevice, key As Integer, from As Integer, seconds As Integer)
        ClockMs = from * 1000
        Keys(pad, key)
        ClockMs = (from + seconds) * 1000
        Keys(pad)
    End Sub

    Private Shared Sub Count(pad As PIEDevice, key As Integer, times As Integer)
        For i = 1 To times
            Keys(pad, key)
            Keys(pad)
        Next
    End Sub

    ''' <summary>The non-empty values of columns 1 to 18 as "column:value", e.g. "1:3 2:2 4:1".</summary>
    Private Shared Function NonEmpty(values As Func(Of Integer, String)) As String
        Return String.Join(" ", Enumerable.Range(1, 18).Where(Function(c) values(c) <> "").Select(Function(c) c & ":" & values(c)))
    End Function

    ''' <summary>Answers the study's Save dialog with this file (and OK to replacing it and to other messages).</summary>
    Friend Shared Function SaveAs(file As String) As Func(Of Form, Boolean)
        Return Function(d)
                   Dim all = Descendants(d).ToList()
                   Dim yes = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes" OrElse b.Text = "OK")
                   If yes IsNot Nothing Then d.BeginInvoke(Sub() yes.PerformClick()) : Return False
                   Dim name = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                   Dim save = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                   If name Is Nothing OrElse save Is Nothing Then Return True
                   If d.Tag Is "typed" Then Return False
                   d.Tag = "typed"
                   name.Text = Path.GetFileName(file)
                   d.BeginInvoke(Sub() save.PerformClick())
                   Return False
               End Function
    End Function

    Private Shared Iterator Function Descendants(c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each d In Descendants(k)
                Yield d
            Next
        Next
    End Function

    <Fact>
    Public Sub GapStudyCountsSavesExportsAndReportsTheGaps()
        PIEDevice.DetachAll()
        Dim pad = PIEDevice.Attach()
        Dim dir = NewFolder()
        Dim messages As List(Of String) = Nothing
        Dim f = OpenGapStudy(dir, 1800, {New CheckBox With {.Name = "chkNB"}, New CheckBox With {.Name = "chkSB"}}, messages)
        Try
            Assert.NotEmpty(messages)     ' "Problem Checking COUNTpad 2."
            f.btnStartStudy.PerformClick()
            ' Interval 1 (07:00): NB gaps of 5 s and 40 s and 3 vehicles; SB a gap of 2 s and 1 vehicle.
            Gap(pad, NBGap, 10, 5)
            Gap(pad, NBGap, 20, 40)
            Gap(pad, SBGap, 70, 2)
            Count(pad, NBCount, 3)
            Count(pad, SBCount, 1)
            ' The EB gap key, EB not being checked, tallies nothing.
            Gap(pad, 12, 100, 5)
            f.btnStartStudy.PerformClick()
            Dim sh = f.vaGapData.ActiveSheet
            ' Columns: 1 vehicles, 2 gap total, 3 "2 - 4", 4 "4 - 6", ... 18 "32+".
            Assert.Equal("07:00", sh.Cells(4, 0).Text)
            Assert.Equal("1:3 2:2 4:1 18:1", NonEmpty(Function(c) sh.Cells(4, c).Text))
            Assert.Equal("1:1 2:1 3:1", NonEmpty(Function(c) sh.Cells(6, c).Text))

            ' A save over a longer file leaves nothing of it behind.
            File.WriteAllText(dir & "site.pct", New String("x"c, 20000))
            Dim seen = Answering(Sub() f.btnSave.PerformClick(), SaveAs(dir & "site.pct"))
            Dim lines = File.ReadAllLines(dir & "site.pct")
            ' 39 lines of study parameters, then one line per grid row from row 4 (2 intervals).
            Assert.Equal(39 + 2 * 4, lines.Length)
            Assert.Equal("22", lines(11))
            Assert.Equal("1:3 2:2 4:1 18:1", NonEmpty(Function(c) lines(39).Split(","c)(c - 1)))
            Assert.Equal("1:1 2:1 3:1", NonEmpty(Function(c) lines(41).Split(","c)(c - 1)))

            ' Export: Sheet1 holds the visible rows (NB and SB) of the grid.
            Dim export = COUNTPro.My.MyProject.Forms.frmExportGapStudy
            export.Show()
            PumpUntil(Function() export.lblStatus.Text.StartsWith("Data ready"))
            seen = Answering(Sub() export.btnExportToExcel.PerformClick())
            export.Close() : export.Dispose()
            Assert.NotEmpty(seen)         ' "Excel file exported successfully."
            Dim xls As List(Of String)
            Using s = File.OpenRead(dir & "site.xls")
                Dim wb As New HSSFWorkbook(s)
                Dim sheet = wb.GetSheetAt(0)
                Dim fmt As New NPOI.SS.UserModel.DataFormatter()
                xls = Enumerable.Range(0, sheet.LastRowNum + 1).Select(Function(r) sheet.GetRow(r)).Where(Function(r) r IsNot Nothing) _
                    .Select(Function(r) NonEmpty(Function(c) fmt.FormatCellValue(r.GetCell(c)))).ToList()
            End Using
            Assert.Contains("1:3 2:2 4:1 18:1", xls)
            Assert.Contains("1:1 2:1 3:1", xls)

            ' Report: frmReportOptions on the saved study as btnReport leaves SP, then the gap report.
            SP.ReportModeSelected = True
            SP.ReturnFormMode = 0
            Dim o = COUNTPro.My.MyProject.Forms.frmReportOptions
            o.Show()
            PumpUntil(Function() o.btnGenerateReport.Visible, 10000)
            Dim names As New List(Of String), totals As New List(Of String)
            Answering(Sub() o.btnGenerateReport.PerformClick(),
                      Function(d)
                          Dim g = TryCast(d, frmReportGapStudy1)
                          If g Is Nothing Then Return True
                          If g.C1PrintDocument1.PageCount = 0 Then Return False
                          Dim tbl = g.C1PrintDocument1.Body.Children.OfType(Of C1.C1Preview.RenderTable)().Last()
                          names.Add(tbl.Cells(1, 0).Text) : names.Add(tbl.Cells(2, 0).Text)
                          For r = 0 To tbl.Rows.Count - 1
                              If tbl.Cells(r, 0).Text = "Grand Total" Then
                                  totals.Add(NonEmpty(Function(c) tbl.Cells(r, c).Text))
                                  totals.Add(NonEmpty(Function(c) tbl.Cells(r + 1, c).Text))
                              End If
                          Next
                          Return True
                      End Function)
            o.Close() : o.Dispose()
            Assert.Equal({"NB", "SB"}, names)
            Assert.Equal({"1:3 2:2 4:1 18:1", "1:1 2:1 3:1"}, totals)
        Finally
            ' Disposed rather than closed: closing returns to the start screen (FormClosing).
            f.Dispose()
            pad.Detach()
        End Try
    End Sub

End Class
