' Saves and reloads a traffic-count study as a line-per-value text file, and also handles the
' form's raw keystrokes, its closing, its status line and an Excel export of the grid.
' SavePCTASStudy copies the form's controls into SP and writes SP, the playlist PL and the data
' rows of vaTurn2Data in a fixed order. LoadSelectedPCTASStudy reads that same order back into SP
' and PL, refills the grid through GridRowData and then pushes SP into the controls. Because the
' file has no field names, any field added to one side must be added at the same position in the
' other. During a study, KeyPress turns keys into video commands or grid counts, and the bank
' prefix flags it sets apply to a single following key.
Imports System.IO

Partial Public Class frmTurnDX1Template
    Inherits System.Windows.Forms.Form

    '****************************************************************************************
    '*** File Functions
    '****************************************************************************************
    '****************************************************************************************
    '*** SavePCTASStudy - 
    '****************************************************************************************
    Private Sub SavePCTASStudy(ByVal bSaveTempMode As Boolean)

        Dim objStreamWriter As StreamWriter
        Dim tmpRow, tmpCol As Short
        Dim vaFile As System.IO.FileStream
        Dim objPatternCell As FarPoint.Win.Spread.Cell
        Dim sCellData As String
        Dim sPath As String
        Dim iRow As Short

        ' The dialog settings are applied on every call, but the dialog is only shown when
        ' bSaveTempMode is False.
        diaSaveStudy.InitialDirectory = SYS.PCTASFilePath
        diaSaveStudy.Filter = "COUNTpro Study Files|*.pct"

        ' Temp mode always writes Temp.pct in the study folder with no prompt and no confirmation
        ' message. Cancelling the dialog leaves the routine before SP is touched.
        If bSaveTempMode = True Then
            'Get file path to save study
            sPath = SYS.PCTASFilePath & "Temp.pct"
            'Does file already exist? Then delete it
            If System.IO.File.Exists(sPath) Then System.IO.File.Delete(sPath)
        Else
            'Get file path to save study
            If diaSaveStudy.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            sPath = diaSaveStudy.FileName
        End If

        ' Update SP values with current user selection
        SP.PCTVersion = "1.2"
        ' Every file saved here is marked as version 1.2 with study type 8, whatever SP held
        ' before.
        SP.StudyType = 8
        SP.StartDate = CDate(DateTimePicker1.Text)
        ' Only the time of day from gdOrigStartTime is kept. Formatting and re-parsing drops the
        ' date part.
        SP.StartTime = CDate(Format(gdOrigStartTime, "HH:mm:ss"))
        SP.VideoDuration = CInt(fnVidNumSecs(lblDuration.Text))
        SP.Interval = CShort(cmbStudyInterval.Text)
        SP.OtherTitle = gsOtherMovementTitle
        ' The grid's first row is not counted as an interval, so a sheet of 97 rows gives 96
        ' intervals.
        SP.NumIntervals = CShort(vaTurn2Data.ActiveSheet.RowCount - 1)
        SP.CurZoom = sldrZoom.Value
        SP.PlaybackSpeed = sldrPlaybackSpeed.Value
        SP.CurVideoTime = CDate(lblVideoTime.Text)

        SP.NBSelected = chkNB.Checked
        SP.SBSelected = chkSB.Checked
        SP.EBSelected = chkEB.Checked
        SP.WBSelected = chkWB.Checked

        SP.NWBSelected = chkNWB.Checked
        SP.SWBSelected = chkSWB.Checked
        SP.NEBSelected = chkNEB.Checked
        SP.SEBSelected = chkSEB.Checked

        SP.Bank1Selected = chkBank0.Checked
        SP.Bank2Selected = chkBank1.Checked
        SP.Bank3Selected = chkBank2.Checked
        SP.Bank4Selected = chkBank3.Checked

        SP.ApprOpt1Selected = chkApprOpt1.Checked
        SP.ApprOpt2Selected = chkApprOpt2.Checked
        SP.ApprOpt3Selected = chkApprOpt3.Checked
        SP.ApprOpt4Selected = chkApprOpt4.Checked

        ' An empty title is stored as "None", so the line is never blank when the file is read
        ' back.
        If SP.OtherTitle = "" Then SP.OtherTitle = "None"

        SP.CurrentTemplate = lblCurrentTemplate.Text

        SP.NumColsInGrid = CShort(vaTurn2Data.ActiveSheet.ColumnCount)
        SP.NumRowsInGrid = CShort(vaTurn2Data.ActiveSheet.RowCount)
        SP.NumBanks = TP.NumBanks

        ' The peds and bikes flags are only refreshed when the option boxes carry those captions.
        ' Otherwise SP keeps its earlier values and they are written unchanged.
        If chkApprOpt1.Text = "Peds" Then SP.PedsSelected = chkApprOpt1.Checked
        If chkApprOpt2.Text = "Bikes" Then SP.BikesSelected = chkApprOpt2.Checked

        ' FileMode.Create replaces an existing file of the same name.
        vaFile = New FileStream(sPath, FileMode.Create)
        objStreamWriter = New StreamWriter(vaFile)

        objStreamWriter.Write(CStr(SP.PCTVersion) + vbCrLf)
        ' Only the folder of the current video is stored. The loader adds each playlist name to
        ' this folder to rebuild full paths.
        objStreamWriter.Write(fnPathName(SP.VideoFileFullPath) + vbCrLf) 'File path for video files
        '1.2 Save Video File data here
        If PL.NumFilesInPlaylist > 1 Then
            objStreamWriter.Write(CStr(PL.NumFilesInPlaylist) + vbCrLf)
            For iRow = 1 To PL.NumFilesInPlaylist
                sCellData = PL.FileName(iRow)
                objStreamWriter.Write(CStr(sCellData) + vbCrLf)
            Next
            objStreamWriter.Write(Trim(Str(PL.CurVideoNum)) + vbCrLf) 'Video File Number that is loaded
        Else
            objStreamWriter.Write("1" + vbCrLf) 'Num Files is 1
            objStreamWriter.Write(SP.VideoFileName + vbCrLf) 'Video File Name
            objStreamWriter.Write("1" + vbCrLf) 'File start index
        End If
        objStreamWriter.Write(Format(SP.StartDate, fnDateMask) + vbCrLf)
        objStreamWriter.Write(Format(SP.StartTime, "HH:mm:ss") + vbCrLf)
        ' These fields are written as formatted text. The loader turns them back into values with
        ' CDate, CInt, CSng and CShort, so each format must stay parseable by those conversions.
        objStreamWriter.Write(Format(SP.VideoDuration, "#####") + vbCrLf)
        objStreamWriter.Write(Format(SP.CurZoom, "#.#") + vbCrLf)
        objStreamWriter.Write(Format(SP.PlaybackSpeed, "##.#") + vbCrLf)
        objStreamWriter.Write(Format(SP.CurVideoTime, "HH:mm:ss") + vbCrLf)
        objStreamWriter.Write(Format(SP.StudyType, "#") + vbCrLf)
        objStreamWriter.Write(Format(SP.Interval, "##") + vbCrLf)
        objStreamWriter.Write(Format(SP.NumIntervals, "####") + vbCrLf)
        objStreamWriter.Write(SP.OtherTitle + vbCrLf)

        objStreamWriter.Write(CStr(SP.NBSelected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.SBSelected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.EBSelected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.WBSelected) + vbCrLf)

        objStreamWriter.Write(CStr(SP.NWBSelected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.SWBSelected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.NEBSelected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.SEBSelected) + vbCrLf)

        objStreamWriter.Write(CStr(SP.Bank1Selected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.Bank2Selected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.Bank3Selected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.Bank4Selected) + vbCrLf)

        objStreamWriter.Write(CStr(SP.ApprOpt1Selected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.ApprOpt2Selected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.ApprOpt3Selected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.ApprOpt4Selected) + vbCrLf)

        objStreamWriter.Write(SP.CurrentTemplate + vbCrLf)

        objStreamWriter.Write(CStr(SP.UTurnSelected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.BikesSelected) + vbCrLf)
        objStreamWriter.Write(CStr(SP.PedsSelected) + vbCrLf)

        ' GridStartTime is written from SP as it stands and is not read from any control here. On
        ' load it is only read back for version 1.2 files.
        objStreamWriter.Write(CStr(SP.GridStartTime) + vbCrLf)
        objStreamWriter.Write(CStr(SP.NumColsInGrid) + vbCrLf)
        objStreamWriter.Write(CStr(SP.NumRowsInGrid) + vbCrLf)
        objStreamWriter.Write(CStr(SP.NumBanks) + vbCrLf)

        ' Rows before TP.NumBanks and column 0 are not saved. The loader starts at SP.NumBanks,
        ' written just above, so both counts must match for the rows to line up.
        With vaTurn2Data.ActiveSheet
            For tmpRow = TP.NumBanks To .RowCount - 1
                For tmpCol = 1 To .ColumnCount - 1
                    objPatternCell = .Cells(tmpRow, tmpCol)
                    sCellData = objPatternCell.Text
                    ' Every cell, including the last one, is followed by a comma. GridRowData only
                    ' stores a field when it reaches a comma, so that trailing comma is what keeps
                    ' the final column.
                    objStreamWriter.Write(sCellData & ",")
                Next
                objStreamWriter.Write(vbCrLf)
            Next
        End With

        ' The writer is closed before its stream so buffered text is flushed into the file first.
        objStreamWriter.Close()
        vaFile.Close()

        If bSaveTempMode = False Then MsgBox("Current Study Saved") 'Give message if saving final study

    End Sub

    '****************************************************************************************
    '*** LoadSelectedPCTASStudy - 
    '****************************************************************************************
    Private Sub LoadSelectedPCTASStudy(ByRef bOk As Boolean)


        ' 05/24/21 Fix Format: set PL.FileName() to be array(1 to n) instead of array(0 to n-1)
        ' 11/19/21 [880] Add Playlist Logic
        ' 08/01/24 [1087] Add new data elements to 1.2 Version of PCT file
        '          Similar to changes made on 3.6.24 - Next version dev stream
        '          Part of 3.09 R3 clean-up release.
        ' 08/22/24 [1124] Take Control of start time when loading a playlist study
        Dim vaFile As System.IO.FileStream
        Dim tmpCol As Short
        Dim sLine As String
        Dim bPlaylist As Boolean
        Dim bVersion12 As Boolean
        Dim iRow As Short
        Dim sDir As String
        Dim sVidFileName As String
        Dim objPatternCell As FarPoint.Win.Spread.Cell
        Dim Buf() As String
        Dim tmpRow As Short
        Dim vaStudy1 As FarPoint.Win.Spread.SheetView

        ' The study file is looked up in the study folder by SP.PCTASFilename, so that name must
        ' be set before the call.
        sDir = SYS.PCTASFilePath
        sVidFileName = sDir & SP.PCTASFilename

        ' Opening the file is outside the Try. If the file is missing, the exception leaves the
        ' routine before any reader exists to close.
        vaFile = New FileStream(sVidFileName, FileMode.Open)
        Dim objStreamReader As New StreamReader(vaFile)
        Try

        sLine = objStreamReader.ReadLine()

        ' The first line selects the layout. "1.0" and "1.2" are version tags. Any other text is
        ' taken as the video path of an older file, which has no version line.
        If sLine = "1.0" Then 'Read Playlist Version 1.0 PCT files 
            SP.PCTVersion = sLine
            SP.VideoFileFullPath = objStreamReader.ReadLine()
            SP.VideoFileName = objStreamReader.ReadLine()
            PL.NumFilesInPlaylist = 1
            bPlaylist = True
            bVersion12 = False
        ElseIf sLine = "1.2" Then 'Read PCT Version 1.2 Data and handle playlist files
            SP.PCTVersion = sLine
            ' In the 1.2 layout, sDir is replaced by the stored video folder, and it is used to
            ' build the full path of the current playlist entry.
            sDir = objStreamReader.ReadLine() 'File Path for PL.FileName()
            'Get Playlist Video File Data
            PL.NumFilesInPlaylist = CInt(objStreamReader.ReadLine()) 'Number of Files in Playlist
            ' PL.FileName and PL.VideoID get NumFilesInPlaylist+1 slots, because entries are used
            ' from index 1. Slot 0 stays unused.
            ReDim PL.FileName(PL.NumFilesInPlaylist)
            ReDim PL.VideoID(PL.NumFilesInPlaylist)
            'Get Playlist File Names
            For iRow = 1 To PL.NumFilesInPlaylist
                PL.FileName(iRow) = objStreamReader.ReadLine()
            Next

            ' The study's video name is always the first playlist entry, even when a later file is
            ' current.
            SP.VideoFileName = fnFileName(PL.FileName(1))
            PL.CurVideoNum = CShort(objStreamReader.ReadLine()) 'Current Video File Number
            ' For example, a folder of "D:\Vid\", a current number of 2 and a second entry of
            ' "b.mp4" give "D:\Vid\b.mp4". A current number outside 1..count would index past the
            ' names just read.
            SP.VideoFileFullPath = sDir & PL.FileName(PL.CurVideoNum)
            SYS.VideoFilePath = fnPathName(SP.VideoFileFullPath)

            SP.NumColsInGrid = CShort(vaTurn2Data.ActiveSheet.ColumnCount)
            SP.NumRowsInGrid = CShort(vaTurn2Data.ActiveSheet.RowCount)

            bPlaylist = False
            bVersion12 = True
        Else
            SP.VideoFileFullPath = sLine 'OLD PCT file - set default values
            PL.NumFilesInPlaylist = 1
            SP.VideoFileName = objStreamReader.ReadLine()
            bPlaylist = False
            bVersion12 = False
        End If

        SP.StartDate = CDate(objStreamReader.ReadLine())
        SP.StartTime = CDate(objStreamReader.ReadLine())
        SP.VideoDuration = CInt(objStreamReader.ReadLine())
        SP.CurZoom = CSng(objStreamReader.ReadLine())
        SP.PlaybackSpeed = CSng(objStreamReader.ReadLine())

        SP.CurVideoTime = CDate(objStreamReader.ReadLine())
        SP.StudyType = CShort(objStreamReader.ReadLine())
        SP.Interval = CShort(objStreamReader.ReadLine())
        SP.NumIntervals = CShort(objStreamReader.ReadLine())
        SP.OtherTitle = objStreamReader.ReadLine()

        SP.NBSelected = CBool(objStreamReader.ReadLine())
        SP.SBSelected = CBool(objStreamReader.ReadLine())
        SP.EBSelected = CBool(objStreamReader.ReadLine())
        SP.WBSelected = CBool(objStreamReader.ReadLine())

        ' Version 1.0 and 1.2 files carry the extra direction, bank, option, template and
        ' grid-size fields. Older files go straight to the U-turn, bikes and peds flags, and their
        ' remaining SP fields keep whatever values they already had.
        If bPlaylist = True Or bVersion12 = True Then
            SP.NWBSelected = CBool(objStreamReader.ReadLine())
            SP.SWBSelected = CBool(objStreamReader.ReadLine())
            SP.NEBSelected = CBool(objStreamReader.ReadLine())
            SP.SEBSelected = CBool(objStreamReader.ReadLine())

            SP.Bank1Selected = CBool(objStreamReader.ReadLine())
            SP.Bank2Selected = CBool(objStreamReader.ReadLine())
            SP.Bank3Selected = CBool(objStreamReader.ReadLine())
            SP.Bank4Selected = CBool(objStreamReader.ReadLine())

            SP.ApprOpt1Selected = CBool(objStreamReader.ReadLine())
            SP.ApprOpt2Selected = CBool(objStreamReader.ReadLine())
            SP.ApprOpt3Selected = CBool(objStreamReader.ReadLine())
            SP.ApprOpt4Selected = CBool(objStreamReader.ReadLine())

            SP.CurrentTemplate = objStreamReader.ReadLine()

            SP.UTurnSelected = CBool(objStreamReader.ReadLine())
            SP.BikesSelected = CBool(objStreamReader.ReadLine())
            SP.PedsSelected = CBool(objStreamReader.ReadLine())

            If bVersion12 = True Then
                'Read Starting time value that is used for the first video file only. This is the time that should be
                'displayed in the GridStartTime textbox
                SP.GridStartTime = CDate(objStreamReader.ReadLine())
            End If 'If bVersion12 = True Then

            SP.NumColsInGrid = CShort(objStreamReader.ReadLine())
            SP.NumRowsInGrid = CShort(objStreamReader.ReadLine())
            SP.NumBanks = CShort(objStreamReader.ReadLine())
        Else ' To read an old .PCT file - Version before 1.2
            SP.UTurnSelected = CBool(objStreamReader.ReadLine())
            SP.BikesSelected = CBool(objStreamReader.ReadLine())
            SP.PedsSelected = CBool(objStreamReader.ReadLine())
        End If

        'Load Grid
        vaStudy1 = vaTurn2Data.ActiveSheet
        ' The sheet is resized to the stored dimensions before any cell is written. Buf gets
        ' ColumnCount+1 slots so indices 1..ColumnCount-1 match the saved columns.
        vaStudy1.ColumnCount = SP.NumColsInGrid
        vaStudy1.RowCount = SP.NumRowsInGrid
        ReDim Buf(vaStudy1.ColumnCount)

        ' Buf is reused for every row and is not cleared. A line with fewer fields leaves the
        ' previous row's values in the slots it does not reach.
        For tmpRow = SP.NumBanks To vaStudy1.RowCount - 1
            sLine = objStreamReader.ReadLine
            GridRowData(sLine, Buf)

            For tmpCol = 1 To vaStudy1.ColumnCount - 1
                objPatternCell = vaStudy1.Cells(tmpRow, tmpCol)
                objPatternCell.Text = Buf(tmpCol)
            Next
        Next tmpRow

        vaStudy1 = Nothing

        Finally
        ' The Finally block closes the reader and the stream even when a conversion fails part
        ' way. The exception still leaves the routine, so bOk is not set and no control is
        ' updated.
        objStreamReader.Close()
        vaFile.Close()
        objStreamReader.Dispose()
        vaFile.Dispose()
        End Try

        txtFileName.Text = SP.VideoFileFullPath
        DateTimePicker1.Value = SP.StartDate
        gdOrigStartTime = SP.StartTime

        ' The hour and minute boxes show values with no padding, while seconds are padded through
        ' fn2Places.
        txtStartHr.Text = DatePart("h", gdOrigStartTime)
        txtStartMin.Text = DatePart("n", gdOrigStartTime)
        txtStartSec.Text = fn2Places(DatePart("s", gdOrigStartTime))

        lblDuration.Text = fnVidDurationTime(SP.VideoDuration)

        sldrZoom.Value = CInt(SP.CurZoom)
        sldrVideo.Minimum = 0
        sldrVideo.Maximum = SP.VideoDuration

        ' Playback is always reset to the slider's second position at speed 1, so the stored
        ' PlaybackSpeed is not applied here.
        sldrPlaybackSpeed.Value = 2
        txtPlaybackSpeed.Text = CStr(1)

        lblVideoTime.Text = Format(SP.CurVideoTime, "HH:mm:ss")

        ' For example, a start of 07:00:00 with a 3600-second video gives an end time of 08:00:00.
        SP.EndTime = DateAdd("s", CDbl(SP.VideoDuration), SP.StartTime)

        lblCurrentTemplate.Text = SP.CurrentTemplate
        SYS.CurrentTemplateName = SP.CurrentTemplate
        SYS.DataInputMode = fnDataInputMode(SP.CurrentTemplate)
        ' Keyboard mode reads its key table by this name (LoadTemplateParms).
        If SYS.DataInputMode = cKeyboardInput Then SYS.CurrentKBAssigmentTable = SP.CurrentTemplate

        ' Template parameters are loaded only once, the first time a study is loaded on this form.
        ' TP.bParmsLoaded guards later loads.
        If TP.bParmsLoaded = False Then
            LoadTemplateParms()
            frTurnData.Visible = True
            TP.bParmsLoaded = True
        End If

        ' gbProcessEvents is cleared only while the checkboxes are set from SP, and is turned back
        ' on right afterwards.
        gbProcessEvents = False

        cmbStudyInterval.Text = CStr(SP.Interval)

        chkNB.Checked = SP.NBSelected
        chkSB.Checked = SP.SBSelected
        chkEB.Checked = SP.EBSelected
        chkWB.Checked = SP.WBSelected

        chkNWB.Checked = SP.NWBSelected
        chkSWB.Checked = SP.SWBSelected
        chkNEB.Checked = SP.NEBSelected
        chkSEB.Checked = SP.SEBSelected

        chkBank0.Checked = SP.Bank1Selected
        chkBank1.Checked = SP.Bank2Selected
        chkBank2.Checked = SP.Bank3Selected
        chkBank3.Checked = SP.Bank4Selected
        chkApprOpt1.Checked = SP.ApprOpt1Selected
        chkApprOpt2.Checked = SP.ApprOpt2Selected
        chkApprOpt3.Checked = SP.ApprOpt3Selected
        chkApprOpt4.Checked = SP.ApprOpt4Selected

        gbProcessEvents = True

        gsOtherMovementTitle = SP.OtherTitle

        frStartTime.Visible = True
        frVideoControls.Visible = True

        ' bOk is only set on success, and it is never set to False here. The caller must start
        ' with it False to detect a failure.
        bOk = True
    End Sub

    ''' <summary>
    ''' Splits one saved grid line on commas into sRowDta, starting at index 1. There is no quoting,
    ''' so a comma inside a cell's text would shift every later column. Text after the last comma is
    ''' dropped. For example, "3,,5," gives "3", "" and "5" in slots 1 to 3.
    ''' </summary>
    Private Sub GridRowData(ByVal sLine As String, ByRef sRowDta() As String)
        Dim tmpCount, CurCol, LineLen As Short
        Dim ch, Word As String

        ch = ""
        Word = ""
        LineLen = Len(sLine)
        tmpCount = 1 'Point to first character
        CurCol = 1

        ' The loop runs at least once. For an empty line, Mid$ returns an empty string and no slot
        ' is written.
        Do
            ch = Mid$(sLine, tmpCount, 1)
            If ch = "," Then
                sRowDta(CurCol) = Word
                CurCol = CurCol + 1
                Word = ""
            Else
                Word = Word + ch
            End If
            tmpCount = tmpCount + 1
        Loop While (tmpCount <= LineLen)
    End Sub

    Private Sub frmTurnDX1Template_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Dim CurKey As Short

        ' The key's character code drives the choice. Keys are ignored until gbStudyStarted is
        ' set.
        CurKey = AscW(e.KeyChar)

        If gbStudyStarted = True Then
            'Pause on any quote mark (' and ")
            Select Case CurKey
                ' Select Case takes the first match, so the quote, plus, minus, space, backslash
                ' and bar codes listed here never reach the 33 To 126 range below.
                Case 39, 34
                    ProcessOopsKey()
                Case 43, 61 '+ or "="
                    SpeedVideo()
                Case 45, 95 '- or "_"
                    SlowVideo()
                Case Asc(" "), 92, 124 ' spacebar, "backslash" or or "|"
                    If gbVideoIsPlaying = False Then
                        ResumeVideo()
                    Else
                        TogglePauseVideo()
                    End If
                ' Within the printable range, "[", "]" and "o" act as bank prefixes for the next
                ' key. "]" and "o" only do so when the template has more than 2 or 3 banks.
                ' Otherwise they are counted like any other key.
                Case 33 To 126 ' Valid Raw Keyboard Keys
                    If CurKey = 91 Then ' [
                        gbBank1Enabled = True
                    ElseIf CurKey = 93 And TP.NumBanks > 2 Then ' ]
                        gbBank2Enabled = True
                    ElseIf CurKey = 111 And TP.NumBanks > 3 Then ' o
                        gbBank3Enabled = True
                    Else
                        ' UpdateCountInGrid runs before the bank flags are cleared, so it still
                        ' sees the prefix chosen for this key.
                        Call UpdateCountInGrid(CurKey)

                        ' The bank is encoded in gLastKeyPressed by adding 1000, 2000 or 3000. For
                        ' example, "[" then "a" (97) stores 1097. If several prefixes were
                        ' pressed, bank 1 wins.
                        If gbBank1Enabled = True Then
                            gLastKeyPressed = CurKey + 1000 '[
                        ElseIf gbBank2Enabled = True Then
                            gLastKeyPressed = CurKey + 2000 ']
                        ElseIf gbBank3Enabled = True Then
                            gLastKeyPressed = CurKey + 3000 'o
                        Else
                            gLastKeyPressed = CurKey
                        End If

                        'reset banks
                        gbBank1Enabled = False
                        ' All prefixes are cleared after each counted key, so a prefix applies to
                        ' only one key.
                        gbBank2Enabled = False
                        gbBank3Enabled = False

                    End If
            End Select
        End If

    End Sub

    '****************************************************************************************
    '*** frmViewVideoData_FormClosing - 
    '****************************************************************************************
    Private Sub frmViewVideoData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The update timer is stopped before the video is ended, so no tick runs against a closed
        ' player.
        timUpdateVideo.Enabled = False
        timUpdateVideo.Dispose()

        gbVideoIsPlaying = False

        gbStudyStarted = False

        Call EndVideo()

        ' Tech statistics are only updated when the license flag is set.
        If gbLicensedToNORLAVEXAtlanta = True Then
            Call UpdateTechStats()
        End If

        AxVLC = Nothing
        Me.Dispose()

        ' The startup form is shown modally from inside this closing handler, so the handler does
        ' not return until that dialog closes.
        frmStartupCP.ShowDialog()

    End Sub

    Private Sub ShowStatusMessage(ByVal MsgNum As Short)
        Dim sMsg As String

        Select Case MsgNum
            Case 0
                sMsg = ""
            Case 1
                sMsg = "Click the File button and select a video to process."
            Case 2
                sMsg = "Enter starting date and time of video."
            Case 3
                sMsg = "Select Interval, Approaches, and Optional Events, then click Start."
            ' Unknown numbers behave like 0 and hide the status label.
            Case Else
                sMsg = ""
        End Select

        If sMsg = "" Then
            lblStatus.Visible = False
            lblStatus.Text = ""
        Else
            lblStatus.Visible = True
            lblStatus.Text = sMsg
        End If

    End Sub

    '*********************************************************************************
    '*** Turn2 DX Functions
    '*********************************************************************************
    '*********************************************************************************
    '*** SaveGridToTempFile - Save grid to filename-Orig.xls
    '*********************************************************************************
    Private Sub SaveGridToTempFile()
        Dim sFile As String
        Dim bOK As Boolean

        ' The export is named after the video with "-Orig.xls" added and saved in the study
        ' folder, replacing nothing else.
        sFile = SYS.StudyFilePath & SP.VideoFileName & "-Orig.xls"

        ' Only custom row and column headers are written with the cells. The returned flag decides
        ' which message the user sees.
        bOK = vaTurn2Data.SaveExcel(sFile, FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly)

        If bOK = True Then
            MsgBox("Excel file exported successfully.")
        Else
            Beep()
            MsgBox("Problem exporting Excel file. Contact Tech Support.")
        End If
    End Sub
End Class
