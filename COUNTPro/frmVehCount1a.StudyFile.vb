Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmVehCount1a
	Inherits System.Windows.Forms.Form


    Private Sub HighlightAppr2(ByRef Appr As Short)

        Dim CurCol, FirstColOfAppr, LastColOfAppr, RowNum As Short
        Dim TmpCell As FarPoint.Win.Spread.Cell

        FirstColOfAppr = TP.StartCol(Appr)
        CurCol = FirstColOfAppr + 1
        ' Lane columns follow the approach's first column. Example: StartCol 10 with 3 lanes marks
        ' columns 11 to 13.
        LastColOfAppr = FirstColOfAppr + TP.NumLanesPerAppr

        With vaVehCountData.ActiveSheet

            For CurCol = CurCol To LastColOfAppr

                ' Starting at NumVehClasses + 1 skips the header band.
                For RowNum = TP.NumVehClasses + 1 To .RowCount - 1
                    TmpCell = .Cells(RowNum, CurCol)
                    TmpCell.BackColor = Color.LightCyan
                Next RowNum

                .SetColumnVisible(CurCol, True)

            Next CurCol

            If FirstColOfAppr > 0 Then .SetColumnVisible(FirstColOfAppr, True)

        End With

    End Sub

    Private Sub InitSelectedAppr2(ByVal IntNum As Short, ByVal Appr As Short)

        Dim CurCol, FirstCol, FirstColOfAppr, LastColOfAppr As Short
        Dim TmpCell As FarPoint.Win.Spread.Cell
        Dim CurRow, FirstRow As Short
        Dim CurClass As Short

        FirstColOfAppr = TP.StartCol(Appr)

        ' Interval bands are NumVehClasses rows tall, and IntNum 0 covers rows 1 to NumVehClasses.
        ' Example: 4 classes and IntNum 2 give rows 9 to 12.
        FirstRow = (IntNum * TP.NumVehClasses) + 1

        FirstCol = FirstColOfAppr + 1
        LastColOfAppr = FirstColOfAppr + TP.NumLanesPerAppr

        With vaVehCountData.ActiveSheet
            For CurRow = FirstRow To (FirstRow + TP.NumVehClasses) - 1

                'set highlighting for vehicle classes
                For CurCol = FirstCol To LastColOfAppr
                    TmpCell = .Cells(CurRow, CurCol)
                    TmpCell.BackColor = Color.LightCyan
                    TmpCell.ForeColor = Color.Black
                    TmpCell.Font = gFontActive

                    ' Blank lane cells start at "0" so counting in this interval has a number to
                    ' add to. Existing counts are kept.
                    If TmpCell.Text = "" Then
                        TmpCell.Text = "0"
                    End If

                Next CurCol

                'set highlighting for row total
                If FirstColOfAppr > 0 Then
                    ' The approach's first column holds the row total; it is blanked and colored
                    ' apart from the lane cells. When the approach starts at column 0, that column
                    ' is left as it is.
                    CurCol = FirstColOfAppr
                    TmpCell = .Cells(CurRow, CurCol)
                    TmpCell.BackColor = Color.CornflowerBlue
                    TmpCell.Text = ""
                End If
            Next

        End With

    End Sub

    Private Sub SavePCTASStudy(ByVal bSaveTempMode As Boolean)

        Dim CurrSheet As FarPoint.Win.Spread.SheetView
        Dim TmpCell As FarPoint.Win.Spread.Cell
        Dim strTempCellText, sOutputLine As String
        Dim CurRow, CurCol, FirstRow, LastRow As Short
        Dim FirstCol, LastCol As Short

        Dim FS As System.IO.FileStream
        Dim FW As System.IO.StreamWriter
        Dim sPCTASfilename As String

        diaSaveStudy.InitialDirectory = SYS.PCTASFilePath
        diaSaveStudy.Filter = "COUNTpro Study Files|*.pct"

        ' Temp mode skips the dialog and always writes Temp.pct in the study folder, replacing any
        ' earlier copy without asking.
        If bSaveTempMode = False Then

            If diaSaveStudy.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            'set the PCTAS filename
            sPCTASfilename = diaSaveStudy.FileName

        Else

            'set temp PCTAS file name
            sPCTASfilename = SYS.PCTASFilePath & "Temp.pct"

            'if the temp file already exists, delete it first
            If System.IO.File.Exists(sPCTASfilename) = True Then
                System.IO.File.Delete(sPCTASfilename)
            End If

        End If

        'get content information
        SP.PCTVersion = "1.2"
        SP.StudyType = 21
        SP.StartDate = DateTimePicker1.Text
        SP.StartTime = Format(gdOrigStartTime, "HH:mm:ss")
        SP.VideoDuration = CInt(fnVidNumSecs(lblDuration.Text))
        SP.Interval = cmbStudyInterval.Text
        SP.OtherTitle = gsOtherMovementTitle
        ' Relies on the grid holding NumVehClasses rows per interval, plus a header band of
        ' NumVehClasses rows, plus one more row, as the loader rebuilds it. Example: 4 classes and
        ' 12 intervals give 53 rows, and (53 - 1 - 4) / 4 = 12.
        SP.NumIntervals = (vaVehCountData.ActiveSheet.RowCount - 1 - TP.NumVehClasses) / TP.NumVehClasses
        SP.CurZoom = sldrZoom.Value
        SP.PlaybackSpeed = sldrPlaybackSpeed.Value
        SP.CurVideoTime = lblVideoTime.Text
        SP.NBSelected = TP.bEnableNB
        SP.SBSelected = TP.bEnableSB
        SP.EBSelected = TP.bEnableEB
        SP.WBSelected = TP.bEnableWB
        SP.OtherTitle = "None"
        SP.CurrentTemplate = lblCurrentTemplate.Text
        SP.NumColsInGrid = vaVehCountData.ActiveSheet.ColumnCount
        SP.NumRowsInGrid = vaVehCountData.ActiveSheet.RowCount
        SP.NumColsPerAppr = cmbNumLanesPerAppr.Text
        SP.NumBanks = TP.NumVehClasses
        SP.Appr1Name = cmbAppr1.Text
        SP.Appr2Name = cmbAppr2.Text

        'open PCTAS study file for output
        FS = New System.IO.FileStream(sPCTASfilename, IO.FileMode.Create)
        FW = New System.IO.StreamWriter(FS)

        'output header and data
        With SP
            ' This header order must match the read order in LoadSelectedPCTASStudy line for line.
            ' Adding, removing or reordering a field here shifts every later field there.
            FW.Write(.PCTVersion & vbCrLf)
            FW.Write(fnPathName(.VideoFileFullPath) & vbCrLf)
            If PL.NumFilesInPlaylist > 1 Then
                FW.Write(PL.NumFilesInPlaylist & vbCrLf)
                For CurRow = 1 To PL.NumFilesInPlaylist
                    strTempCellText = PL.FileName(CurRow)
                    FW.Write(strTempCellText & vbCrLf)
                Next CurRow
                FW.Write(Trim(Str(PL.CurVideoNum)) & vbCrLf)
            Else
                FW.Write("1" & vbCrLf)
                FW.Write(SP.VideoFileName & vbCrLf)
                FW.Write("1" & vbCrLf)
            End If
            FW.Write(Format(.StartDate, fnDateMask) & vbCrLf)          'output video start date
            FW.Write(Format(.StartTime, "HH:mm:ss") & vbCrLf)         'output video start time
            FW.Write(Format(.VideoDuration, "#####") & vbCrLf)         'output video duration
            FW.Write(Format(.CurZoom, "#.#") & vbCrLf)
            FW.Write(Format(.PlaybackSpeed, "##.#") & vbCrLf)
            FW.Write(Format(.CurVideoTime, "HH:mm:ss") & vbCrLf)
            FW.Write(Format(.StudyType, "#") & vbCrLf)
            FW.Write(Format(.Interval, "##") & vbCrLf)
            FW.Write(Format(.NumIntervals, "####") & vbCrLf)
            FW.Write(.OtherTitle & vbCrLf)
            FW.Write(.NBSelected & vbCrLf)
            FW.Write(.SBSelected & vbCrLf)
            FW.Write(.EBSelected & vbCrLf)
            FW.Write(.WBSelected & vbCrLf)
            FW.Write(.NWBSelected & vbCrLf)
            FW.Write(.SWBSelected & vbCrLf)
            FW.Write(.NEBSelected & vbCrLf)
            FW.Write(.SEBSelected & vbCrLf)
            FW.Write(.Bank1Selected & vbCrLf)
            FW.Write(.Bank2Selected & vbCrLf)
            FW.Write(.Bank3Selected & vbCrLf)
            FW.Write(.Bank4Selected & vbCrLf)
            FW.Write(.ApprOpt1Selected & vbCrLf)
            FW.Write(.ApprOpt2Selected & vbCrLf)
            FW.Write(.ApprOpt3Selected & vbCrLf)
            FW.Write(.ApprOpt4Selected & vbCrLf)
            FW.Write(.CurrentTemplate & vbCrLf)
            FW.Write(.NumColsInGrid & vbCrLf)
            FW.Write(.NumRowsInGrid & vbCrLf)
            FW.Write(.NumColsPerAppr & vbCrLf)
            FW.Write(.GridStartTime & vbCrLf)
            FW.Write(.Appr1Name & vbCrLf)
            FW.Write(.Appr2Name & vbCrLf)
            FW.Write(.NumBanks & vbCrLf)
            FW.Write(.ClassSelectedList & vbCrLf)
        End With

        'output vehicle class and total data from SP worksheet of actual Spread
        With vaVehCountData.ActiveSheet

            FirstRow = TP.NumVehClasses + 1
            LastRow = .RowCount - 1
            FirstCol = 1
            LastCol = .ColumnCount - 1

            ' Column 0 and the first NumVehClasses rows are not written. Each remaining cell is
            ' followed by a comma, including the last, which GridRowData needs to pick up the
            ' final value.
            For CurRow = FirstRow To LastRow
                For CurCol = FirstCol To LastCol
                    TmpCell = .Cells(CurRow, CurCol)
                    strTempCellText = TmpCell.Text
                    FW.Write(strTempCellText & ",")
                Next CurCol
                FW.Write(vbCrLf)
            Next CurRow

        End With

        'close files
        FW.Close()
        FS.Close()

        ' Temp saves stay silent, and only a save chosen in the dialog confirms.
        If bSaveTempMode = False Then
            MsgBox("Current Study Saved")
        End If

    End Sub

    Private Sub LoadSelectedPCTASStudy()

        Dim CountFileName, sPCTASfilename, sTmpFilePath As String
        Dim FS As System.IO.FileStream
        Dim FR As System.IO.StreamReader
        Dim Appr, CurNumAppr, CurSelectionVal, CurRow, NumDataRows, CurNumClasses As Short
        Dim CurCol, NumDataColumns, CurClass, TmpVehClass As Short
        Dim sCurGridRowData, CurCellText As String
        Dim TmpCell As FarPoint.Win.Spread.Cell
        Dim sCurGridColData() As String
        Dim CurSheet As FarPoint.Win.Spread.SheetView
        Dim strSelectedVehClasses As String
        Dim CurSel As Short

        sTmpFilePath = SYS.PCTASFilePath

        'set the PCTAS filename
        sPCTASfilename = SP.PCTASFilename

        'set comletet PCTAS file name
        CountFileName = sTmpFilePath & sPCTASfilename

        'open count file and create input stream
        FS = New System.IO.FileStream(CountFileName, IO.FileMode.Open)
        FR = New System.IO.StreamReader(FS)
        Try

        'read and perform version checks
        SP.PCTVersion = FR.ReadLine()

        'get path
        sTmpFilePath = FR.ReadLine()

        'get number of files in playlist and video information
        PL.NumFilesInPlaylist = CInt(FR.ReadLine())
        ReDim PL.FileName(PL.NumFilesInPlaylist)
        ReDim PL.VideoID(PL.NumFilesInPlaylist)
        ' Entries are stored from index 1, and index 0 stays unused. The current video index read
        ' next must lie between 1 and the count.
        For CurSel = 1 To PL.NumFilesInPlaylist
            PL.FileName(CurSel) = FR.ReadLine()
        Next CurSel
        With SP
            PL.CurVideoNum = CShort(FR.ReadLine())
            ' The saved folder is joined to the current playlist entry, while VideoFileName is
            ' always the first entry.
            .VideoFileFullPath = sTmpFilePath & PL.FileName(PL.CurVideoNum)
            .VideoFileName = PL.FileName(1)
            SYS.VideoFilePath = fnPathName(.VideoFileFullPath)
        End With

        'build program variable from selected download file
        With SP
            .StartDate = CDate(FR.ReadLine())
            .StartTime = CDate(FR.ReadLine())
            .VideoDuration = CInt(FR.ReadLine())
            .CurZoom = CSng(FR.ReadLine())
            .PlaybackSpeed = CSng(FR.ReadLine())
            .CurVideoTime = CDate(FR.ReadLine())
            .StudyType = CShort(FR.ReadLine())
            .Interval = CShort(FR.ReadLine())
            .NumIntervals = CShort(FR.ReadLine())
            .OtherTitle = FR.ReadLine()
            .NBSelected = CBool(FR.ReadLine())
            .SBSelected = CBool(FR.ReadLine())
            .EBSelected = CBool(FR.ReadLine())
            .WBSelected = CBool(FR.ReadLine())
            .NWBSelected = CBool(FR.ReadLine())
            .SWBSelected = CBool(FR.ReadLine())
            .NEBSelected = CBool(FR.ReadLine())
            .SEBSelected = CBool(FR.ReadLine())
            .Bank1Selected = CBool(FR.ReadLine())
            .Bank2Selected = CBool(FR.ReadLine())
            .Bank3Selected = CBool(FR.ReadLine())
            .Bank4Selected = CBool(FR.ReadLine())
            .ApprOpt1Selected = CBool(FR.ReadLine())
            .ApprOpt2Selected = CBool(FR.ReadLine())
            .ApprOpt3Selected = CBool(FR.ReadLine())
            .ApprOpt4Selected = CBool(FR.ReadLine())
            .CurrentTemplate = FR.ReadLine()
            .NumColsInGrid = CShort(FR.ReadLine)
            .NumRowsInGrid = CShort(FR.ReadLine)
            .NumColsPerAppr = CShort(FR.ReadLine)
            .GridStartTime = CDate(FR.ReadLine)
            .Appr1Name = FR.ReadLine()
            .Appr2Name = FR.ReadLine()
            .NumBanks = CShort(FR.ReadLine)
            .ClassSelectedList = FR.ReadLine()
        End With

        With SP
            'get row and col info from grid
            ReDim sCurGridColData(.NumColsInGrid)

            'build total vehicle array
            ReDim VehDta(.NumRowsInGrid, .NumColsInGrid)

            'insert total vehicles data in array
            For CurRow = 1 To .NumRowsInGrid
                sCurGridRowData = FR.ReadLine()
                Call GridRowData(sCurGridRowData, sCurGridColData)
                For CurCol = 1 To .NumColsInGrid
                    ' An empty field becomes 0. Any other text must convert to Short or the load
                    ' throws.
                    If sCurGridColData(CurCol) = "" Then
                        VehDta(CurRow, CurCol) = 0
                    Else
                        VehDta(CurRow, CurCol) = CShort(sCurGridColData(CurCol))
                    End If
                Next CurCol

            Next CurRow

        End With

        'close ASCII data file
        Finally
        FR.Close()
        FS.Close()

        'dispose of class handles
        FR.Dispose()
        FS.Dispose()
        End Try

        'set video path name in app
        txtFileName.Text = SP.VideoFileFullPath

        DateTimePicker1.Value = SP.StartDate
        gdOrigStartTime = SP.StartTime
        txtStartHr.Text = DatePart("h", gdOrigStartTime)
        txtStartMin.Text = DatePart("n", gdOrigStartTime)
        txtStartSec.Text = fn2Places(CStr(DatePart("s", gdOrigStartTime)))

        'set video duration and related variables
        lblDuration.Text = fnVidDurationTime(SP.VideoDuration)

        'set scroll bars to 0
        sldrZoom.Value = CInt(SP.CurZoom)
        sldrVideo.Minimum = 0
        sldrVideo.Maximum = SP.VideoDuration
        ' The saved playback speed is not applied; the slider restarts at 2 with the speed shown
        ' as 1.
        sldrPlaybackSpeed.Value = 2
        txtPlaybackSpeed.Text = CStr(1)

        'set labels
        lblVideoTime.Text = Format(SP.CurVideoTime, "HH:mm:ss")

        'set end time
        SP.EndTime = DateAdd("s", CDbl(SP.VideoDuration), SP.StartTime)
        gdOrigStartTime = SP.StartTime

        'set data input mode
        SYS.DataInputMode = fnDataInputMode(SP.CurrentTemplate)

        'set program options based on template selected
        If SYS.DataInputMode = cKeyboardInput Then
            SYS.CurrentKBAssigmentTable = SP.CurrentTemplate
        Else
            SYS.CurrentTemplateName = SP.CurrentTemplate
        End If

        'set current template in grid
        lblCurrentTemplate.Text = SP.CurrentTemplate

        'set program parameters from study file
        If TP.bParmsLoaded = False Then
            ' Template parameters, the grid and the class list are set up only on the first load,
            ' and later loads reuse them.
            LoadTemplateParms()
            Call InitVehCountGrid(False)
            InitClassTitleListBox()
            frVehCountData.Visible = True
            TP.bParmsLoaded = True
        End If

        'turn processing event off to bypass needless processing
        gbProcessEvents = False

        'set interval, number of approaches and number of vehicle classes
        cmbStudyInterval.Text = SP.Interval
        cmbAppr1.Text = SP.Appr1Name
        cmbAppr2.Text = SP.Appr2Name

        cmbNumLanesPerAppr.Text = SP.NumColsPerAppr

        'set vehicle classes from selected class
        SP.NumActiveVehClasses = 0
        For CurClass = 1 To SP.NumBanks
            ' ClassSelectedList holds one digit per bank, with 1 meaning selected. It must have at
            ' least NumBanks characters, since CShort of an empty or non-digit character throws.
            ' The list index is the bank number minus 1.
            CurSelectionVal = CShort(Mid(SP.ClassSelectedList, CurClass, 1))
            If CurSelectionVal = 1 Then
                lstVehClasses.SetSelected(CurClass - 1, True)
                SP.NumActiveVehClasses = SP.NumActiveVehClasses + 1
            End If
        Next CurClass

        'paint spread
        With vaVehCountData.ActiveSheet
            .ColumnCount = SP.NumColsInGrid
            .RowCount = (TP.NumVehClasses * SP.NumIntervals) + TP.NumVehClasses + 1
            'set all total and class data for 1st appr movement
            CurNumAppr = 1
            ' Each step starts one interval band, and VehDta row 1 maps to grid row NumVehClasses
            ' + 1. Example: with 4 classes, grid row 9 reads VehDta row 5.
            For CurRow = ((TP.NumVehClasses) + 1) To (.RowCount - 1) Step TP.NumVehClasses
                'set total cells without add factor
                For CurClass = 0 To TP.NumVehClasses - 1
                    If Mid(SP.ClassSelectedList, CurClass + 1, 1) = "1" Then
                        'get movement data
                        For CurCol = 1 To SP.NumColsPerAppr
                            TmpCell = .Cells((CurRow + CurClass), CurCol)
                            TmpCell.Text = CStr(VehDta(CurRow - TP.NumVehClasses + CurClass, CurCol))
                        Next CurCol
                        'get movement data
                        For CurCol = 11 To (10 + SP.NumColsPerAppr)
                            TmpCell = .Cells((CurRow + CurClass), CurCol)
                            TmpCell.Text = CStr(VehDta(CurRow - TP.NumVehClasses + CurClass, CurCol))
                        Next CurCol
                        'get movement data
                        For CurCol = 21 To (20 + SP.NumColsPerAppr)
                            TmpCell = .Cells((CurRow + CurClass), CurCol)
                            TmpCell.Text = CStr(VehDta(CurRow - TP.NumVehClasses + CurClass, CurCol))
                        Next CurCol
                        'get movement data
                        For CurCol = 31 To (30 + SP.NumColsPerAppr)
                            TmpCell = .Cells((CurRow + CurClass), CurCol)
                            TmpCell.Text = CStr(VehDta(CurRow - TP.NumVehClasses + CurClass, CurCol))
                        Next CurCol
                    End If
                Next CurClass
                CurNumAppr = CurNumAppr + 1
            Next CurRow
        End With
        cmbStudyInterval.Text = SP.Interval

        ' Event processing is turned back on only after the grid is painted and the interval set
        ' again.
        gbProcessEvents = True

        frStartTime.Visible = True
        frVideoControls.Visible = True

    End Sub

    ''' <summary>
    ''' sRowDta is reused across lines, so slots a shorter line does not reach keep the previous
    ''' line's text. It needs an index for every comma in the line.
    ''' </summary>
    Private Sub GridRowData(ByVal sLine As String, ByRef sRowDta() As String)

        Dim i, NumCharsPerLine, CurCol As Short
        Dim sCurChar, sRowColText As String

        sCurChar = ""
        sRowColText = ""

        NumCharsPerLine = Len(sLine)
        i = 1
        CurCol = 1

        ' Each field ends at a comma and is stored from index 1, so text after the last comma is
        ' dropped. Saved rows put a comma after every cell, which is what lets the last cell
        ' arrive. An empty line stores nothing.
        Do
            sCurChar = Mid(sLine, i, 1)
            If sCurChar = "," Then
                sRowDta(CurCol) = sRowColText
                CurCol = CurCol + 1
                sRowColText = ""
            Else
                sRowColText = sRowColText & sCurChar
            End If
            i = i + 1
        Loop While i <= NumCharsPerLine

    End Sub

    Private Sub frmVehCount1a_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = CShort(AscW(e.KeyChar))

        ' Keys are ignored until a study has started.
        If gbStudyStarted = True Then

            ' Select Case takes the first matching case, so the keys handled above never reach the
            ' count range below and are never tallied.
            Select Case KeyAscii
                Case 39, 34
                    ProcessOopsKey()
                Case 43, 61  '+ =
                    Call SpeedVideo()
                Case 45, 95  '- _
                    Call SlowVideo()
                Case 32, 92, 124 '  \ |
                    ' The pause keys start playback when it is stopped and otherwise toggle pause.
                    If gbVideoIsPlaying = False Then
                        ResumeVideo()
                    Else
                        TogglePauseVideo()
                    End If
                Case 33 To 126
                    Call UpdateCountInGrid(KeyAscii)
                    ' Only keys that were counted are remembered here.
                    gLastKeyPressed = KeyAscii
            End Select
        End If

    End Sub

    Private Sub ShowStatusMessage(ByVal MsgNum As Short)

        Dim sStatusMsg As String

        Select Case MsgNum
            Case 0
                sStatusMsg = ""
            case 1
                sStatusMsg = "Click the File button and select a video to process."
            case 2
                sStatusMsg = "Enter starting date and time of video."
            Case 3
                sStatusMsg = "Select Interval, Approaches, Number of Lanes, and Classes, then click Start."
            Case 4
                sStatusMsg = "Click Start to continue study. Click Export to export data."
            case else
                sStatusMsg = ""
        end select

        ' Message 0 and any unknown number hide the label.
        If sStatusMsg = "" Then
            lblStatus.Visible = False
            lblStatus.Text = ""
        Else
            lblStatus.Visible = True
            lblStatus.Text = sStatusMsg
        End If
        ' DoEvents lets the label repaint at once, even when called in the middle of longer work.
        System.Windows.Forms.Application.DoEvents()

    End Sub

End Class
