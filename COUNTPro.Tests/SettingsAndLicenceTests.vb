' The settings file COUNTpro.bin, the licence check and the study file header.
Public Class SettingsAndLicenceTests

    ' The program keeps COUNTpro.bin in its own application folder on an unknown OS.
    Private ReadOnly BinPath As String = Path.Combine(COUNTPro.My.MyProject.Application.Info.DirectoryPath, "COUNTpro.bin")

    <Fact>
    Public Sub MissingSettingsFileGetsDefaultsWrittenAndSavedSettingsReadBack()
        ' The program's globals are shared between tests, so the OS setting is reset in case an
        ' earlier test changed it.
        gUserOs = 0
        ' The settings file and the study folders are removed so that ReadSystemSettings takes its
        ' missing-file path and must create them itself; leftovers from earlier runs would
        ' otherwise let the checks below pass.
        File.Delete(BinPath)
        ' The study folders the defaults name beside the program, made by the first start.
        Dim Folders = {"COUNTpro Files", "Study Files", "Videos"}.Select(Function(d) Path.Combine(Path.GetDirectoryName(BinPath), d))
        For Each d In Folders
            If Directory.Exists(d) Then Directory.Delete(d, True)
        Next
        ReadSystemSettings()
        Assert.True(File.Exists(BinPath))
        Assert.Equal(CInt(cXK80CPInput), SYS.DataInputMode)
        Assert.Equal("Report Title 1", SYS.ReportTitle1)
        For Each d In Folders
            Assert.True(Directory.Exists(d))
        Next

        SYS.VideoFilePath = "/videos/site 4/"
        SYS.DataInputMode = cCOUNTpadInput
        SYS.CurrentTemplateName = "Turn Count CPLite"
        SYS.TemCPLiteEnabled = True
        SYS.VideoAspectRatio = 1.78
        SYS.DateFormat = "DD/MM/YY"
        SaveSystemSettings()
        ' Clearing SYS means the values checked below can only come from the file that was saved,
        ' not from memory.
        SYS = Nothing
        ReadSystemSettings()

        Assert.Equal("/videos/site 4/", SYS.VideoFilePath)
        Assert.Equal(CInt(cCOUNTpadInput), SYS.DataInputMode)
        Assert.Equal("Turn Count CPLite", SYS.CurrentTemplateName)
        Assert.True(SYS.TemCPLiteEnabled)
        ' The third argument compares to three decimal places, so the double read back need not
        ' match exactly.
        Assert.Equal(1.78, SYS.VideoAspectRatio, 3)
        Assert.Equal("DD/MM/YY", SYS.DateFormat)

        ' Preferences with a blank screen width say so and stay open.
        Dim p = COUNTPro.My.MyProject.Forms.frmPreferences2
        p.Show()
        p.txtScreenWidth.Text = ""
        ' Answering closes and returns any modal message the click raises, so a non-empty list
        ' means the blank width was reported.
        Assert.NotEmpty(Answering(Sub() p.btnOk.PerformClick()))
        Assert.True(p.Visible)
        p.Dispose()
        ' The saved file is removed so later tests start again from the defaults.
        File.Delete(BinPath)
    End Sub

    ''' <summary>A serial in the code's own form: checksum of characters 4 to 20 in front.</summary>
    Private Shared Function WithChecksum(body17 As String) As String
        ' Three placeholder characters stand in for the checksum, so the body sits at positions 4
        ' to 20 of a full 20-character serial.
        Dim s = "000" & body17
        Dim sum = 0
        For i = 4 To 20
            ' Each character code is weighted by its position.
            sum += Asc(Mid(s, i, 1)) * i
        Next
        ' Only the low 12 bits are kept, as three hex digits: a sum of 4097 gives "001".
        Return Hex(sum And 4095).PadLeft(3, "0"c) & body17
    End Function

    <Fact>
    Public Sub SerialIsValidOnlyWithItsChecksumAndProductCode()
        Dim good = WithChecksum("6ABCDEFGH2D4F0000")
        Assert.True(fnValidateSerial(good))
        Assert.True(fnValidateSerial(Mid(good, 1, 4) & "-" & Mid(good, 5, 4) & "-" & Mid(good, 9, 4) & "-" & Mid(good, 13, 4) & "-" & Mid(good, 17, 4)))
        ' Characters 13 to 16 of the serial are read in hexadecimal and become the expiry date as
        ' an OLE Automation day number.
        Assert.Equal(Date.FromOADate(&H2D4F), gdExpireDate)

        ' The first checksum digit is swapped for a different one, so the sum can no longer match.
        Dim wrongSum = If(Left(good, 1) = "F", "E", "F") & Mid(good, 2)
        Assert.False(fnValidateSerial(wrongSum))
        Assert.False(fnValidateSerial("DEMO-DEMO-DEMO-DEMO-DEMO"))
        Assert.False(fnValidateSerial(WithChecksum("6ABCDEFGH2D4F3007")))   ' beta OEM code

        ' result starts as True, so False shows that the call itself returned False.
        Dim result As Boolean = True
        Dim shown = Answering(Sub() result = fnValidateSerial(WithChecksum("2ABCDEFGH2D4F0000")))
        Assert.False(result)
        Assert.Contains(shown, Function(s) s.StartsWith("Wrong Serial Number"))
    End Sub

    <Fact>
    Public Sub Version12StudyHeaderReadsBack()
        Dim f = NewFolder() & "study.pct"
        ' The header is a version 1.2 study file, with one value on each line.
        File.WriteAllLines(f, {"1.2", "/videos/", "2", "a.avi", "b.avi", "2",
            "06/15/26", "07:00:00", "3600", "1.5", "2.0", "07:10:00",
            "2", "15", "4", "None",
            "True", "False", "True", "True", "False", "False", "False", "False",
            "True", "True", "False", "False", "False", "False", "False", "False",
            "Turn Count CountPad", "True", "False", "True",
            "06/15/2026 07:00:00", "40", "10", "4", "1,2,3,"})
        Dim s As New StudyParameters
        ReadPCTASStudyParms(s, f)
        Assert.Equal("1.2", s.PCTVersion)
        Assert.Equal("b.avi", s.VideoFileName)
        Assert.Equal(3600, s.VideoDuration)
        Assert.Equal(CShort(2), s.StudyType)
        Assert.Equal(CShort(15), s.Interval)
        Assert.True(s.NBSelected)
        Assert.False(s.SBSelected)
        Assert.True(s.Bank2Selected)
        Assert.Equal("Turn Count CountPad", s.CurrentTemplate)
        Assert.True(s.PedsSelected)
        Assert.Equal(New Date(2026, 6, 15, 7, 0, 0), s.GridStartTime)
    End Sub

End Class
