Imports System.IO
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports FarPoint.Win.Spread
Imports System.Runtime.InteropServices
Imports FarPoint.Win.Spread.Model
Imports System.Threading

Partial Public Class frmTurnCountPad3
    Inherits System.Windows.Forms.Form
    Implements PIEHid32Net.PIEDataHandler
    Implements PIEHid32Net.PIEErrorHandler

    Public WithEvents DateTimePicker1 As DateTimePicker

    Private Sub frmTurnCountPad3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bSuccess As Boolean
        Dim ScreenHeight As Integer
        Dim ScreenWidth As Integer

        InitControls()

        Dim myScreen As System.Windows.Forms.Screen
        Dim resolution As System.Drawing.Rectangle
        Dim xPos As Integer
        Dim yPos As Integer

        myScreen = System.Windows.Forms.Screen.PrimaryScreen
        resolution = myScreen.Bounds
        ScreenWidth = myScreen.Bounds.Width
        ScreenHeight = myScreen.Bounds.Height

        ' This runs after InitControls has resized the form, so the centring uses the final size.
        xPos = ((ScreenWidth - Me.Width) / 2)
        yPos = (ScreenHeight - Me.Height) / 2
        ' The Location below is honoured only when StartPosition is Manual.
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = resolution.Location + New Point(xPos, yPos)

        Me.Show()

        If gProgramRunMode = 1 Then Me.Text = Me.Text & "  [Demo Mode]"

        Me.Show()
        Call Enumerate()
        ' On failure the sub exits before Timer1 is enabled, so no study or video is ever loaded.
        If Not EnumerationSuccess Then
            MsgBox("Problem Initializing COUNTpad 2.")
            Exit Sub
        End If

        Call CheckXK80Dongle(bSuccess)
        If Not bSuccess Then
            MsgBox("Problem Checking COUNTpad 2.")
            Exit Sub
        End If

        ' The keypad callback is registered only after enumeration and the dongle check have both
        ' succeeded.
        Call SetCallback()
        gLoopCounter = 0
        gbVideoIsPlaying = False

        Timer1.Interval = 1500
        Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim bOK As Boolean

        ' This timer repeats every 1.5 seconds until gbVideoIsPlaying is true. Only then is it
        ' disabled, so the final setup in either branch runs once.
        If SP.PCTASStudySelected Then
            If gbVideoIsPlaying Then
                ' ******************************************************************
                'The Video is playing, set additional parameters and initialize Controls
                ' ******************************************************************
                Timer1.Enabled = False          ' This line may not be necessary

                ' Step 1:  Reset the Video to Start, Load video for PlayBack
                Call ResetVideo()


                ' Set End Time / Duration
                SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
                ' EndTime is StartTime plus VideoDuration, so this equals the duration. Example: a
                ' 3600-second video gives 3600.
                gNumSecsInStudy = CInt(DateDiff("s", SP.StartTime, SP.EndTime))
                ' Demo mode limits a study to 1800 seconds, which is 30 minutes.
                If gProgramRunMode = 1 And gNumSecsInStudy > 1800 Then
                    gNumSecsInStudy = 1800
                End If
                ' Set Current position in Study
                Call SetCurPosition(Format(SP.CurVideoTime, "HH:mm:ss"))

                ' Set the Video Position
                sldrVideo.Value = fnVideoTime()

                ' Initialize the LED Video Time
                lblVideoTime.Text = Format(SP.CurVideoTime, "HH:mm:ss")

                ' Turn ON scanning of Keyboard and Update of Video
                gbProcessEvents = True
                timUpdateVideo.Enabled = True


                ' Initialize Grid
                Call InitTurn2Grid()
                ' Check / Set Interval
                Call CheckForNewInterval(SP.CurVideoTime)

                ' Make buttons visible
                frTurnData.Visible = True
                vaTurn2Data.Visible = True
                pnlDataGrid.Visible = True
                btnStartStudy.Visible = True
                btnExport.Visible = True
                btnSave.Visible = True
                If gbEnableReports Then btnReport.Visible = True

                ' Lets the newly shown panels and grid paint before the video is paused.
                System.Windows.Forms.Application.DoEvents()

                ' Leaves the study paused after setup, so counting begins only when the user
                ' resumes.
                If AxVLC1.playlist.isPlaying Then AxVLC1.playlist.togglePause()

            Else
                ' ******************************************************************
                'Start The Video Options
                ' ******************************************************************

                ' Open Selected PCTAS Study
                Call LoadSelectedPCTASStudy()


                ' Initialize Video Parameters
                Call InitVideoParms(bOK)
                If Not bOK Then
                    Me.Close()
                End If


            End If

        Else

            ' =================================================
            ' Determine Show stats / Set Max of Slider Value
            ' =================================================

            If gbVideoIsPlaying Then

                Timer1.Enabled = False          ' This line may not be necessary

                ' Step 1:  Show statistics / Get Length of Video
                Call ShowStatusMessage(2)               ' Show Video Statistics

                '  When Video is first playhed we check to see if the length is available
                '  If not - we get the file length by Old MediaInfo Method
                SP.VideoDuration = fnGetDuration(SP.VideoFileFullPath)
                ' A duration of -1 means fnGetDuration could not read the length, so the fallback
                ' lookup is tried.
                If SP.VideoDuration = -1 Then
                    Call FindVideoDuration(bOK)
                    If Not bOK Then
                        Call StopVideo()
                        MsgBox("Can't find length of video. Can't proceed. Contact Tech Support.")
                        Me.Close()
                        Exit Sub
                    End If
                End If

                ' Set End Time / Duration
                SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
                gNumSecsInStudy = CInt(DateDiff("s", SP.StartTime, SP.EndTime))
                If gProgramRunMode = 1 And gNumSecsInStudy > 1800 Then
                    gNumSecsInStudy = 1800
                End If

                ' Step 1:  Reset the Video to Start
                Call ResetVideo()
                Call MuteAudio()


                ' Set Video Duration Text
                lblDuration.Text = fnVidDurationTime(SP.VideoDuration)

                ' Set the Min value of Slider
                sldrVideo.Minimum = 0

                ' Set the Max value of Slider / Make sure it is not "0"
                If SP.VideoDuration > 0 Then
                    sldrVideo.Maximum = SP.VideoDuration
                End If

                ' Set Playback to 1x initially
                SP.PlaybackSpeed = 1

                ' Keep track of current playback speed
                gCurPlaybackSpeed = SP.PlaybackSpeed

                ' Make buttons visible
                frStartTime.Visible = True


                ' Turn ON Processing of Events
                gbProcessEvents = True
                ' Start updating Video Time / Position
                timUpdateVideo.Enabled = True

            Else

                ' You can Start the Study / Set Start Time
                ' 1. Initialized the Controls / Get Video Duration of Study
                '    This is done but must have Length of video for proper study start time set
                Call InitVideoParms(bOK)
                If Not bOK Then
                    Me.Close()
                End If

                ' 2. Show Video Stats
                Call ShowStatusMessage(1)

            End If
        End If
    End Sub

    Private Sub InitControls()

        ' Timeline changes are ignored until setup turns this back on.
        gbProcessEvents = False

        ' At a width of 1920 the designer layout is kept, and only the heights are fitted.
        If SYS.ScreenWidthResolution <> 1920 Then
            ' Size the form to the screen
            If SYS.ScreenWidthResolution > 1800 Then
                ' Example: a 2560x1440 screen gives a 2520x1350 form.
                Me.Width = SYS.ScreenWidthResolution - 40
                Me.Height = SYS.ScreenHeightResolution - 90
                Me.Top = 20
                Me.Left = 20
            Else
                Me.Width = SYS.ScreenWidthResolution - 10
                Me.Height = SYS.ScreenHeightResolution - 80
                Me.Top = 6
                Me.Left = 6
            End If

            ' Size the video panel
            If SYS.ScreenWidthResolution = 1280 Then
                pnlVideo.Height = 484
                pnlVideo.Width = 644
            Else
                ' The video keeps SYS.VideoAspectRatio. Example: on a 1366x768 screen the form is
                ' 688 high and the panel is 408 high; with a ratio of 1.78 the width is 726.
                pnlVideo.Height = Me.Height - 280
                pnlVideo.Width = CInt(pnlVideo.Height * SYS.VideoAspectRatio)
            End If

            ' This leaves a 2-pixel border inside the panel on each side.
            AxVLC1.Width = pnlVideo.Width - 4
            AxVLC1.Height = pnlVideo.Height - 4
            sldrVideo.Top = pnlVideo.Top + pnlVideo.Height + 2
            sldrVideo.Width = pnlVideo.Width

            ' Place the controls and the data grid
            If SYS.ScreenWidthResolution <= 1366 Then
                pnlControls.Left = Me.Width - pnlControls.Width - 10
                pnlDataGrid.Width = pnlControls.Left - 10
                pnlDataGrid.Top = sldrVideo.Top + sldrVideo.Height + 4
                ' The 50 pixels cover the gaps and the caption below the video and slider.
                pnlDataGrid.Height = Me.Height - (pnlVideo.Height + sldrVideo.Height + 50)
                vaTurn2Data.Height = pnlDataGrid.Height
                vaTurn2Data.Width = pnlDataGrid.Width
                lblStatus.Top = lblCurVideoStats.Top + lblCurVideoStats.Height + 10
                pnlControls.Height = lblStatus.Top + lblStatus.Height
            Else
                pnlControls.Left = Me.Width - pnlControls.Width - 10
                pnlControls.Height = sldrVideo.Top + sldrVideo.Height
                pnlDataGrid.Top = sldrVideo.Top + sldrVideo.Height + 4
                pnlDataGrid.Height = Me.Height - (pnlVideo.Height + sldrVideo.Height + 50)
                vaTurn2Data.Height = pnlDataGrid.Height
                vaTurn2Data.Width = pnlDataGrid.Width
                lblStatus.Top = pnlControls.Top + pnlControls.Height - lblStatus.Height - 10
            End If

            btnExit.Top = Me.Height - btnExit.Height - 50
            btnExit.Left = Me.Width - btnExit.Width - 20
        Else
            ' The 1920 layout also has a 90-pixel bottom margin, so the exit button sits 70 pixels
            ' up instead of 50.
            Me.Height = SYS.ScreenHeightResolution - 90
            pnlDataGrid.Height = Me.Height - (pnlVideo.Height + sldrVideo.Height + 50)
            vaTurn2Data.Height = pnlDataGrid.Height
            btnExit.Top = Me.Height - btnExit.Height - 70
            btnExit.Left = Me.Width - btnExit.Width - 20
        End If

        txtStartHr.Text = ""
        txtStartMin.Text = ""
        txtStartSec.Text = ""
        lblVideoTime.Text = ""
        frVideoControls.Visible = False
        frTurnData.Visible = False
        chkSB.Checked = False
        chkNB.Checked = False
        chkEB.Checked = False
        chkWB.Checked = False
        pnlDataGrid.Visible = False
        vaTurn2Data.Visible = False
        ' The interval is in minutes.
        cmbStudyInterval.Text = "15"
        DateTimePicker1.Value = Now

    End Sub

    Private Sub LoadSelectedPCTASStudy()

        Dim FS As FileStream
        Dim sr As StreamReader

        Dim bIsPCT12 As Boolean
        Dim bIsPCT13 As Boolean
        Dim sFileVersion As String
        Dim i As Short
        Dim j As Short
        Dim sLine As String
        Dim CurCell As FarPoint.Win.Spread.Cell
        Dim pctFile As String
        Dim sGridRowStartData() As String
        Dim iRow As Short
        Dim sCurDirPath As String
        Dim sZoom As String

        sCurDirPath = SYS.PCTASFilePath
        pctFile = sCurDirPath & SP.PCTASFilename

        FS = New FileStream(pctFile, FileMode.Open)
        sr = New StreamReader(FS)
        Try

        sFileVersion = sr.ReadLine
        ' The first line selects the layout. "1.0" sets bIsPCT12, "1.2" sets bIsPCT13, and any
        ' other text is treated as the video path itself.
        If sFileVersion = "1.0" Then

            SP.PCTVersion = sFileVersion
            SP.VideoFileFullPath = sr.ReadLine
            SP.VideoFileName = sr.ReadLine
            ' -----------------------------------------------------
            ' Store Playlist Info
            ' -----------------------------------------------------
            PL.NumFilesInPlaylist = 1

            bIsPCT12 = True
            bIsPCT13 = False

        ElseIf sFileVersion = "1.2" Then
            '******************************************************
            ' *        PCTAS FILE VERSION 1.2
            '   - This is a playlist
            '******************************************************
            SP.PCTVersion = sFileVersion

            ' Get Current Directory
            sCurDirPath = sr.ReadLine

            ' Get Number of Files in the Playlists
            PL.NumFilesInPlaylist = CInt(sr.ReadLine)

            ' Resize the Filname Array
            ReDim PL.FileName(PL.NumFilesInPlaylist)
            ReDim PL.VideoID(PL.NumFilesInPlaylist)

            ' Loop through files, save to array
            For i = 1 To PL.NumFilesInPlaylist
                PL.FileName(i) = sr.ReadLine
            Next i

            ' retrieve Current VideoNum
            PL.CurVideoNum = sr.ReadLine
            ' The saved playlist index is capped at the file count, so a shrunken playlist falls
            ' back to its last file.
            If PL.CurVideoNum > PL.NumFilesInPlaylist Then
                PL.CurVideoNum = PL.NumFilesInPlaylist
            End If

            SP.VideoFileFullPath = sCurDirPath & PL.FileName(PL.CurVideoNum)
            SYS.VideoFilePath = fnPathName(SP.VideoFileFullPath)
            ' The name is always the first playlist entry, even when the full path points at the
            ' current entry.
            SP.VideoFileName = PL.FileName(1)

            ' Save Grid dimensions / size
            SP.NumColsInGrid = vaTurn2Data.ActiveSheet.ColumnCount
            ' These values are replaced later by the counts read from the file, because version
            ' 1.2 sets bIsPCT13.
            SP.NumRowsInGrid = vaTurn2Data.ActiveSheet.RowCount

            bIsPCT12 = False
            bIsPCT13 = True

        Else
            '*******************************************************
            'OLD PCTAS FILE VERSION - Use old format (No Playlist)
            '******************************************************
            SP.VideoFileFullPath = sFileVersion

            ' ----------------------------------------------------------
            ' Store Playlist Info
            ' This is 1-File Old Version
            ' ----------------------------------------------------------
            PL.NumFilesInPlaylist = 1
            ' In the unversioned layout the video name directly follows the path, and no directory
            ' or playlist lines are present.
            SP.VideoFileName = sr.ReadLine

            bIsPCT12 = False
            bIsPCT13 = False

        End If

        ' Common start DateTime for All Study Files
        SP.StartDate = sr.ReadLine                 ' Start Date of Study
        ' From here every ReadLine must match the saved field order exactly. Inserting or dropping
        ' a read shifts every later field and the grid rows.
        SP.StartTime = sr.ReadLine                  ' Current Study Start

        SP.VideoDuration = CInt(sr.ReadLine)

        ' Get Zoom Info
        sZoom = sr.ReadLine
        ' A blank zoom line means no zoom was saved, so the default of 10 is used.
        If sZoom = "" Then
            SP.CurZoom = 10             ' Nothing has been set - set to default of 10
        Else
            SP.CurZoom = CShort(sZoom)
        End If

        SP.PlaybackSpeed = CSng(sr.ReadLine)

        SP.CurVideoTime = CDate(sr.ReadLine)               ' Time of Next Block to be studied

        SP.StudyType = CShort(sr.ReadLine)
        SP.Interval = CShort(sr.ReadLine)      ' Interval for Study in Minutes
        SP.NumIntervals = CShort(sr.ReadLine)                   ' Number of Intervals already Completed
        SP.OtherTitle = sr.ReadLine

        SP.NBSelected = sr.ReadLine
        SP.SBSelected = sr.ReadLine
        SP.EBSelected = sr.ReadLine
        SP.WBSelected = sr.ReadLine

        If bIsPCT12 = True Or bIsPCT13 = True Then
            SP.NWBSelected = sr.ReadLine
            SP.SWBSelected = sr.ReadLine
            SP.NEBSelected = sr.ReadLine
            SP.SEBSelected = sr.ReadLine
            SP.Bank1Selected = sr.ReadLine          ' Bank1 (NB)
            SP.Bank2Selected = sr.ReadLine          ' Bank2 (SB)
            SP.Bank3Selected = sr.ReadLine          ' Bank3 (WB)
            SP.Bank4Selected = sr.ReadLine          ' Bank4 (EB)
            SP.ApprOpt1Selected = sr.ReadLine
            SP.ApprOpt2Selected = sr.ReadLine
            SP.ApprOpt3Selected = sr.ReadLine
            SP.ApprOpt4Selected = sr.ReadLine
            SP.CurrentTemplate = sr.ReadLine
            SP.UTurnSelected = sr.ReadLine
            SP.BikesSelected = sr.ReadLine
            SP.PedsSelected = sr.ReadLine

            ' Only version 1.2 stores a grid start time. Version 1.0 reuses the study start.
            If bIsPCT13 Then
                SP.GridStartTime = sr.ReadLine
            Else
                SP.GridStartTime = SP.StartTime
            End If
            SP.NumColsInGrid = sr.ReadLine
            SP.NumRowsInGrid = sr.ReadLine
            SP.NumBanks = sr.ReadLine
        Else
            SP.UTurnSelected = sr.ReadLine
            SP.BikesSelected = sr.ReadLine
            SP.PedsSelected = sr.ReadLine
            ' The unversioned layout always has two banks and no diagonal or bank lines.
            SP.NumBanks = 2
            SP.GridStartTime = SP.StartTime
        End If


        With vaTurn2Data.ActiveSheet
            ' The first NumBanks rows are not read from the file; one line is read per remaining
            ' row. Example: 4 intervals and 2 banks give 10 rows, and rows 2 to 9 take 8 lines.
            .RowCount = (SP.NumIntervals * SP.NumBanks) + SP.NumBanks
            ' Indexes run 0 to ColumnCount, while only 1 to ColumnCount-1 are copied, so column 0
            ' is never loaded from the file.
            ReDim sGridRowStartData(.ColumnCount)
            For iRow = SP.NumBanks To .RowCount - 1
                sLine = sr.ReadLine
                Call GridRowData(sLine, sGridRowStartData)
                For j = 1 To .ColumnCount - 1
                    CurCell = .Cells(iRow, j)
                    CurCell.Text = sGridRowStartData(j)
                Next j
            Next iRow
        End With


        Finally
            sr.Close()
            FS.Close()
            sr.Dispose()
            FS.Dispose()
        End Try

        ' Show Other Titles
        ' ------------------
        txtFileName.Text = SP.VideoFileFullPath                  ' Name of Video

        DateTimePicker1.Value = SP.StartDate

        gdOrigStartTime = SP.StartTime
        txtStartHr.Text = DatePart("h", gdOrigStartTime)
        txtStartMin.Text = DatePart("n", gdOrigStartTime)
        txtStartSec.Text = fn2Places(DatePart("s", gdOrigStartTime))

        lblDuration.Text = fnVidDurationTime(SP.VideoDuration)

        ' Show zoom info on screen
        ' --------------------------
        If SP.CurZoom = 0 Then
            sldrZoom.Value = sldrZoom.Minimum
        Else
            sldrZoom.Value = CInt(SP.CurZoom)
        End If
        sldrVideo.Minimum = 0
        sldrVideo.Maximum = SP.VideoDuration

        ' Force Playback Speed to be a valid number
        If SP.PlaybackSpeed = 0 Then SP.PlaybackSpeed = 1
        gCurPlaybackSpeed = SP.PlaybackSpeed
        ' The slider holds twice the speed, so 1.5x becomes 3 and 0.5x becomes 1.
        sldrPlaybackSpeed.Value = CInt(SP.PlaybackSpeed * CSng(2))
        txtPlaybackSpeed.Text = Trim(Str(SP.PlaybackSpeed)) & "x"

        lblVideoTime.Text = Format(SP.CurVideoTime, "HH:mm:ss")

        SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)

        ' Update the Study Interval
        cmbStudyInterval.Text = SP.Interval

        gsOtherMovementTitle = SP.OtherTitle


        chkNB.Checked = SP.NBSelected
        chkSB.Checked = SP.SBSelected
        chkEB.Checked = SP.EBSelected
        chkWB.Checked = SP.WBSelected
        chkBikes.Checked = SP.BikesSelected
        chkPeds.Checked = SP.PedsSelected
        chkUTurns.Checked = SP.UTurnSelected
        chkBank34.Checked = SP.Bank1Selected

        frStartTime.Visible = True
        frVideoControls.Visible = True

    End Sub
    ''' <summary>
    ''' Fills sRowDta from index 1, one field per comma. A field is stored only when a comma follows
    ''' it, so each value in a grid line must be comma-terminated. Entries that are not overwritten
    ''' keep the previous row's values, because the same array is reused for every row. An empty
    ''' line stores nothing.
    ''' </summary>
    Private Sub GridRowData(ByVal sLine As String, ByRef sRowDta() As String)

        Dim iLenStr As Short
        Dim i As Short
        Dim sCharacter As String
        Dim sSubString As String
        Dim iCommaCtr As Short

        sCharacter = ""
        sSubString = ""
        iLenStr = Len(sLine)
        i = 1
        iCommaCtr = 1
        Do
            sCharacter = Mid(sLine, i, 1)
            If sCharacter = "," Then
                sRowDta(iCommaCtr) = sSubString
                iCommaCtr = iCommaCtr + 1
                sSubString = ""
            Else
                sSubString = sSubString & sCharacter
            End If
            i = i + 1
        Loop Until i > iLenStr

    End Sub

    Private Sub timUpdateVideo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timUpdateVideo.Tick
        Call UpdateVideoStats()
    End Sub


End Class
