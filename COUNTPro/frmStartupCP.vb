Imports System.IO

Public Class frmStartupCP

    Private gbVideoSelected As Boolean
    Private gbFieldStudySelected As Boolean

    Private gsSerialNumber As String


    Private Sub frmStartupCP_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim iScreenWidth As Integer, iScreenHeight As Integer
        Dim iFormWidth As Integer, iFormHeight As Integer
        Dim iLeft As Integer, iTop As Integer
        Dim iScreens As Integer
        Dim sScreenNames() As String
        Dim curScreen As Screen
        Dim screenResolution As Integer

        ' Try to center form on main screen
        curScreen = Screen.PrimaryScreen
        iScreenWidth = curScreen.Bounds.Width
        iScreenHeight = curScreen.Bounds.Height

        ' Try to center form
        iFormWidth = Me.Width
        iFormHeight = Me.Height

        ' Example: a 1920-wide screen and a 1024-wide form give (1920 - 1024) / 2 = 448. A form
        ' larger than the screen gives a negative offset.
        iLeft = (iScreenWidth - iFormWidth) / 2
        iTop = (iScreenHeight - iFormHeight) / 2

        ' The form is shown inside Load so it can be placed now. StartPosition becomes Manual so
        ' the Location set next is honoured.
        Me.Show()
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = curScreen.Bounds.Location + New Point(iLeft, iTop)

        ' Check serial number
        CheckSerialNumber()

        ' The checks are delayed until the form has been shown, so their message boxes appear over
        ' a visible window.
        Timer1.Interval = 500
        Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        Dim sMsg As String
        Dim sError1 As String, sError2 As String, sError3 As String, s4 As String
        Dim lHasBlueScreenProblem As Long
        Dim lOkToContinue As Boolean
        Dim msg As String
        Dim vResp As MsgBoxResult
        Dim lResp As Long


        ' The timer is disabled first so the checks run once. A WinForms timer keeps ticking while
        ' a message box is open, and without this the checks would repeat.
        Timer1.Enabled = False

        Text = "COUNTpro [Ver " & My.Application.Info.Version.Major & "." & _
            My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "] Startup Options"

        ' If OS is XP, check for possible buescreen problem
        If gUserOs = cOSIsXP Then
            ' The flag starts False. If the registry read fails, the catch leaves it False and the
            ' program ends.
            CheckForBlueScreenProblem(lOkToContinue)

            If lOkToContinue = False Then
                End
            End If
        End If

        '  Check for VLC
        If fnIsVLCInstalled() = False Then
            sError1 = "The proper VLC program does not appear to be installed on this computer."
            sError2 = "Please install VLC before continuing."
            sError3 = "Press Ok to quit. Press Cancel to ignore this message and continue."

            msg = sError1 & vbCrLf & sError2 & vbCrLf & sError3
            ' Ok quits the program and Cancel carries on without VLC.
            vResp = MsgBox(msg, MsgBoxStyle.OkCancel)

            If vResp = MsgBoxResult.Ok Then
                End
            End If
        End If

    End Sub

    Private Function fnIsVLCInstalled() As Boolean
        Dim bFileExists As Boolean
        Dim sFileName As String

        sFileName = ""

        ' On 64-bit Windows only the copy under Program Files (x86) makes this return True. A copy
        ' under Program Files returns False before that path is tried.
        If gbOSIs64Bit = False Then
            sFileName = "C:\Program Files\VideoLAN\VLC\vlc.exe"
            bFileExists = File.Exists(sFileName)

            If bFileExists Then
                Return True
            End If
        Else
            sFileName = "C:\Program Files\VideoLAN\VLC\vlc.exe"
            bFileExists = File.Exists(sFileName)

            If bFileExists Then
                Return False
            End If

            sFileName = "C:\Program Files (x86)\VideoLAN\VLC\vlc.exe"
            bFileExists = File.Exists(sFileName)

            If bFileExists Then
                Return True
            End If
        End If
        Return (False)

    End Function

    Private Sub CheckForBlueScreenProblem(ByRef bOkToContinue As Boolean)
        Dim sKeyValue As String, iKeyValue As Short
        Dim sMsg As String
        Dim sError1 As String, sError2 As String, sError3 As String, s4 As String
        Dim vResp As MsgBoxResult

        Try

            ' A missing value returns the default "0". A missing key returns Nothing, which CInt
            ' turns into 0. Text that is not a number goes to the catch.
            sKeyValue = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\IMM", _
                "LoadIMM", "0")

            iKeyValue = CInt(sKeyValue)

            ' Only a value of exactly 1 stops the program.
            If iKeyValue = 1 Then
                ' Seems that the BIOS problem of displaying Blue Screen in Win XP may have been solved by the MS
                ' Patch referred in the system092307.reg (or .xml) file. This registy key will indicate if that 
                ' Patch has been applied. 

                ' As of now, 12/4/07 COUNTpro can be used in this case, but we should try to get user to edit the
                ' registry.

                ' Check to see if the MS Patch KB921883 has been applied. (Files should have been securely copied into
                ' the C:\windows\system32 directory, but can't check that easily (and if files were copied and overwritten,
                ' the old files are not backed up, so can't register them.)


                sError1 = "There is a potentially serious problem detected that may cause the"
                sError2 = "computer to crash after viewing a video."
                sError3 = "A setting in the registry should be edited to avoid this problem."

                s4 = "Contact Technical Support for more details."

                sMsg = sError1 & vbCrLf & sError2 & vbCrLf & sError3 & vbCrLf & s4
                vResp = MsgBox(sMsg)

                bOkToContinue = False
            Else
                bOkToContinue = True
            End If

        Catch ex As Exception

            MsgBox(Err.Description)

        End Try

    End Sub

    ''' <summary>
    ''' The order matters. ShowLicenseInfo loads gsSerialNumber before it is validated, and demo
    ''' mode is applied before the expiry and run-mode checks read the serial.
    ''' </summary>
    Private Sub CheckSerialNumber()
        Dim sMsg As String
        Dim sName As String, sCompany As String, sSerial As String
        Dim sAppStart As String, sAppEnd As String
        Dim gOkay As Boolean, sBoxNum As String
        Dim iVal As Short, vResp As MsgBoxResult


        ' Populate the license information from the registry
        ShowLicenseInfo()

        ' Determine if it matches the hard-wired serial numbers/BOXIDs
        gOkay = fnValidateSerial(gsSerialNumber)

        ' If there is not a match in the list, then put program into Demo mode
        If gOkay = False Then
            ' The form is hidden while the message shows and shown again afterwards.
            Me.Hide()

            vResp = MsgBox("Demo Mode is enabled for this copy of COUNTpro.", MsgBoxStyle.Critical, "Demo Mode Enabled")
            gsSerialNumber = "DEMO-DEMO-DEMO-DEMO-DEMO"
            lblSerial.Text = "...-DEMO"
            ' The demo serial is written back to the registry, so later starts read it and also
            ' run in demo mode.
            SaveSetting("COUNTpro", "Registration", "Serial", gsSerialNumber)
            gProgramRunMode = 1
            Me.Show()
        End If

        ' Check for Demo mode (which is permanently enabled if box serial#ends in 4 digits over 7999.
        If Val(Mid(gsSerialNumber, 21, 4)) > 7999 Then
            ' A result of 0 means the license expires today and is still accepted. The value goes
            ' negative only once the expiry date has passed.
            iVal = DateDiff("d", Now, gdExpireDate)
            If iVal < 0 Then
                lblExpires.ForeColor = Color.LightPink
                lblExpires.Text = "The license has expired."

                Me.Hide()
                vResp = MsgBox("The license for this rental/evaluation software has expired. If you need an extension, contact PriraRel, Inc. at 800-555-0142.", MsgBoxStyle.Critical, "")
                Me.Show()

                gsSerialNumber = "DEMO-DEMO-DEMO-DEMO-DEMO"
                lblSerial.Text = "...-DEMO"
                SaveSetting("COUNTpro", "Registration", "Serial", gsSerialNumber)
                gProgramRunMode = 1
            Else
                lblExpires.Text = "This license expires in " & iVal & " days."
            End If
        Else
            lblExpires.Text = "Never"
        End If

        ' This runs after the expiry check. An expired serial has already been replaced by the
        ' demo serial, so it reads 0 here and stays in mode 1.
        If Val(Mid(gsSerialNumber, 21, 4)) > 8999 Then
            ' Enable full motion playback
            gProgramRunMode = 2
        End If

    End Sub

    Private Sub ShowLicenseInfo()

        ' Get license info from the system registry
        lblName.Text = GetSetting("COUNTpro", "Registration", "Name", "")
        lblCompany.Text = GetSetting("COUNTpro", "Registration", "Company", "")
        gsSerialNumber = GetSetting("COUNTpro", "Registration", "Serial", "")

        ' Only the last group of the serial is displayed.
        lblSerial.Text = "...-" & Mid(gsSerialNumber, 21, 4)

    End Sub

    ''' <summary>
    ''' This picks one or more videos for the study type already set in SP.StudyType, fills SP and
    ''' the playlist, and then opens that study's form.
    ''' </summary>
    Private Sub SelectVideo()

        OpenFileDialog1.InitialDirectory = SYS.VideoFilePath
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.Filter = "All Media Types|*.avi;*.mpg;*.mpeg;*.wmv;*.mov;*.mp4;*.3gp;*.rm;*.rmvb;*.mod;*.dat;*.asf|" & _
            "AVI Files (*.avi)|*.avi|" & _
            "MPEG Files (*.mpg;*.mpeg)|*.mpg;*.mpeg|" & _
            "VCD Files (*.dat;*.DAT)|*.dat;*.DAT|" & _
            "WMV Files (*.wmv;*asf)|*.wmv;*.asf|" & _
            "QT Files (*.mov,*.mp4)|*.mov;*.mp4|" & _
            "3GP Files (*.3gp)|*.3gp|" & _
            "RM Files (*.rm;*.rmvb)|*.rm;*.rmvb|" & _
            "MOD Files (*.mod)|*.mod|" & _
            "All Files (*.*)|*.*"

        ' Allow multiple selections - for playlist/video combine function.
        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then

            ' If more than one file selected, then process it as a batch/playlist
            Dim iNumFiles As Int16
            Dim iTest As Int16

            iNumFiles = OpenFileDialog1.FileNames.Length

            If iNumFiles = 1 Then
                ' Process single file selected.
                Dim fileName As String
                Dim i As Int16

                fileName = OpenFileDialog1.FileName

                If Len(fileName) = 0 Then
                    Exit Sub
                End If

                SYS.VideoFilePath = fnPathName(fileName)
                SP.VideoFileFullPath = fileName
                SP.VideoFileName = fnFullFileName(fileName)

                gbVideoSelected = True

                PL.NumFilesInPlaylist = 1
                PL.CurVideoNum = 1
                ' The playlist is 1-based. ReDim (1) gives indices 0 and 1, and index 0 is unused.
                ReDim PL.FileName(1)
                ReDim PL.VideoLength(1)
                PL.FileName(1) = SP.VideoFileName
                PL.VideoLength(1) = fnGetDuration(fileName)
            Else
                ' Process batch/playlist with multiple files
                Dim i As Int16
                Dim fileName As String
                Dim arlstFilePaths As ArrayList
                Dim vFP As Object
                Dim vFN As Object

                SP.VideoFileName = ""

                ' Setup for playlist
                PL.NumFilesInPlaylist = iNumFiles
                ' ReDim (n) gives indices 0 to n, and entries 1 to n are used.
                ReDim PL.FileName(iNumFiles)
                ReDim PL.VideoID(iNumFiles)
                ReDim PL.VideoLength(iNumFiles)

                i = 1

                ' Create alphabetically sorted array of file paths
                arlstFilePaths = New System.Collections.ArrayList

                For Each fileName In OpenFileDialog1.FileNames

                    arlstFilePaths.Add(fileName)

                Next
                ' The full paths are sorted as strings, so order follows folder and then name.
                ' Example: "C:\v\a2.avi" comes before "C:\v\b1.avi".
                arlstFilePaths.Sort()

                ' Fill up playlist in alphabetical order, in case user wants to see it sorted this way
                For i = 1 To arlstFilePaths.Count
                    fileName = CType(arlstFilePaths(i - 1), String)

                    If Len(fileName) = 0 Then
                        Exit Sub
                    End If

                    ' Also use the first video for first study, and setup so the SP variables are populated
                    If SP.VideoFileName = "" Then
                        SYS.VideoFilePath = fnPathName(fileName)
                        SP.VideoFileFullPath = fileName
                        SP.VideoFileName = fnFullFileName(fileName)

                        gbVideoSelected = True

                        PL.FileName(i) = SP.VideoFileName
                    Else
                        PL.FileName(i) = fnFullFileName(fileName)
                    End If

                    PL.VideoLength(i) = fnGetDuration(fileName)

                Next
                PL.CurVideoNum = 1
            End If


            ' Set up options here, and close this form.
            Me.Close()
            Me.Dispose()

            ' A turn count goes through the template choice, whose Ok opens the template's form
            If SP.StudyType = 2 Then
                frmStartup2Old.ShowDialog()
            ElseIf SP.StudyType = 22 Then
                frmGapStudyCP.ShowDialog()
            End If


        Else
            ' On Cancel the form stays open and nothing in SP or PL changes.
            gbVideoSelected = False
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Unlike SelectVideo, this keeps the dialog's order, reads no durations, and leaves
    ''' PL.FileName unset for a single file. It then opens frmStartup2.
    ''' </summary>
    Private Sub SelectVideo2()

        OpenFileDialog1.InitialDirectory = SYS.VideoFilePath
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.Filter = "All Media Types|*.avi;*.mpg;*.mpeg;*.wmv;*.mov;*.mp4;*.3gp;*.rm;*.rmvb;*.mod;*.dat;*.asf|" & _
            "AVI Files (*.avi)|*.avi|" & _
            "MPEG Files (*.mpg;*.mpeg)|*.mpg;*.mpeg|" & _
            "VCD Files (*.dat;*.DAT)|*.dat;*.DAT|" & _
            "WMV Files (*.wmv;*asf)|*.wmv;*.asf|" & _
            "QT Files (*.mov,*.mp4)|*.mov;*.mp4|" & _
            "3GP Files (*.3gp)|*.3gp|" & _
            "RM Files (*.rm;*.rmvb)|*.rm;*.rmvb|" & _
            "MOD Files (*.mod)|*.mod|" & _
            "All Files (*.*)|*.*"

        If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then

            ' If more than one file selected, then process it as a batch/playlist
            Dim iNumFiles As Int16
            Dim iTest As Int16

            iNumFiles = OpenFileDialog1.FileNames.Length

            If iNumFiles = 1 Then
                ' Process single file
                Dim fileName As String
                Dim i As Int16

                fileName = OpenFileDialog1.FileName

                If Len(fileName) = 0 Then
                    Exit Sub
                End If

                SYS.VideoFilePath = fnPathName(fileName)
                SP.VideoFileFullPath = fileName
                ' The extension is dropped. Example: "clip.avi" becomes "clip", and
                ' "clip.mpeg" becomes "clip".
                SP.VideoFileName = fnFileName2(fileName)

                gbVideoSelected = True


                PL.NumFilesInPlaylist = 1
                PL.CurVideoNum = 1

            Else
                ' Process batch/playlist with multiple files
                Dim i As Int16
                Dim fileName As String
                Dim arlstFilePaths As ArrayList
                Dim vFP As Object
                Dim vFN As Object

                SP.VideoFileName = ""

                ' Setup for playlist
                PL.NumFilesInPlaylist = iNumFiles
                ReDim PL.FileName(iNumFiles)
                ReDim PL.VideoID(iNumFiles)
                i = 1

                For Each fileName In OpenFileDialog1.FileNames

                    If Len(fileName) = 0 Then
                        Exit Sub
                    End If

                    If SP.VideoFileName = "" Then
                        SYS.VideoFilePath = fnPathName(fileName)
                        SP.VideoFileFullPath = fileName
                        SP.VideoFileName = fnFullFileName(fileName)

                        gbVideoSelected = True


                        PL.FileName(i) = SP.VideoFileName
                    Else
                        PL.FileName(i) = fnFullFileName(fileName)
                    End If

                    i = i + 1
                Next
                PL.CurVideoNum = 1


            End If

            ' Set up options here, and close this form.
            Me.Close()
            Me.Dispose()


            ' Now start main options for study
            frmStartup2.ShowDialog()

        Else
            gbVideoSelected = False
            Exit Sub
        End If

    End Sub

    Private Function fnFullFileName(ByVal sFullPath As String) As String
        Dim sFileName As String

        sFileName = System.IO.Path.GetFileName(sFullPath)

        Return sFileName

    End Function

    Private Function fnFileName2(ByVal sFullPath As String) As String
        Dim sFileNameExt As String

        sFileNameExt = System.IO.Path.GetFileName(sFullPath)

        Return System.IO.Path.GetFileNameWithoutExtension(sFileNameExt)

    End Function

    Private Function fnPathName(ByVal sFN As String) As String
        Dim sPath As String, iLen As Int16

        ' DirectoryInfo on a file path returns the file's folder as Parent. Example:
        ' "C:\Videos\Site\a.avi" gives "C:\Videos\Site\".
        Dim myDInfo As New IO.DirectoryInfo(sFN)

        sPath = myDInfo.Parent.FullName          'C:/Directory/Sub

        iLen = Len(sPath)

        ' A root folder such as "C:\" already ends in a backslash and gets no second one.
        If Mid(sPath, iLen, 1) <> "\" Then
            sPath = sPath & "\"
        End If

        Return sPath

    End Function

    Private Sub btnStartTurnCount_Click(sender As System.Object, e As System.EventArgs) Handles btnStartTurnCount.Click

        SP.PCTASStudySelected = False
        SP.StudyType = 2
        SelectVideo()

    End Sub

    Private Sub btnStartGapStudy_Click(sender As System.Object, e As System.EventArgs) Handles btnStartGapStudy.Click

        SP.PCTASStudySelected = False
        SP.StudyType = 22

        SelectVideo()

    End Sub

    ''' <summary>
    ''' Reports and Continue open the same form. ReportModeSelected tells that form which mode to
    ''' use.
    ''' </summary>
    Private Sub btnContinueVideoStudy_Click(sender As System.Object, e As System.EventArgs) Handles btnContinueVideoStudy.Click
        SP.PCTASStudySelected = False
        SP.ReportModeSelected = False

        Me.Close()
        Me.Dispose()

        frmSelectStudy.ShowDialog()
    End Sub

    Private Sub btnReports_Click(sender As System.Object, e As System.EventArgs) Handles btnReports.Click
        SP.PCTASStudySelected = False
        SP.ReportModeSelected = True

        Me.Close()
        Me.Dispose()

        frmSelectStudy.ShowDialog()

    End Sub

    Private Sub btnPrefs_Click(sender As System.Object, e As System.EventArgs) Handles btnPrefs.Click
        Me.Close()
        Me.Dispose()

        frmPreferences2.ShowDialog()
    End Sub

    Private Sub btnEdit_Click(sender As System.Object, e As System.EventArgs) Handles btnEdit.Click
        ' Only the labels are refreshed after editing. CheckSerialNumber is not rerun, so demo and
        ' expiry state stay as they were set at load.
        frmEditSerialNumber.ShowDialog()

        ShowLicenseInfo()
    End Sub

    ''' <summary>
    ''' "default" opens the URL through the shell's association. Any other value is started as a
    ''' program with the URL as its argument, and the shell is used if that program fails to start.
    ''' </summary>
    Private Sub NavigateWebURL(ByVal URL As String, Optional browser As String = "default")

        If browser <> "default" Then
            Try
                Process.Start(browser, URL)
            Catch ex As Exception
                '' The default or specified browser was not able to open the page, fall back to the default browser
                Process.Start(URL)
            End Try
        Else
            Process.Start(URL)
        End If

    End Sub

    ''' <summary>
    ''' End stops the process at once, and closing events of open forms do not run.
    ''' </summary>
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles btnExit.Click
        End
    End Sub

    Private Sub frmStartupCP_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Select Case AscW(e.KeyChar)

            Case AscW("Q"c), AscW("q"c)

        End Select

    End Sub

    Private Sub frCOUNTCloud_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        NavigateWebURL("https://www.traffic-video.example/collections/video-processing", "default")

    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As System.EventArgs) Handles PictureBox2.Click
        NavigateWebURL("https://www.traffic-video.example/collections/video-processing", "default")

    End Sub
End Class
