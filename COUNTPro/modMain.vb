Module modMain

    Public gbShowKeyboardKeys As Boolean = False

    ''' <summary>
    ''' Settings for the current study. The same structure is filled by ReadPCTASStudyParms, and SP
    ''' is the shared instance.
    ''' </summary>
    Public Structure StudyParameters

        Dim PCTVersion As String
        Dim PCTASFilename As String
        Dim PCTASStudySelected As Boolean

        Dim StartDate As Date
        Dim StartTime As Date
        Dim StudyName As String
        Dim EndTime As Date
        Dim VideoDuration As Integer

        Dim VideoFileFullPath As String
        Dim VideoFileName As String
        Dim CurVideoID As Long ' unique video id (one for each site study computer)

        Dim CurZoom As Single
        Dim PlaybackSpeed As Single
        Dim CurVideoTime As Date

        Dim StudyType As Short
        Dim Interval As Short
        Dim NumIntervals As Short
        Dim OtherTitle As String

        Dim SBSelected As Boolean
        Dim NBSelected As Boolean
        Dim EBSelected As Boolean
        Dim WBSelected As Boolean
        Dim SWBSelected As Boolean
        Dim NWBSelected As Boolean
        Dim SEBSelected As Boolean
        Dim NEBSelected As Boolean
        Dim UTurnSelected As Boolean
        Dim PedsSelected As Boolean
        Dim BikesSelected As Boolean
        Dim TrucksSelected As Boolean

        Dim Bank1Selected As Boolean
        Dim Bank2Selected As Boolean
        Dim Bank3Selected As Boolean
        Dim Bank4Selected As Boolean

        Dim ApprOpt1Selected As Boolean
        Dim ApprOpt2Selected As Boolean
        Dim ApprOpt3Selected As Boolean
        Dim ApprOpt4Selected As Boolean

        Dim NumColsInGrid As Short
        Dim NumRowsInGrid As Short
        Dim NumBanks As Short
        Dim NumColsPerAppr As Short

        Dim CurrentTemplate As String

        Dim SiteCode As String
        Dim Location1 As String
        Dim Location2 As String

        Dim Appr1Name As String
        Dim Appr2Name As String

        Dim NumActiveVehClasses As Short
        Dim ClassSelectedList As String  ' semicolon delimited list of VehClass (1-13) numbers corresponding to classes selected for this study (from the template selected)

        Dim GridStartTime As Date   ' start time for current grid

        '=========================================================================
        ' These variables keep track of the running time on the timer so user
        '  is out running a video study for more than 25 minutes continuously, they must enter their name and password to get back into the COUNTpro program
        Dim TechName As String
        Dim TechPassword As String
        Dim TechTimer As Long   ' log value of initial timer start time
        '=========================================================================

        Dim ReportModeSelected As Boolean    ' when user clicks the summary reports button in prelim study form, ReportModeSelected = 1
        Dim ReturnFormMode As Short

        Enum enumStudytype As Short
            GAP_STUDY = cGap1
        End Enum

        ' ReturnFormMode: study forms set 0 (back to the study form); StartupPCT returns to the startup form.
        Enum enumReturnForm As Short
            StartupPCT = 1
        End Enum

    End Structure

    Public gdOrigStartTime As Date    ' original start time when study was started - do not reset this value in middle of a study
    Public gdIntStartTime As Date     ' start time when hourly interval started

    Public SYS As SystemParms
    Public SP As StudyParameters
    Public TP As TemplateParms

    Public gdExpireDate As Date

    Public Rep As ReportParms
    Public PL As PlayList

    Public gScreenWidthResolution As Integer
    Public gScreenHeightResolution As Integer

    Public gProgramRunMode As Short ' 1 = demo, 2 = eval, 0 = regular
    Public Const cDemoMode As Short = 1
    Public Const cEvalMode As Short = 2

    Public Enum eProgramRunMode As Short
        DemoMode = cDemoMode
        Evaluation = cEvalMode
    End Enum

    ' Forms that SP.ReturnFormMode names; 0 returns to the study form that opened the report.
    Public Enum FormId As Short
        turnviewvideo = 0
    End Enum

    ' Message numbers of frmTurnCountPad3.ShowStatusMessage.
    Public Enum StatusMsgs As Short
        blank = 0
    End Enum

    ' Message numbers of frmExportTurnCountPad.ShowStatusMessage.
    Public Enum eStatusMessage As Short
        BlankMsg = 0
        ExportingData = 1
        ExportingDataComplete = 2
    End Enum

    ' Sheet indexes of the turn count export: Study Info, Cars, Trucks, Bank3, Bank4.
    Public Enum eTurnMovementClass As Short
        Cars = 1
        Trucks = 2
        PedBank1 = 3
        PedBank2 = 4
    End Enum

    ''' <summary>
    ''' XK-80 key numbers (column * 8 + row, 10 columns of 8 keys) that ParseKeyPress passes to
    ''' fnParseXK80Key. Keys that frmGapStudyCP also reads keep its numbers (Q 4, W 12, [ 27,
    ''' space 28, U 32, 7 33, G 38, B 39, ; 59, L 67, ] 0, - 71, + 79): SB on rows 0-1, NB on rows
    ''' 6-7, EB in columns 0-1 and WB in columns 7-8, each approach's Thru key in line with those.
    ''' </summary>
    Public Enum CP2Keys
        RIGHTSHIFTBUT = 0
        SHIFTRT2BUT = 2
        SHIFTLEFTBUT = 3
        QBUT = 4
        ABUT = 5
        DBUT = 6
        SHIFTRT1BUT = 10
        SHIFTUPBUT = 11
        WBUT = 12
        SBUT = 13
        EBUT = 14
        BIKEBUT = 16
        PEDBUT = 17
        OPT8 = 22
        OPT9 = 23
        APUBUT = 24
        OPT1 = 25
        CONTROLBUT = 27
        SPACEBUT = 28
        NBUBUT = 30
        NBUNTBUT = 31
        AU1BUT = 32
        OPT2 = 33
        NBRTBUT = 38
        NBLTBUT = 39
        EXT1BUT = 40
        OPT3 = 41
        CAPSBUT = 46
        CAPSLOCKBUT = 47
        PENDBUT = 48
        OPT4 = 49
        EXT8BUT = 54
        EXT3BUT = 55
        ELEVENBUT = 57
        XBUT = 58
        COLONBUT = 59
        SLASHBUT = 60
        LBUT = 61
        TWELVEBUT = 65
        ZBUT = 66
        OBUT = 67
        PERIODBUT = 68
        COMMABUT = 69
        DASHBUT = 71
        EQUALBUT = 79
    End Enum

    Public gbTechLoggedIn As Boolean

    Public gUserOs As Short
    Public gbOSIs64Bit As Boolean

    Public gbDualMonitorsDetected As Boolean
    Public gbDualMonitorModeEnabled As Boolean


    ''' <summary>
    ''' Turn studies are numbered 1 to 12, and vehicle and gap counts are 21 and 22. fnStudyType and
    ''' ReadPCTASStudyParms depend on these values.
    ''' </summary>
    Public Const cTurnBasic1 As Short = 1
    Public Const cTurnCountPad1 As Short = 2
    Public Const cTurnCPClassifier As Short = 3
    Public Const cTurnCPFlex As Short = 4
    Public Const cTurnCPErgo As Short = 5
    Public Const cTurnCPQuattro As Short = 6
    Public Const cTurnCPLite As Short = 7
    Public Const cTurnDX1Template As Short = 8
    Public Const cTurnDualWith2Banks As Short = 9
    Public Const cTurnField1 As Short = 10
    Public Const cTurnField2 As Short = 11
    Public Const cTurnQC1 As Short = 12
    Public Const cVehCount1 As Short = 21
    Public Const cGap1 As Short = 22

    Public gbLicensedToNORLAVEXAtlanta As Boolean = False
    Public gbLaptopFormFactor As Boolean = False

    Public gbEnableReports As Boolean = True

    Public cOSIsUnknown As Short = 0
    Public cOSIsXP As Short = 1
    Public cOSIsVista As Short = 2
    Public cOSIsWin7 As Short = 3
    Public cOSIsWin8 As Short = 4
    Public cOSIsWin10 As Short = 5

    ''' <summary>
    ''' Opposite directions differ by 4. For example, cSB is 1 and cNB is 5, and cWB is 3 and cEB is
    ''' 7.
    ''' </summary>
    Public cSB As Short = 1
    Public cSWB As Short = 2
    Public cWB As Short = 3
    Public cNWB As Short = 4
    Public cNB As Short = 5
    Public cNEB As Short = 6
    Public cEB As Short = 7
    Public cSEB As Short = 8

    ''' <summary>
    ''' Approach offsets go up in steps of 10.
    ''' </summary>
    Public cAppr0 As Short = 0
    Public cAppr1 As Short = 10
    Public cAppr2 As Short = 20
    Public cAppr3 As Short = 30

    Public cCOUNTpadInput As Short = 1
    Public cKeyboardInput As Short = 2
    Public cTDCUltra As Short = 3
    Public cGenovationInput As Short = 4
    ''' <summary>
    ''' This has the same value as cGenovationInput, so the two input modes cannot be told apart by
    ''' number.
    ''' </summary>
    Public cXK80CPInput As Short = 4

    Public Structure TemplateParms

        Dim sTemplateName As String
        Dim sTemplateNotes As String

        Dim bEnableSB As Boolean
        Dim bEnableSWB As Boolean
        Dim bEnableWB As Boolean
        Dim bEnableNWB As Boolean
        Dim bEnableNB As Boolean
        Dim bEnableNEB As Boolean
        Dim bEnableEB As Boolean
        Dim bEnableSEB As Boolean

        Dim sBank0Title As String

        Dim sBank1Title As String
        Dim sBank2Title As String
        Dim sBank3Title As String

        Dim sAppOpt1Title As String
        Dim sAppOpt2Title As String
        Dim sAppOpt3Title As String
        Dim sAppOpt4Title As String

        Dim StartCol() As Short

        Dim sRowData As String
        Dim KeyNum As Short
        Dim KeyboardKey As String

        Dim MovementTitle As String
        Dim NumMovementsPerAppr As Short
        Dim Bank As Short

        Dim GridCol As Short

        Dim LegIn As Short
        Dim LegOut As Short
        Dim NumApprOptions As Short
        Dim NumBanks As Short

        Dim bParmsLoaded As Boolean
        Dim Bank1Key As Short

        '===================================================
        ' variables used for keyboard Technology
        Dim NumActiveLanes As Short
        Dim NumLanesPerAppr As Short
        Dim NumVehClasses As Short
        Dim sLaneTitle() As String
        Dim sLaneKey() As String
        Dim sClassTitle() As String
        Dim ClassKey() As Integer
        Dim DefaultClass As Short
        '===================================================

    End Structure

    Public Structure ReportParms

        Dim StudyName As String
        Dim StudyDate As String
        Dim ReportStartTime As String
        Dim ReportEndTime As String
        Dim Interval As String

        Dim SiteCode As String

        Dim Location1 As String
        Dim Location2 As String
        Dim SBApprName As String
        Dim WBApprName As String
        Dim NBApprName As String
        Dim EBApprName As String

        Dim StartRow As Short
        Dim FirstAMRow As Short
        Dim LastAMRow As Short
        Dim FirstPMRow As Short
        Dim LastPMRow As Short
        Dim TotalsRow As Short
        Dim AMPeakRow As Short
        Dim PMPeakRow As Short

        Dim CurPageNum As Short
        Dim AllPagesPrinted As Boolean

        Dim PrintBank1 As Boolean
        Dim PrintBank2 As Boolean
        Dim PrintBank3 As Boolean
        Dim PrintBank4 As Boolean

        Dim CurBankName As String

        Dim PrintRep() As Boolean

        Dim IntTotalVol As String
        Dim IntTotalCarVol As String
        Dim IntTotalTruckVol As String
        Dim IntTotalBank3Vol As String
        Dim IntTotalBank4Vol As String
        Dim AMPeakHourStart As String
        Dim AMPeakHourVol As String
        Dim AMPeakHourFactor As String
        Dim PMPeakHourStart As String
        Dim PMPeakHourVol As String
        Dim PMPeakHourFactor As String

        Dim ReportTitle1 As String
        Dim ReportTitle2 As String
        Dim ReportTitle3 As String

        Dim PlotInterval As Short
        Dim NumIntervals As Short

        Dim PrintAMPeakHrStats As Boolean
        Dim PrintPMPeakHrStats As Boolean
        Dim NumGapApprSelected As Short

        Dim Bank3Name As String
        Dim Bank4Name As String

    End Structure

    Public Structure PlayList

        Dim PathName As String
        Dim FileName() As String
        Dim VideoID() As String
        Dim VideoLength() As Integer
        Dim NumFilesInPlaylist As Integer

        Dim CurVideoNum As Short
        Dim FirstVideoStartTime As Date
        Dim LastVideoEndTime As Date

    End Structure

    ''' <summary>
    ''' Workstation settings that are saved line by line in COUNTpro.bin. The order of the fields
    ''' here does not matter; the order used in SaveSystemSettings does.
    ''' </summary>
    Public Structure SystemParms
        Dim PCTASFilePath As String    ' path where study .PCTAS file is stored
        Dim StudyFilePath As String    ' path where study data (.cpf) file is stored
        Dim PetraProFilePath As String    ' path where Petra study data (.txt) file is stored
        Dim VideoFilePath As String    ' path where video files are stored
        Dim SaveTempFileAfterInterval As Boolean    ' when true temporary files are saved every hour in path Program Files\COUNTpro\StudyTempFiles\   and the
        '                                          temp files have the following format:    0017.PVTF   (00 = bank number; 17 = interval number - 700 to 2359 for count pad studies)
        Dim ScreenWidthResolution As Integer
        Dim ScreenHeightResolution As Integer
        Dim VideoAspectRatio As Double
        Dim DataInputMode As Integer
        Dim COUNTpadInputEnabled As Boolean
        Dim GenovationInputEnabled As Boolean
        Dim TemplateFilePath As String    ' path where user-defined template files are stored

        Dim CurrentTemplateName As String   ' name of currently selected template
        Dim CurrentKBAssigmentTable As String   ' name of currently selected KB Assignment table   (note: KB assignments are stored in a file named KBAssignments.cpt)

        Dim TemCOUNTpadEnabled As Boolean
        Dim TemCPClassifierEnabled As Boolean
        Dim TemCPFlexEnabled As Boolean
        Dim TemCPGapEnabled As Boolean
        Dim TemCPErgoEnabled As Boolean
        Dim TemCPLiteEnabled As Boolean
        Dim TemDualRowBank1Enabled As Boolean
        Dim TemCPVehCount14Enabled As Boolean

        Dim ReportTitle1 As String
        Dim ReportTitle2 As String
        Dim ReportTitle3 As String

        Dim DualMonitorModeEnabled As Boolean

        Dim DateFormat As String

    End Structure

    <STAThread()>
    Public Sub Main()
        Dim CommandLine As String
        For Each CommandLine In System.Environment.GetCommandLineArgs
        Next
        ' Screen size and OS must both be known before the settings are read, because they choose
        ' the settings path and the default resolution.
        Call CheckScreenResolution()
        Call GetOSInfo()

        Call ReadSystemSettings()

        If Type.GetType("Mono.Runtime") IsNot Nothing Then Application.AddMessageFilter(New clsModalChain)
        frmStartupCP.ShowDialog()

    End Sub

    Public Sub CheckScreenResolution()
        gScreenWidthResolution = Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        gScreenHeightResolution = Windows.Forms.Screen.PrimaryScreen.Bounds.Height

        ' if the width resolution is less than 1400, the chances are really good that 
        ' this is a laptop computer and not a desktop workstation.
        If gScreenWidthResolution < 1400 Then
            ' Only the primary screen's width is tested.
            gbLaptopFormFactor = True
        End If

        ' first check number of monitors used
        Dim screens As Screen() = Screen.AllScreens

        If screens.Length > 1 Then
            gbDualMonitorsDetected = True

        Else
            gbDualMonitorsDetected = False
            ' this is good

            ' you have only 1 screen
        End If

    End Sub

    Public Sub ReadSystemSettings()
        Dim oFileStream As System.IO.FileStream = Nothing

        Try

            Dim sPath As String     ' full path to folder containing COUNTpro.bin file

            ' gUserOs must already be set by GetOSInfo. Windows 7 and later, which are the values
            ' 3 to 5, keep the settings in the public documents folder; unknown or older systems
            ' keep them in the program folder.
            If gUserOs >= cOSIsWin7 Then
                sPath = "C:\Users\Public\Documents\COUNTpro\COUNTpro.bin"
            Else
                sPath = My.Application.Info.DirectoryPath & "\COUNTpro.bin"
            End If

            Dim oStreamReader As System.IO.StreamReader

            ' Any failure here, such as a missing file or a line that CBool, CInt or CDbl cannot
            ' convert, goes to the Catch block. That block closes the file and replaces every
            ' setting with the defaults, not just the bad one.
            oFileStream = New System.IO.FileStream(sPath, System.IO.FileMode.Open)  ' Open file to be read

            'create an instance of the StreamReader class to read 
            'from the file corresponding to the specified stream
            oStreamReader = New System.IO.StreamReader(oFileStream)

            ' The file is read by position, one value per line, in exactly the order
            ' SaveSystemSettings writes it. Inserting a line anywhere but the end shifts every
            ' value after it.
            SYS.PCTASFilePath = oStreamReader.ReadLine
            SYS.StudyFilePath = oStreamReader.ReadLine
            SYS.PetraProFilePath = oStreamReader.ReadLine
            SYS.VideoFilePath = oStreamReader.ReadLine

            SYS.SaveTempFileAfterInterval = CBool(oStreamReader.ReadLine)
            SYS.TemplateFilePath = oStreamReader.ReadLine
            SYS.DataInputMode = CInt(oStreamReader.ReadLine)

            SYS.CurrentTemplateName = oStreamReader.ReadLine
            SYS.CurrentKBAssigmentTable = oStreamReader.ReadLine

            SYS.TemCOUNTpadEnabled = CBool(oStreamReader.ReadLine)
            SYS.TemDualRowBank1Enabled = CBool(oStreamReader.ReadLine)
            SYS.TemCPClassifierEnabled = CBool(oStreamReader.ReadLine)
            SYS.TemCPFlexEnabled = CBool(oStreamReader.ReadLine)
            SYS.TemCPGapEnabled = CBool(oStreamReader.ReadLine)
            SYS.TemCPLiteEnabled = CBool(oStreamReader.ReadLine)
            SYS.TemCPErgoEnabled = CBool(oStreamReader.ReadLine)
            SYS.TemCPVehCount14Enabled = CBool(oStreamReader.ReadLine)

            SYS.ReportTitle1 = oStreamReader.ReadLine
            SYS.ReportTitle2 = oStreamReader.ReadLine
            SYS.ReportTitle3 = oStreamReader.ReadLine

            SYS.ScreenWidthResolution = CInt(oStreamReader.ReadLine)
            SYS.ScreenHeightResolution = CInt(oStreamReader.ReadLine)

            SYS.VideoAspectRatio = CDbl(oStreamReader.ReadLine)

            SYS.DualMonitorModeEnabled = CBool(oStreamReader.ReadLine)
            SYS.DateFormat = oStreamReader.ReadLine

            oStreamReader.Close()
            oFileStream.Close()

            oStreamReader.Dispose()
            oFileStream.Dispose()

        Catch
            If oFileStream IsNot Nothing Then oFileStream.Close()
            ' This test lists the same three systems that the >= cOSIsWin7 check above selects, so
            ' the folders created here match the path the file was read from.
            If gUserOs = cOSIsWin7 Or gUserOs = cOSIsWin8 Or gUserOs = cOSIsWin10 Then
                Dim RootDir As String = "C:\Users\Public\Documents\COUNTpro\"
                If System.IO.Directory.Exists(RootDir) = False Then System.IO.Directory.CreateDirectory(RootDir)

                Dim SubDir As String = "COUNTpro Files"
                If System.IO.Directory.Exists(RootDir & SubDir) = False Then System.IO.Directory.CreateDirectory(RootDir & SubDir)
                SubDir = "Study Files"
                If System.IO.Directory.Exists(RootDir & SubDir) = False Then System.IO.Directory.CreateDirectory(RootDir & SubDir)
                SubDir = "Videos"
                If System.IO.Directory.Exists(RootDir & SubDir) = False Then System.IO.Directory.CreateDirectory(RootDir & SubDir)
                SubDir = "Templates"
                If System.IO.Directory.Exists(RootDir & SubDir) = False Then System.IO.Directory.CreateDirectory(RootDir & SubDir)

                SYS.PCTASFilePath = "C:\Users\Public\Documents\COUNTpro\COUNTpro Files\"
                SYS.StudyFilePath = "C:\Users\Public\Documents\COUNTpro\Study Files\"
                SYS.PetraProFilePath = "C:\Users\Public\Documents\COUNTpro\Study Files\"
                SYS.VideoFilePath = "C:\Users\Public\Documents\COUNTpro\Videos\"
                SYS.TemplateFilePath = "C:\Users\Public\Documents\COUNTpro\Templates\"
            Else
                SYS.PCTASFilePath = My.Application.Info.DirectoryPath & "\COUNTpro Files\"
                SYS.StudyFilePath = My.Application.Info.DirectoryPath & "\Study Files\"
                SYS.PetraProFilePath = My.Application.Info.DirectoryPath & "\Study Files\"
                SYS.VideoFilePath = My.Application.Info.DirectoryPath & "\Videos\"
                ' The report hands this path to the native image loader, which reads no "\" here.
                SYS.TemplateFilePath = IO.Path.Combine(My.Application.Info.DirectoryPath, "Templates") & IO.Path.DirectorySeparatorChar
                For Each SubDir As String In {SYS.PCTASFilePath, SYS.StudyFilePath, SYS.VideoFilePath}
                    If System.IO.Directory.Exists(SubDir) = False Then System.IO.Directory.CreateDirectory(SubDir)
                Next
            End If
            ' cXK80CPInput and cGenovationInput are both 4, so this default cannot be told apart
            ' from Genovation input.
            SYS.DataInputMode = cXK80CPInput
            SYS.CurrentTemplateName = "Turn Count COUNTpad"
            SYS.CurrentKBAssigmentTable = "Turn Count KBBasic1"
            SYS.SaveTempFileAfterInterval = True

            SYS.TemCOUNTpadEnabled = True
            SYS.TemCPClassifierEnabled = False
            SYS.TemCPFlexEnabled = False
            SYS.TemCPGapEnabled = False
            SYS.TemCPLiteEnabled = False
            SYS.TemCPErgoEnabled = False
            SYS.TemDualRowBank1Enabled = False
            SYS.TemCPVehCount14Enabled = False

            SYS.ReportTitle1 = "Report Title 1"
            SYS.ReportTitle2 = "Report Title 2"
            SYS.ReportTitle3 = "Report Title 3"

            ' This copies the values found by CheckScreenResolution, which is why Main calls that
            ' routine before ReadSystemSettings.
            SYS.ScreenWidthResolution = gScreenWidthResolution
            SYS.ScreenHeightResolution = gScreenHeightResolution
            SYS.VideoAspectRatio = 1.33
            SYS.DualMonitorModeEnabled = False
            SYS.DateFormat = "MM/DD/YY"

            ' Writes the defaults straight away, so the next start reads a file instead of coming
            ' back here.
            Call SaveSystemSettings()

        End Try

    End Sub

    Public Sub SaveSystemSettings()
        Dim sPath As String     ' full path to folder containing COUNTpro.bin file

        If gUserOs >= cOSIsWin7 Then
            sPath = "C:\Users\Public\Documents\COUNTpro\COUNTpro.bin"
        Else
            sPath = My.Application.Info.DirectoryPath & "\COUNTpro.bin"
        End If

        Dim oWrite As System.IO.StreamWriter
        Dim oFilestream As System.IO.FileStream

        ' The old file is deleted first because OpenOrCreate does not truncate. Without the
        ' delete, a shorter new file would keep trailing lines from the old one.
        If System.IO.File.Exists(sPath) Then
            System.IO.File.Delete(sPath)
        End If

        oFilestream = New System.IO.FileStream(sPath, System.IO.FileMode.OpenOrCreate)

        'create an instance of the Streamwriter class to write 
        'on the file corresponding to the specified stream

        oWrite = New System.IO.StreamWriter(oFilestream)

        'writes a line on the file specified in the StreamWriter
        'object constructor

        oWrite.Write(SYS.PCTASFilePath & vbCrLf)
        ' Each value ends with a CR LF line break so ReadLine gets it back as a single line. No
        ' value may contain a line break itself.
        oWrite.Write(SYS.StudyFilePath & vbCrLf)
        oWrite.Write(SYS.PetraProFilePath & vbCrLf)
        oWrite.Write(SYS.VideoFilePath & vbCrLf)

        ' Booleans are written as "True" or "False", the form that CBool reads back in
        ' ReadSystemSettings.
        oWrite.Write(SYS.SaveTempFileAfterInterval & vbCrLf)
        oWrite.Write(SYS.TemplateFilePath & vbCrLf)
        oWrite.Write(SYS.DataInputMode & vbCrLf)

        oWrite.Write(SYS.CurrentTemplateName & vbCrLf)
        oWrite.Write(SYS.CurrentKBAssigmentTable & vbCrLf)

        oWrite.Write(SYS.TemCOUNTpadEnabled & vbCrLf)
        oWrite.Write(SYS.TemDualRowBank1Enabled & vbCrLf)
        oWrite.Write(SYS.TemCPClassifierEnabled & vbCrLf)
        oWrite.Write(SYS.TemCPFlexEnabled & vbCrLf)
        oWrite.Write(SYS.TemCPGapEnabled & vbCrLf)
        oWrite.Write(SYS.TemCPLiteEnabled & vbCrLf)
        oWrite.Write(SYS.TemCPErgoEnabled & vbCrLf)
        oWrite.Write(SYS.TemCPVehCount14Enabled & vbCrLf)

        oWrite.Write(SYS.ReportTitle1 & vbCrLf)
        oWrite.Write(SYS.ReportTitle2 & vbCrLf)
        oWrite.Write(SYS.ReportTitle3 & vbCrLf)

        oWrite.Write(SYS.ScreenWidthResolution & vbCrLf)
        oWrite.Write(SYS.ScreenHeightResolution & vbCrLf)

        oWrite.Write(SYS.VideoAspectRatio & vbCrLf)
        oWrite.Write(SYS.DualMonitorModeEnabled & vbCrLf)
        oWrite.Write(SYS.DateFormat & vbCrLf)

        '===================================================================================
        ' always add new values for system settings to bottom of file
        '===================================================================================

        oWrite.Close() 'releases the file opened for writing

        oFilestream.Close()

    End Sub

    ''' <summary>
    ''' Validates a licence serial and, as side effects, sets gdExpireDate and
    ''' gbLicensedToNORLAVEXAtlanta. Both are assigned before the final check, so they are already
    ''' updated even when an OEM code of "3007" makes the function return False.
    ''' </summary>
    Public Function fnValidateSerial(ByVal SerialNumber As String) As Boolean

        Dim sSerial As String
        Dim iChkSum1 As Integer
        Dim iChkSum2 As Integer

        Dim sTemp As String

        Dim dTemp As Date
        Dim sOEM As String

        Dim sExternalApp As String  ' name of external application for which the serial number was intended
        Dim sMsg As String

        '============================================================================================================================
        ' First - is the Serial Number a valid length
        '============================================================================================================================

        sSerial = UCase(Trim(SerialNumber))
        ' All dashes are removed, so the serial is valid with or without separators. After removal
        ' it must be exactly 20 characters: 1-3 are the checksum, 4 is the product code, 13-16 are
        ' the expiry and 17-20 are the OEM code.
        sSerial = Replace(sSerial, "-", "", 1)
        If Len(sSerial) <> 20 Then Return False
        If Left(SerialNumber, 4) = "DEMO" Then Return False

        '============================================================================================================================
        ' Next - Check to see if user entered a serial number for PETRA or TRAXPro
        '============================================================================================================================

        Select Case Mid(sSerial, 4, 1)
            ' Only a fourth character of "6" leaves sExternalApp empty and lets validation
            ' continue. Every other value shows the wrong-serial message box and returns False.
            Case "1" : sExternalApp = "PETRA"
            Case "2" : sExternalApp = "TRAXPro"
            Case "3" : sExternalApp = "PC-Warrants"
            Case "4" : sExternalApp = "PC-Travel Ver 1"
            Case "5" : sExternalApp = "PC-Travel Ver 2"
            Case "6" : sExternalApp = ""
            Case "7" : sExternalApp = "WinRAC"
            Case Else : sExternalApp = "unknown"
        End Select
        If sExternalApp <> "" Then
            sMsg = "It appears as though you are attempting to use a" & vbCrLf
            sMsg = sMsg & sExternalApp & " serial number. Contact Contoso Traffic Systems" & vbCrLf
            sMsg = sMsg & "to receive a valid COUNTpro serial number."
            MsgBox(sMsg, MsgBoxStyle.Critical, "Wrong Serial Number")
            Return False
        End If

        '============================================================================================================================
        ' Next - Check the validity of the first 3-digit Checksum
        '============================================================================================================================

        ' First, calculate the 3-digit Checksum and make sure it matches the first 3 chars of the serial number entered
        '  ex. if sn = 3B7 then calculated checksum must be &h3B7 otherwise serial number is corrupted and invalid
        iChkSum1 = CInt(Val("&H" & Left(sSerial, 3)))
        ' The stored checksum is the first three characters read as hex, so its range is 0 to
        ' 4095.
        iChkSum2 = 0

        ' sum up product of ASCII values * position number starting at position 4 up to and including the 20th character in the SN
        For i = 4 To 20
            ' Each character from position 4 to 20 adds its character code times its position. The
            ' three checksum characters are not included in their own sum.
            iChkSum2 = iChkSum2 + Asc(Mid$(sSerial, i, 1)) * i
        Next

        ' Keeps only the low 12 bits so the result fits in three hex digits. For example, a raw
        ' sum of 5000 becomes 5000 - 4096 = 904, which is &H388, so the serial must start with
        ' "388".
        iChkSum2 = iChkSum2 And 4095

        If iChkSum2 <> iChkSum1 Then Return False

        ' extract first Hex number in SN to get Expire date of version
        sTemp = "&h" + Mid(sSerial, 13, 4)
        ' The four hex characters convert to a count of days from the OLE Automation base date.
        ' The largest possible value is &HFFFF, which is 65535 days.
        dTemp = Date.FromOADate(sTemp)
        gdExpireDate = dTemp

        ' extract 2nd hex number in SN to get OEM client that requested SN (used for creating NORLAVEX-specific version of COUNTpro
        sOEM = Mid(sSerial, 17, 4)

        '  if OEM code extracted from SN is "1004" then this is for the Atlanta NORLAVEX version of COUNTpro
        '  in all other cases (1002, 1003, 1000, 0000), this is for the non-atlanta version of COUNTpro, as is
        '  code 3007 indicates that this is a COUNTpro beta SN
        If sOEM = "1004" Then
            ' Only OEM code "1004" sets this flag. Any other code clears it, so validating a
            ' second serial can turn the flag off.
            gbLicensedToNORLAVEXAtlanta = True
        Else
            gbLicensedToNORLAVEXAtlanta = False
        End If

        If sOEM = "3007" Then
            Return False
        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' Reads a saved study setup into SPX. SPX is passed ByRef, so any field that this file format
    ''' does not contain keeps the caller's earlier value.
    ''' </summary>
    Public Sub ReadPCTASStudyParms(ByRef SPX As StudyParameters, ByVal sF As String)

        ' Open file to be read
        Dim oFileStream As New System.IO.FileStream(sF, System.IO.FileMode.Open)

        Dim iX As Short
        Dim iFirstSelFile As Short
        Dim bVersion10 As Boolean
        Dim bVersion12 As Boolean
        Dim sVersion As String
        Dim sMovieFullFilePath As String
        Dim sNumFilesInPlaylist As Short
        Dim sFileList() As String

        ' create an instance of the StreamReader class to read 
        ' from the file corresponding to the specified stream

        Dim oStreamReader As New System.IO.StreamReader(oFileStream)
        Try

        ' The first line is either a version tag, "1.0" or "1.2", or, in the oldest format, the
        ' full video path itself.
        sVersion = oStreamReader.ReadLine()
        If sVersion = "1.0" Then
            SPX.PCTVersion = sVersion
            SPX.VideoFileFullPath = oStreamReader.ReadLine
            SPX.VideoFileName = oStreamReader.ReadLine
            bVersion10 = True
            bVersion12 = False
        ElseIf sVersion = "1.2" Then
            SPX.PCTVersion = sVersion
            sMovieFullFilePath = oStreamReader.ReadLine
            sNumFilesInPlaylist = CShort(oStreamReader.ReadLine)
            If sNumFilesInPlaylist > 0 Then
                ' ReDim gives n + 1 elements, indexes 0 to n. The files fill indexes 0 to n - 1.
                ReDim sFileList(sNumFilesInPlaylist)
                For iX = 1 To sNumFilesInPlaylist
                    sFileList(iX - 1) = oStreamReader.ReadLine
                Next
            Else
                ReDim sFileList(1)
                sFileList(1) = ""
            End If

            ' The selected file number is 1-based. It is capped at the playlist count but must be
            ' at least 1, because it is used as iFirstSelFile - 1.
            iFirstSelFile = CShort(oStreamReader.ReadLine)
            If iFirstSelFile > sNumFilesInPlaylist Then iFirstSelFile = sNumFilesInPlaylist
            ' With an empty playlist, VideoFileName is left unchanged.
            If sNumFilesInPlaylist > 0 Then
                SPX.VideoFileName = sFileList(iFirstSelFile - 1)
            End If

            bVersion10 = False
            bVersion12 = True
        Else

            ' video file name has no extension
            SPX.VideoFileFullPath = sVersion
            ' In the oldest format the first line was the path, so the next line is the file name.
            SPX.VideoFileName = oStreamReader.ReadLine
            bVersion10 = False
            bVersion12 = False

        End If

        ' The oldest format stores only four directions. It stores bank flags only when the study
        ' type is 12.
        If bVersion10 = False And bVersion12 = False Then
            SPX.StartDate = oStreamReader.ReadLine
            SPX.StartTime = oStreamReader.ReadLine
            SPX.VideoDuration = oStreamReader.ReadLine

            Dim strZoom As String = oStreamReader.ReadLine
            ' CShort rounds the zoom to a whole number. An empty line gives 10.
            If strZoom <> "" Then SPX.CurZoom = CShort(strZoom) Else SPX.CurZoom = 10.0

            SPX.PlaybackSpeed = oStreamReader.ReadLine
            SPX.CurVideoTime = oStreamReader.ReadLine

            SPX.StudyType = oStreamReader.ReadLine

            SPX.Interval = oStreamReader.ReadLine

            SPX.NumIntervals = oStreamReader.ReadLine
            SPX.OtherTitle = oStreamReader.ReadLine()

            SPX.NBSelected = CBool(oStreamReader.ReadLine)
            SPX.SBSelected = CBool(oStreamReader.ReadLine)
            SPX.EBSelected = CBool(oStreamReader.ReadLine)
            SPX.WBSelected = CBool(oStreamReader.ReadLine)

            ' Study types other than 1, 2 and 12 leave CurrentTemplate as it was in SPX.
            If SPX.StudyType = 1 Then
                SPX.CurrentTemplate = "Turn-Basic Video"
            ElseIf SPX.StudyType = 2 Then
                SPX.CurrentTemplate = "Turn Count CountPad"
            ElseIf SPX.StudyType = 12 Then
                SPX.CurrentTemplate = "Turn-QC1 Video"
                SPX.Bank1Selected = CBool(oStreamReader.ReadLine)
                SPX.Bank2Selected = CBool(oStreamReader.ReadLine)
                SPX.Bank3Selected = CBool(oStreamReader.ReadLine)
            End If
        Else
            SPX.StartDate = oStreamReader.ReadLine
            SPX.StartTime = oStreamReader.ReadLine
            SPX.VideoDuration = oStreamReader.ReadLine

            Dim strZoom As String = oStreamReader.ReadLine
            ' In the versioned formats, an empty zoom line leaves CurZoom unchanged instead of
            ' defaulting.
            If strZoom <> "" Then SPX.CurZoom = CSng(strZoom)
            SPX.PlaybackSpeed = oStreamReader.ReadLine
            SPX.CurVideoTime = oStreamReader.ReadLine
            SPX.StudyType = oStreamReader.ReadLine

            Dim sInterval As String = oStreamReader.ReadLine
            ' An empty interval line defaults to 15.
            If sInterval <> "" Then
                SPX.Interval = CShort(sInterval)
            Else
                SPX.Interval = 15
            End If

            SPX.NumIntervals = oStreamReader.ReadLine
            SPX.OtherTitle = oStreamReader.ReadLine

            SPX.NBSelected = CBool(oStreamReader.ReadLine)
            SPX.SBSelected = CBool(oStreamReader.ReadLine)
            SPX.EBSelected = CBool(oStreamReader.ReadLine)
            SPX.WBSelected = CBool(oStreamReader.ReadLine)

            SPX.NWBSelected = CBool(oStreamReader.ReadLine)
            SPX.SWBSelected = CBool(oStreamReader.ReadLine)
            SPX.NEBSelected = CBool(oStreamReader.ReadLine)
            SPX.SEBSelected = CBool(oStreamReader.ReadLine)

            SPX.Bank1Selected = CBool(oStreamReader.ReadLine)
            SPX.Bank2Selected = CBool(oStreamReader.ReadLine)
            SPX.Bank3Selected = CBool(oStreamReader.ReadLine)
            SPX.Bank4Selected = CBool(oStreamReader.ReadLine)

            SPX.ApprOpt1Selected = CBool(oStreamReader.ReadLine)
            SPX.ApprOpt2Selected = CBool(oStreamReader.ReadLine)
            SPX.ApprOpt3Selected = CBool(oStreamReader.ReadLine)
            SPX.ApprOpt4Selected = CBool(oStreamReader.ReadLine)

            SPX.CurrentTemplate = oStreamReader.ReadLine

            SPX.UTurnSelected = CBool(oStreamReader.ReadLine)
            SPX.BikesSelected = CBool(oStreamReader.ReadLine)
            SPX.PedsSelected = CBool(oStreamReader.ReadLine)

            ' Only version 1.2 stores a grid start time line, so reading it for 1.0 would take a
            ' line that is not there.
            If bVersion12 Then
                SPX.GridStartTime = CDate(oStreamReader.ReadLine)
            Else
                SPX.GridStartTime = SPX.StartTime
            End If

        End If

        Finally
        oStreamReader.Close()
        oFileStream.Close()

        oStreamReader.Dispose()
        oFileStream.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The fixed anchor date only supplies a midnight. The result wraps every 24 hours, so 3725
    ''' gives "01:02:05" and 90061 gives "01:01:01".
    ''' </summary>
    Public Function fnVidDurationTime(ByVal NumSecs As Integer) As String
        ' this function takes the input parameter NumSecs which represents the number of seconds 
        '  since the start of the video, and returns a character string representation of the video time
        '   (in the format hh:mm:ss)

        Dim dTimeAtMidnite As Date = CDate("1/1/2011 0:0:0")
        Dim dTime As Date = DateAdd(DateInterval.Second, NumSecs, dTimeAtMidnite)
        Dim sTime As String = Format(dTime, "HH:mm:ss")

        fnVidDurationTime = sTime

    End Function

    Public Function fnVidNumSecs(ByVal sVidTime As String) As Long
        ' return the number of seconds past midnite for the specified video time (param contains video time in the format hh:mm:ss)

        Dim dTime As Date = CDate("1/1/2011 " & sVidTime)
        Dim dMidnite As Date = CDate("1/1/2011 00:00:00")
        ' Counts only the time of day. For example, "01:02:05" gives 3725.
        Dim iNumSecs As Long = DateDiff(DateInterval.Second, dMidnite, dTime)

        Return iNumSecs

    End Function

    Public Function fn2Places(ByVal sT As String) As String
        ' this function takes input and makes sure it gets converted to a 2-digit number
        ' E.g.   if   sT = '1' then   function returns  '01'
        '       if sT = '11' then  function returns '11'

        sT = "00" & sT

        ' Only the last two characters are kept. For example, "123" gives "23" and an empty string
        ' gives "00".
        Return sT.Substring(sT.Length - 2, 2)

    End Function

    ''' <summary>
    ''' Returns 0 when sT is at or before gdOrigStartTime, and -1 when sT cannot be parsed. A
    ''' time-only string gets the minimum date, so it must be compared against a start time with the
    ''' same date part.
    ''' </summary>
    Public Function fnNumSecsFromOrigTime(ByVal sT As String) As Long
        ' return number of seconds that occur past GLOBAL variable gdOrigStartTime
        Dim lNumSecs As Long = 0
        Dim dt As Date
        Try
            dt = CDate(sT)
            Dim lTemp As Long = DateDiff(DateInterval.Second, gdOrigStartTime, dt)
            If lTemp < 0 Then lTemp = lTemp + 86400 ' past midnight: the time is on the next day
            If lTemp > 0 Then
                lNumSecs = lTemp
            End If
        Catch
            lNumSecs = -1
        End Try

        fnNumSecsFromOrigTime = lNumSecs

    End Function

    ''' <summary>
    ''' Returns -1 both when sT cannot be parsed and when it is exactly midnight, because only a
    ''' difference greater than zero is kept.
    ''' </summary>
    Public Function fnNumSecsSinceMidnite(ByVal sT As String) As Long
        ' return number of seconds that occur past midnite for this time value
        Dim dStartTime As Date
        Dim dEndTime As Date
        Dim lNumSecs As Long = -1
        dStartTime = CDate("00:00:00")
        Try
            dEndTime = CDate(sT)
            Dim lTemp As Long = DateDiff(DateInterval.Second, dStartTime, dEndTime)
            If lTemp > 0 Then
                lNumSecs = lTemp
            End If
        Catch
            lNumSecs = -1
        End Try

        fnNumSecsSinceMidnite = lNumSecs

    End Function

    ''' <summary>
    ''' Covers class numbers 1 to 14. Any other number returns an empty string.
    ''' </summary>
    Public Function fnClassTitle(ByVal ClassNum As Short) As String

        Dim sTitle As String = ""

        Select Case ClassNum

            Case 1 : sTitle = "Motorcycles"
            Case 2 : sTitle = "Cars & Trailers"
            Case 3 : sTitle = "2 Axle Long"
            Case 4 : sTitle = "Buses"
            Case 5 : sTitle = "2 Axle 6 Tire"
            Case 6 : sTitle = "3 Axle Single"
            Case 7 : sTitle = "4 Axle Single"
            Case 8 : sTitle = "<5 Axle Double"
            Case 9 : sTitle = "5 Axle Double"
            Case 10 : sTitle = ">6 Axle Double"
            Case 11 : sTitle = "<6 Axle Multi"
            Case 12 : sTitle = "6 Axle Multi"
            Case 13 : sTitle = ">6 Axle Multi"
            Case 14 : sTitle = "Not Classified"

        End Select

        Return sTitle

    End Function

    Public Function fnPathName(ByVal sFN As String) As String
        Dim dir As New System.IO.DirectoryInfo(sFN)
        Dim iLen As Short
        Dim sPath As String

        ' Returns the parent folder with a trailing backslash. For example, "C:\a\b.avi" gives
        ' "C:\a\".
        sPath = dir.Parent.FullName
        iLen = Len(sPath)

        If Mid(sPath, iLen, 1) <> "\" Then
            sPath = sPath & "\"
        End If

        fnPathName = sPath

    End Function

    Public Function fnFileName(ByVal sFN As String) As String
        Dim iLen As Short
        iLen = Len(sFN)
        ' Removes the last four characters, which fits a dot plus a three-letter extension. For
        ' example, "clip.avi" gives "clip". The name must be at least four characters long.
        fnFileName = Mid(sFN, 1, iLen - 4)

    End Function
    Public Function fnCellDta(ByVal vaXX As FarPoint.Win.Spread.SheetView, ByVal Row As Short, ByVal Col As Short) As String
        Dim oCell As FarPoint.Win.Spread.Cell
        Dim sData As String

        With vaXX
            ' Row is 1-based and is converted to Spread's 0-based rows. Col is passed through
            ' unchanged as 0-based.
            oCell = .Cells(Row - 1, Col)
            sData = oCell.Text
        End With
        fnCellDta = sData
    End Function

    Public Function fnGapHeader(ByVal Col As Short) As String
        Dim iLow As Short
        Dim iHeader As Short
        ' Column 2 is the first gap column, and each column covers 2 units. For example, column 2
        ' gives "0 - 2" and column 5 gives "6 - 8".
        iLow = (Col - 2) * 2
        iHeader = iLow + 2
        fnGapHeader = CStr(iLow) & " - " & CStr(iHeader)
    End Function

    Public Function fnVideoProcessedTime(ByVal sCurVideoTime As String) As String
        ' this function takes the current time code value of the video and converts
        '   it to a character string in 24-hour format of xx:xx:xx


        Dim dStudyStartTime As Date = gdOrigStartTime   ' original start time before hourly intervals were used as starting times
        Dim dCurVideoTime As Date = sCurVideoTime
        ' Gives the time elapsed since gdOrigStartTime, not since the start of the current hourly
        ' interval.
        Dim lNumSecs As Long = DateDiff("S", dStudyStartTime, dCurVideoTime)

        Dim sT As String
        sT = fnSecs2Time(lNumSecs)

        fnVideoProcessedTime = sT

    End Function

    Public Function fnSecs2Time(ByVal NumSecs As Long) As String
        Dim dTempM As Date = CDate("00:00:00")
        ' NumSecs must be zero or more. The base date is the minimum date, so a negative value
        ' would fall before it.
        Dim dTemp As Date = DateAdd("S", NumSecs, dTempM)

        fnSecs2Time = Format(dTemp, "HH:mm:ss")

    End Function

    ''' <summary>
    ''' Only cVehCount1 and cGap1 are named here. All the turn types, and any unknown value, report
    ''' "Turn Count".
    ''' </summary>
    Public Function fnStudyType(ByVal ST As Short) As String

        Dim sStudyType As String

        Select Case ST

            Case cVehCount1 : sStudyType = "Vehicle Count"
            Case cGap1 : sStudyType = "Gap"
            Case Else : sStudyType = "Turn Count"

        End Select

        fnStudyType = sStudyType

    End Function

    ''' <summary>
    ''' Template names must match exactly, including case. As a side effect this sets
    ''' gbShowKeyboardKeys, and any unlisted name selects COUNTpad input.
    ''' </summary>
    Public Function fnDataInputMode(ByVal sTemplateName As String) As Short
        Dim sName As String = sTemplateName
        Select Case sName
            Case "Turn Count KBBasic1" : fnDataInputMode = cKeyboardInput : gbShowKeyboardKeys = True
            Case "Turn Count KBDualRow1" : fnDataInputMode = cKeyboardInput : gbShowKeyboardKeys = True
            Case "Turn Count KBErgo" : fnDataInputMode = cKeyboardInput : gbShowKeyboardKeys = True
            Case "Turn Count KBQuattro" : fnDataInputMode = cKeyboardInput : gbShowKeyboardKeys = True
            Case "Vehicle Count KB1" : fnDataInputMode = cKeyboardInput : gbShowKeyboardKeys = True
            Case "Vehicle Count KB4" : fnDataInputMode = cKeyboardInput : gbShowKeyboardKeys = True
            Case "Vehicle Count KB14" : fnDataInputMode = cKeyboardInput : gbShowKeyboardKeys = True
            Case Else : fnDataInputMode = cCOUNTpadInput : gbShowKeyboardKeys = False
        End Select
    End Function

    Public Sub DisplayOperatingSystemInformation()

        Dim version As System.OperatingSystem =
            System.Environment.OSVersion

        Dim os_info As System.Version = version.Version

        MessageBox.Show(
            "Major Version   = " &
                os_info.Major &
            vbCrLf &
            "Minor Version   = " &
                os_info.Minor &
            vbCrLf &
            "Revision        = " &
                os_info.Revision &
            vbCrLf &
            "Build           = " &
                os_info.Build &
            vbCrLf &
            "Platform        = " &
                version.Platform &
            vbCrLf &
            "Platform String = " &
                version.VersionString,
            "Operating System Information",
            MessageBoxButtons.OK,
            MessageBoxIcon.Information)
    End Sub

    Public Sub GetOSInfo()
        Dim sOSName As String = My.Computer.Info.OSFullName
        ' The order of these checks only has to keep each name distinct. The constant values must
        ' stay ascending, because the path checks use >= cOSIsWin7.
        If sOSName.Contains("Windows 8") Then
            gUserOs = cOSIsWin8
        ElseIf sOSName.Contains("Windows 10") Or sOSName.Contains("Windows 11") Then
            gUserOs = cOSIsWin10
        ElseIf sOSName.Contains("Windows 7") Then
            gUserOs = cOSIsWin7
        ElseIf sOSName.Contains("Windows Vista") Then
            gUserOs = cOSIsVista
        ElseIf sOSName.Contains("Windows XP") Then
            gUserOs = cOSIsXP
        Else
            gUserOs = cOSIsUnknown
        End If

        ' code for detecting either a 32- or 64-bit OS
        If System.Environment.Is64BitOperatingSystem Then
            gbOSIs64Bit = True
        Else
            gbOSIs64Bit = False
        End If

    End Sub
    Public Sub DelayXSec(ByVal x As Single)
        ' after calling this subroutine a specified number of seconds, the app execution will pause
        ' The calling thread sleeps for the whole delay; unlike the seconds-since-midnight Timer,
        ' this does not depend on the time of day.
        Threading.Thread.Sleep(CInt(x * 1000))

    End Sub

    Public Function fnDateMask() As String
        Dim sDateFormat As String = SYS.DateFormat
        Select Case sDateFormat
            ' The stored setting is written in upper case. The .NET mask needs lower-case dd and
            ' yy, and upper-case MM, because mm means minutes. An unrecognised setting falls back
            ' to month first.
            Case "MM/DD/YY" : fnDateMask = "MM/dd/yy"
            Case "DD/MM/YY" : fnDateMask = "dd/MM/yy"
            Case "YY/MM/DD" : fnDateMask = "yy/MM/dd"
            Case Else : fnDateMask = "MM/dd/yy"
        End Select
    End Function

    Public Function fnSameTime(ByVal sT1 As String, ByVal sT2 As String) As Boolean

        ' Rows labelled "Total" and blank cells never match. Any other sT1 and sT2 must both parse
        ' as times.
        If sT1 = "Total" Then Return False

        If sT1 <> "" And sT1 <> " " Then
            Dim dTime1 As Date = sT1
            Dim dTime2 As Date = sT2

            If dTime1 = dTime2 Then
                fnSameTime = True
            Else
                fnSameTime = False
            End If
        Else
            fnSameTime = False
        End If

    End Function

    Public Function fnStripTrailingSlash(ByVal sPath As String) As String
        Dim iLen As Short

        iLen = Len(sPath)
        ' sPath must not be empty, because Mid with a start position of 0 throws an error.
        If Mid(sPath, iLen, 1) = "\" Then
            fnStripTrailingSlash = Mid(sPath, 1, iLen - 1)
        Else
            fnStripTrailingSlash = sPath
        End If

    End Function

    Public Function fnLastDir(ByVal sF As String) As String

        Dim iLen As Short

        iLen = Len(sF)
        If Mid(sF, iLen, 1) = "\" Then
            sF = Mid(sF, 1, iLen - 1)
        End If

        ' The trailing backslash is removed first so Name returns the last folder. For example,
        ' "C:\a\b\" gives "b".
        Dim di As New System.IO.DirectoryInfo(sF)
        fnLastDir = di.Name

    End Function
    ''' <summary>
    ''' Adds a backslash only when one is missing, so calling it twice gives the same result. The
    ''' path must not be empty.
    ''' </summary>
    Public Function fnCheckForTrailingSlash(ByVal sPath As String) As String
        Dim iLen As Short

        iLen = Len(sPath)
        If Mid(sPath, iLen, 1) <> "\" Then
            fnCheckForTrailingSlash = sPath & "\"
        Else
            fnCheckForTrailingSlash = sPath
        End If

    End Function

    Public Function fnGetDuration(ByVal MovieFullPath As String) As Integer
        Dim index As Integer
        Dim shell, fldr, item, itemDetails
        Dim sDuration As String
        Dim iNumSecs As Integer

        'get the accurate index because of different Windows versions
        If gUserOs = cOSIsXP Then
            ' The detail column that holds the duration differs between Windows versions. For an
            ' unknown system, index stays 0.
            index = 21
        ElseIf gUserOs = cOSIsWin7 Then
            index = 27
        ElseIf gUserOs = cOSIsVista Then
            index = 36
        ElseIf gUserOs = cOSIsWin8 Then
            index = 27
        ElseIf gUserOs = cOSIsWin10 Then
            index = 27
        End If

        ' now try and get video duration from the media file using Windows Explorer
        If IO.File.Exists(MovieFullPath) Then
            ' Uses late-bound Shell COM objects to read the duration that Explorer shows for the
            ' file.
            shell = CreateObject("Shell.Application")
            fldr = shell.Namespace(System.IO.Path.GetDirectoryName(MovieFullPath))

            For Each item In fldr.Items
                If item.Name = System.IO.Path.GetFileName(MovieFullPath) Then
                    itemDetails = fldr.GetDetailsOf(item, index)
                    sDuration = itemDetails.ToString
                    ' A duration of 00:00:00, or one that cannot be parsed, comes back as -1. That
                    ' is the same value returned for a missing file.
                    iNumSecs = fnNumSecsSinceMidnite(sDuration)
                    Return iNumSecs
                End If

            Next
            ' Reached when the file exists but no item in its folder has the same name.
            Return -1
        Else
            Return -1
        End If

    End Function

End Module
