' Partial form code that drives video playback for a vehicle count study, loads a count template
' file into the shared TP record, and lays out and highlights the count grid. Template loading
' reads the file line by line and fills lane titles, keys, class titles and the key-to-column
' table gArrayCol. InitVehCountGrid and InitClassTitleListBox read those values, so the template
' must be loaded first. HighlightSelectedIntervalAndClasses reuses the grid layout to enlarge the
' current interval and show only the selected classes. In that layout row 0 holds keys, rows 1 to
' NumVehClasses hold class headers, and each interval takes one block of NumVehClasses rows. Most
' change handlers act only while gbProcessEvents is True, and closing the form stops the update
' timer, ends the video and reopens the startup form.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic
Imports PIEHid32Net
Imports AxAXVLC
Partial Public Class frmVehCount1a
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Moves the video and the grid to a typed clock time. The time is first checked against the
    ''' study window in seconds since midnight. The video is then sought in milliseconds from the
    ''' original start, and the grid is scrolled to the row block of the interval that holds that
    ''' time.
    ''' </summary>
    Private Sub SetCurPosition(ByVal sTimeToSet As String)

        Dim dmsTime As Long
        dmsTime = fnNumSecsSinceMidnite(sTimeToSet)

        ' fnNumSecsSinceMidnite gives -1 for text it cannot read as a time, so the user is warned
        ' and nothing moves.
        If dmsTime = -1 Then
            Beep()
            MsgBox("Please Enter a Valid Time.")
            Exit Sub
        End If

        ' The end of the video is the original start plus the study length in seconds, and both
        ' ends are turned into seconds since midnight for the range check below.
        Dim dLastVideoTime As DateTime = DateAdd("s", gNumSecsInStudy, gdOrigStartTime)
        Dim nOrigTime As Long = fnNumSecsSinceMidnite(gdOrigStartTime)

        Dim nLastVideoTime As Long = fnNumSecsSinceMidnite(dLastVideoTime)
        ' In a study that runs past midnight, a time before its start is on the next day.
        If dmsTime < nOrigTime Then dmsTime = dmsTime + 86400
        ' For a start of 23:00 (82800) and a typed 00:30 (1800), the time becomes 88200 before
        ' this test, so an after-midnight entry is compared on the same scale as the start.
        If dmsTime < nOrigTime Or dmsTime > nLastVideoTime Then
            Beep()
            MsgBox("Time must be between start and end of video")
            Exit Sub
        End If

        Dim nrTime As Long
        ' The seek target is the offset from the original start, scaled to milliseconds; 90
        ' seconds in gives 90000.
        nrTime = fnNumSecsFromOrigTime(sTimeToSet) * 1000  'convert seconds to milliseconds

        SetCurVideoPosition(nrTime)
        lblVideoTime.Text = txtSetCurPos.Text
        ' The position slider is reloaded from fnVideoTime after the seek so that it follows the
        ' new position.
        sldrVideo.Value = fnVideoTime()

        'Set the Grid Position
        Dim dSetTime As DateTime = CDate(sTimeToSet)
        Dim nTimeDiff As Long
        ' These are the minutes from the interval start time to the typed time. A negative result
        ' means the time falls after midnight, so a day of 1440 minutes is added.
        nTimeDiff = DateDiff(DateInterval.Minute, gdIntStartTime, dSetTime)
        If nTimeDiff < 0 Then nTimeDiff = nTimeDiff + 1440 ' after midnight

        Dim nNumIntsDiff As Long
        ' Integer division counts whole intervals: with a 15 minute interval, 40 minutes gives 2,
        ' and with 3 vehicle classes the viewport top row becomes 2 * 3 = 6.
        nNumIntsDiff = nTimeDiff \ CInt(cmbStudyInterval.Text)


        Dim nRowNum As Integer
        nRowNum = (nNumIntsDiff * TP.NumVehClasses)
        vaVehCountData.SetViewportTopRow(0, nRowNum)

    End Sub


    Private Sub timUpdateVideo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timUpdateVideo.Tick
        UpdateVideoStats()
    End Sub

    Private Sub btnPlayPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayPause.Click
        ' TogglePauseVideo switches the player, and then the flag is flipped. The caption shows
        ' the action the next click will take, so it reads PLAY while paused and PAUSE while
        ' playing.
        TogglePauseVideo()
        If gbVideoIsPlaying Then
            btnPlayPause.Text = "PLAY"
            gbVideoIsPlaying = False
        Else
            btnPlayPause.Text = "PAUSE"
            gbVideoIsPlaying = True
        End If

        btnStartStudy.Focus()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetVideo(False)
        btnStartStudy.Focus()
    End Sub

    Private Sub btnSetCurPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetCurPos.Click
        SetCurPosition(txtSetCurPos.Text)
    End Sub

    Private Sub btnStartStudy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartStudy.Click

        UpdateStartStopStatus()

    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        frmExportVehCount1.ShowDialog()
    End Sub
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        frmReportOptions.ShowDialog()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Save study
        Dim bExitStudyAfterSave As Boolean = False
        SavePCTASStudy(bExitStudyAfterSave)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        'Exit study
        Me.Close()
    End Sub

    ''' <summary>
    ''' The order of shutdown matters. The timer is stopped and disposed first, so no tick calls
    ''' UpdateVideoStats while EndVideo ends the player, and the playing and started flags are
    ''' cleared. ShowDialog then opens the startup form modally from inside this handler, so the
    ''' handler does not return until that form closes.
    ''' </summary>
    Private Sub frmViewVideoData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        timUpdateVideo.Enabled = False
        timUpdateVideo.Dispose()
        gbVideoIsPlaying = False
        gbStudyStarted = False

        EndVideo()

        AxVLC = Nothing
        Me.Dispose()

        frmStartupCP.ShowDialog()

    End Sub

    ''' <summary>
    ''' Zoom slider values are tenths: a value of 15 gives a factor of 1.5 and a 900 by 1200 video
    ''' window, from bases of 600 wide and 800 high.
    ''' </summary>
    Private Sub sldrZoom_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrZoom.Scroll
        Dim zoomfactor As Single
        zoomfactor = sldrZoom.Value / 10

        Dim VideoW As Long
        Dim VideoH As Long

        VideoW = 600 * zoomfactor
        VideoH = 800 * zoomfactor

        SetVideoWindowSize(VideoW, VideoH)

        txtZoomFactor.Text = Format(zoomfactor, "#.#")

    End Sub

    Private Sub sldrVideo_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrVideo.Scroll
    End Sub


    Private Sub sldrPlaybackSpeed_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldrPlaybackSpeed.Scroll
        Dim fNewRate As Double

        Dim ibSpeed As Double
        ibSpeed = sldrPlaybackSpeed.Value
        ' Each slider step is half a speed unit: value 1 gives 0.5x, value 2 gives 1x and value 3
        ' gives 1.5x.
        fNewRate = ibSpeed / 2

        SetVideoPlaybackRate(fNewRate)
        sldrPlaybackSpeed.Value = ibSpeed

        ' Str puts a leading space before a positive number, and Trim removes it before the x is
        ' appended.
        txtPlaybackSpeed.Text = Trim(Str(fNewRate)) & "x"


    End Sub
    Private Sub txtStartSec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartSec.TextChanged
        ' Each of these change handlers runs its check only while gbProcessEvents is True, so code
        ' that clears the flag can set the controls without triggering the checks.
        If gbProcessEvents Then
            CheckIfStartingTimeEntered()
        End If
    End Sub
    Private Sub txtStartMin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartMin.TextChanged
        If gbProcessEvents Then
            CheckIfStartingTimeEntered()
        End If
    End Sub
    Private Sub txtStartHr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartHr.TextChanged
        If gbProcessEvents Then
            CheckIfStartingTimeEntered()
        End If
    End Sub
    Private Sub cmbStudyInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStudyInterval.SelectedIndexChanged
        If gbProcessEvents Then
            CheckIfStudyReadyToStart()
        End If
    End Sub

    Private Sub cmbNumLanesPerAppr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNumLanesPerAppr.SelectedIndexChanged
        If gbProcessEvents Then
            ' The combo text is converted into the lane count stored in TP.
            ' gbNumLanesPerApprChanged records that the user altered it before readiness is
            ' checked.
            TP.NumLanesPerAppr = cmbNumLanesPerAppr.Text
            gbNumLanesPerApprChanged = True
            CheckIfStudyReadyToStart()
        End If
    End Sub

    Private Sub cmbAppr1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAppr1.SelectedIndexChanged
        If gbProcessEvents Then
            CheckIfStudyReadyToStart()
        End If
    End Sub
    Private Sub cmbAppr2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAppr2.SelectedIndexChanged

        If gbProcessEvents Then
            CheckIfStudyReadyToStart()
        End If

    End Sub

    Private Sub lstVehClasses_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstVehClasses.SelectedIndexChanged
        If gbProcessEvents Then
            CheckIfStudyReadyToStart()
        End If
    End Sub


    ''' <summary>
    ''' Scrolling the video panel makes the same ResetVideo(False) call as the Reset button.
    ''' </summary>
    Private Sub pnlVideo_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        ResetVideo(False)
    End Sub


    ''' <summary>
    ''' Reads the active template file into TP. The file holds, one per line: the template name, the
    ''' notes, four starting columns in SB, WB, NB, EB order with -1 for an unused approach, the
    ''' approach count, lanes per approach, class count and default class. These are followed by
    ''' lane rows, class rows and four closing rows, each in the form that ParseVehKBRowLine splits.
    ''' </summary>
    Private Sub LoadTemplateParms()

        ' StartCol is sized 0 to 8 and every approach flag starts off, so only approaches that
        ' have a column in the file become enabled.
        ReDim TP.StartCol(8)
        TP.KeyboardKey = 0
        TP.bEnableSB = False
        TP.bEnableWB = False
        TP.bEnableNB = False
        TP.bEnableEB = False

        Dim aFile As System.IO.FileStream = Nothing
        Dim sr As System.IO.StreamReader = Nothing
        Try
            Dim sTempVar As String
            Dim iVal As Short

            Dim sFileExt As String = ""
            Dim sComboFile As String = ""
            ' Keyboard input reads the keyboard assignment table with the .kpt extension, while
            ' keypad input and any other mode read the named template with .tpt.
            If SYS.DataInputMode = cCOUNTpadInput Then
                sFileExt = ".tpt"
                sComboFile = SYS.TemplateFilePath & SYS.CurrentTemplateName & sFileExt
            ElseIf SYS.DataInputMode = cKeyboardInput Then
                sFileExt = ".kpt"
                sComboFile = SYS.TemplateFilePath & SYS.CurrentKBAssigmentTable & sFileExt
            Else
                sFileExt = ".tpt"
                sComboFile = SYS.TemplateFilePath & SYS.CurrentTemplateName & sFileExt
            End If

            ' FileMode.Open raises an error when the file is missing, and that error lands in the
            ' Catch below.
            aFile = New System.IO.FileStream(sComboFile, System.IO.FileMode.Open)
            sr = New System.IO.StreamReader(aFile)  'create a stream reader

            TP.sTemplateName = sr.ReadLine
            TP.sTemplateNotes = sr.ReadLine
            'STARTING COLUMN NUMBERS
            sTempVar = sr.ReadLine
            If sTempVar <> "-1" Then
                TP.bEnableSB = True
                TP.StartCol(cSB) = CInt(sTempVar)
            End If
            sTempVar = sr.ReadLine
            If sTempVar <> "-1" Then
                TP.bEnableWB = True
                TP.StartCol(cWB) = CInt(sTempVar)
            End If
            sTempVar = sr.ReadLine
            If sTempVar <> "-1" Then
                TP.bEnableNB = True
                TP.StartCol(cNB) = CInt(sTempVar)
            End If
            sTempVar = sr.ReadLine
            If sTempVar <> "-1" Then
                TP.bEnableEB = True
                TP.StartCol(cEB) = CInt(sTempVar)
            End If
            TP.NumApprOptions = sr.ReadLine
            TP.NumLanesPerAppr = Val(sr.ReadLine)
            TP.NumVehClasses = Val(sr.ReadLine)
            TP.DefaultClass = Val(sr.ReadLine) 'note this is 1 based
            ' gLastClassNum starts at the template's default class.
            gLastClassNum = TP.DefaultClass
            ' The lane arrays cover indices 0 to 40, enough for grid columns 0 to 39. The class
            ' arrays are indexed from 1 to NumVehClasses, and index 0 is left unused.
            ReDim TP.sLaneTitle(40)
            ReDim TP.sLaneKey(40)
            ReDim TP.sClassTitle(TP.NumVehClasses)
            ReDim TP.ClassKey(TP.NumVehClasses)

            InitTemplateControls(False)

            Dim GridCol As Short
            Dim i As Short
            Dim LastRowNum As Short
            GridCol = 0

            ' load lane titles
            For i = 1 To TP.NumApprOptions
                ' Each pass continues GridCol from where the last pass stopped, so approach i
                ' reads rows up to NumLanesPerAppr * i - 1. With 3 lanes and 2 approaches the
                ' passes cover 0 to 2 and then 3 to 5, six lane rows in all. A blank line steps
                ' GridCol back so it is not counted as a row.
                For GridCol = GridCol To (TP.NumLanesPerAppr * i) - 1
                    TP.sRowData = sr.ReadLine
                    If TP.sRowData <> "" Then
                        ParseVehKBRowLine(TP.sRowData)
                        ' The title and key are stored at the column named in the row itself,
                        ' TP.GridCol, not at the loop counter. gArrayCol is indexed by the
                        ' character code of the key's first character and holds that column.
                        TP.sLaneTitle(TP.GridCol) = TP.MovementTitle
                        TP.sLaneKey(TP.GridCol) = TP.KeyboardKey
                        iVal = Asc(TP.KeyboardKey)
                        gArrayCol(iVal) = TP.GridCol

                    Else
                        GridCol -= 1
                    End If
                Next GridCol
            Next i

            Dim iClass As Short
            iClass = 1
            ' next read in the class titles
            LastRowNum = GridCol + TP.NumVehClasses - 1
            Do Until GridCol > LastRowNum
                TP.sRowData = sr.ReadLine
                If TP.sRowData <> "" Then
                    ParseVehKBRowLine(TP.sRowData)
                    TP.sClassTitle(iClass) = TP.MovementTitle
                    TP.ClassKey(iClass) = Asc(TP.KeyboardKey)
                    iClass += 1
                Else
                    GridCol -= 1
                End If
                GridCol += 1
            Loop
            ' get template name and notes
            LastRowNum = GridCol + 3
            Do Until GridCol > LastRowNum
                TP.sRowData = sr.ReadLine
                If TP.sRowData <> "" Then
                    ParseVehKBRowLine(TP.sRowData)
                Else
                    GridCol -= 1
                End If
                GridCol += 1
            Loop

            sr.Close()
            aFile.Close()
            aFile.Dispose()
            sr.Dispose()
        Catch
            MsgBox(Err.Description)
            If sr IsNot Nothing Then sr.Close()
            If aFile IsNot Nothing Then aFile.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Splits a row of the form KeyNum,Key,Title,GridCol into TP.KeyNum, TP.KeyboardKey,
    ''' TP.MovementTitle and TP.GridCol; "5,A,Left,12" gives 5, "A", "Left" and 12. The first three
    ''' fields end at commas, so a title cannot hold a comma, and the last field runs to the end of
    ''' the line.
    ''' </summary>
    Private Sub ParseVehKBRowLine(ByVal sRowLine As String)
        ' parses 4 variables from the array
        Dim nStartPos As Short
        Dim nEndPos As Short
        Dim sTempVar As String = ""


        sRowLine = Trim(sRowLine)
        nStartPos = 1
        ' If a comma is missing, InStr returns 0 and Mid gets a negative length and raises an
        ' error. That error reaches the Catch in LoadTemplateParms.
        nEndPos = InStr(nStartPos, sRowLine, ",")
        TP.KeyNum = CInt(Mid(sRowLine, nStartPos, nEndPos - nStartPos))
        nStartPos = nEndPos + 1
        nEndPos = InStr(nStartPos, sRowLine, ",")
        TP.KeyboardKey = Mid(sRowLine, nStartPos, nEndPos - nStartPos)
        nStartPos = nEndPos + 1
        nEndPos = InStr(nStartPos, sRowLine, ",")
        TP.MovementTitle = Mid(sRowLine, nStartPos, nEndPos - nStartPos)
        nStartPos = nEndPos + 1
        nEndPos = Len(sRowLine) + 1
        TP.GridCol = CInt(Mid(sRowLine, nStartPos, nEndPos - nStartPos))

    End Sub

    ''' <summary>
    ''' On return gbProcessEvents is True, so the guarded change handlers run again.
    ''' </summary>
    Private Sub InitTemplateControls(ByVal bSkipSetDefaults As Boolean)

        gbProcessEvents = False

        gbProcessEvents = True

    End Sub

    ''' <summary>
    ''' Builds the count grid from TP and the study interval. Columns 1 to 9, 11 to 19, 21 to 29 and
    ''' 31 to 39 hold the SB, WB, NB and EB lanes. Columns 10, 20 and 30 are narrow separators, and
    ''' column 0 carries class titles and time labels.
    ''' </summary>
    Private Sub InitVehCountGrid(ByVal bSkipSetDefaults As Boolean)

        ' init the spanned columns which hold vehicle counts
        ' note that gIntStartTime always contains the actual start time, regardless
        ' of whether user wants to start the study at a prior time.  This value gets
        ' populated into gIntStartTime upon opening an existing study in frmStartupPCTAS

        vaVehCountData.Visible = False

        Dim LastRowNum As Short
        Dim ColNum As Short
        Dim RowNum As Short
        Dim LastColNum As Short
        Dim numIntervals As Short
        Dim Interval As Short
        Dim IntStartTime As Date
        Dim CellVal As String
        Dim myCell As FarPoint.Win.Spread.Cell
        Dim mySpanModel As FarPoint.Win.Spread.Model.DefaultSheetSpanModel
        Dim vaPreview As FarPoint.Win.Spread.FpSpread
        Dim shtPreview As FarPoint.Win.Spread.SheetView
        Dim MoveCnt As Short
        Dim LaneCnt As Short
        Dim ClassCnt As Short

        ' A zero interval falls back to 15 minutes so that the grid can still be laid out.
        If SP.Interval <> 0 Then
            Interval = SP.Interval
        Else
            Interval = 15   'set so that study is at least set up
        End If
        numIntervals = fnNumIntervals(Interval)     'this is total # in 24 hrs
        If gProgramRunMode = 1 Then
            ' Short-run mode covers 30 minutes only, plus one interval as the sibling forms give.
            ' The / operator divides in floating point and the Short assignment rounds to even, so
            ' an interval of 20 gives 2.5 and then 2, and an interval of 60 gives 1.5 and then 2.
            numIntervals = 30 / Interval + 1
        End If


        ' set up the grid for vehicle count data

        vaPreview = Me.vaVehCountData
        vaPreview.AddViewport(0, 0)
        vaPreview.SetViewportPreferredHeight(0, -1)
        vaPreview.SetViewportPreferredHeight(1, 0)
        vaPreview.SetViewportPreferredWidth(0, -1)
        vaPreview.SetViewportPreferredWidth(1, 0)

        vaPreview = Nothing
        shtPreview = vaVehCountData.ActiveSheet
        shtPreview.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        shtPreview.FrozenColumnCount = 1
        shtPreview.FrozenRowCount = TP.NumVehClasses

        ' There is one block per interval, plus the class header rows and row 0. With 3 classes
        ' and 96 fifteen-minute intervals this is 3 * 96 + 3 + 1 = 292 rows.
        shtPreview.RowCount = (TP.NumVehClasses * numIntervals) + TP.NumVehClasses + 1
        shtPreview.ColumnCount = 40

        ' first set up hour span cells
        mySpanModel = New FarPoint.Win.Spread.Model.DefaultSheetSpanModel
        mySpanModel = shtPreview.Models.Span
        mySpanModel.Clear(0, 0, shtPreview.RowCount, shtPreview.ColumnCount)
        ColNum = 0
        ' With more than one class, column 0 of each interval block is merged over its
        ' NumVehClasses rows so that the time label covers the whole block. With 3 classes the
        ' spans start at rows 4, 7, 10 and so on.
        If TP.NumVehClasses > 1 Then
            For LastRowNum = TP.NumVehClasses + 1 To shtPreview.RowCount - 1 Step TP.NumVehClasses
                shtPreview.AddSpanCell(LastRowNum, ColNum, TP.NumVehClasses, 1)
            Next LastRowNum
        End If
        ' Every row except row 0, in all 40 columns, gets the data colors and empty text, which
        ' clears any earlier text in the grid.
        For LaneCnt = 0 To 39
            For MoveCnt = 1 To shtPreview.RowCount - 1
                myCell = shtPreview.Cells(MoveCnt, ColNum)
                myCell.BackColor = System.Drawing.Color.LightCyan()
                myCell.ForeColor = System.Drawing.Color.Black
                myCell.Font = gFontNormal
                myCell.Text = ""
            Next MoveCnt
            ColNum += 1
        Next LaneCnt

        ' set up the approach columns as defined in the Template
        shtPreview.Columns(0).Width = 100
        ' set up the approach columns as defined in the Template
        For ClassCnt = 1 To TP.NumVehClasses
            ' Class header rows run from 1 to NumVehClasses, matching the 1-based sClassTitle
            ' index.
            RowNum = ClassCnt
            shtPreview.Rows(RowNum).Height = 20
            ' color the header cells
            For ColNum = 0 To 39
                myCell = shtPreview.Cells(RowNum, ColNum)
                myCell.BackColor = System.Drawing.Color.Navy
                myCell.ForeColor = Color.Yellow
                myCell.Font = gFontNormal
            Next ColNum
            ColNum = 0
            myCell = shtPreview.Cells(RowNum, ColNum)
            myCell.Text = TP.sClassTitle(ClassCnt)
        Next ClassCnt

        ' set up the hour labels in column 0 of grid for rows last TP.NumVehClasses + 1
        ColNum = 0
        LastColNum = 0
        ' LastColNum counts interval blocks here, so block k is labelled with gdIntStartTime plus
        ' (k - 1) * Interval minutes. Starting at 07:00 with 15 minute intervals and 3 classes,
        ' rows 4, 7 and 10 read 07:00, 07:15 and 07:30.
        For LastRowNum = TP.NumVehClasses + 1 To (TP.NumVehClasses * numIntervals) + TP.NumVehClasses Step TP.NumVehClasses
            LastColNum += 1
            IntStartTime = DateAdd(DateInterval.Minute, ((LastColNum - 1) * Interval), gdIntStartTime)
            CellVal = Format(IntStartTime, "HH:mm")
            myCell = shtPreview.Cells(LastRowNum, ColNum)
            myCell.BackColor = System.Drawing.Color.LightYellow()
            myCell.ForeColor = System.Drawing.Color.Black
            myCell.Font = gFontNormal
            myCell.Text = CellVal
        Next LastRowNum

        ' set up the header and data cells in the approaches
        ' set up the header fonts and colors first 
        shtPreview.ColumnHeader.Columns(0).BackColor = Color.CornflowerBlue
        shtPreview.ColumnHeader.Columns(0).ForeColor = Color.White
        For ColNum = 1 To 39
            shtPreview.ColumnHeader.Columns(ColNum).BackColor = Color.CornflowerBlue
            shtPreview.ColumnHeader.Columns(ColNum).ForeColor = Color.White
            shtPreview.ColumnHeader.DefaultStyle.Font = gHeaderFont
        Next ColNum

        'Now loop through lanes to get lane titles 
        For ColNum = 1 To 9
            shtPreview.ColumnHeader.Columns(ColNum).Label = "SB " & TP.sLaneTitle(ColNum)
            ' DEBUG Mode will show the keyboard keys
            If gbShowKeyboardKeys Then
                RowNum = 0
                myCell = shtPreview.Cells(RowNum, ColNum)
                myCell.Text = TP.sLaneKey(ColNum)      'just want to show the right & most left col since they are both showing the same data
            End If
            shtPreview.SetColumnVisible(ColNum, False)
        Next ColNum
        shtPreview.Columns(10).Width = 8
        shtPreview.Columns(10).BackColor = System.Drawing.Color.SkyBlue
        shtPreview.ColumnHeader.Columns(10).Label = " "

        For ColNum = 11 To 19
            shtPreview.ColumnHeader.Columns(ColNum).Label = "WB " & TP.sLaneTitle(ColNum)
            ' DEBUG Mode will show the keyboard keys
            If gbShowKeyboardKeys Then
                RowNum = 0
                myCell = shtPreview.Cells(RowNum, ColNum)
                myCell.Text = TP.sLaneKey(ColNum)      'just want to show the right & most left col since they are both showing the same data
            End If
            shtPreview.SetColumnVisible(ColNum, False)
        Next ColNum
        shtPreview.Columns(20).Width = 8
        shtPreview.Columns(20).BackColor = System.Drawing.Color.SkyBlue
        shtPreview.ColumnHeader.Columns(20).Label = " "

        For ColNum = 21 To 29
            shtPreview.ColumnHeader.Columns(ColNum).Label = "NB " & TP.sLaneTitle(ColNum)
            ' DEBUG Mode will show the keyboard keys
            If gbShowKeyboardKeys Then
                RowNum = 0
                myCell = shtPreview.Cells(RowNum, ColNum)
                myCell.Text = TP.sLaneKey(ColNum)      'just want to show the right & most left col since they are both showing the same data
            End If
            shtPreview.SetColumnVisible(ColNum, False)
        Next ColNum

        shtPreview.Columns(30).Width = 8
        shtPreview.Columns(30).BackColor = System.Drawing.Color.SkyBlue
        shtPreview.ColumnHeader.Columns(30).Label = " "

        For ColNum = 31 To 39
            shtPreview.ColumnHeader.Columns(ColNum).Label = "EB " & TP.sLaneTitle(ColNum)
            ' DEBUG Mode will show the keyboard keys
            If gbShowKeyboardKeys Then
                RowNum = 0
                myCell = shtPreview.Cells(RowNum, ColNum)
                myCell.Text = TP.sLaneKey(ColNum)      'just want to show the right & most left col since they are both showing the same data
            End If
            shtPreview.SetColumnVisible(ColNum, False)
        Next ColNum
        ' gLastIntNum is set back to the first interval after each new layout.
        gLastIntNum = 1
        shtPreview = Nothing ' set object to Nothing
    End Sub

    ''' <summary>
    ''' Items are added in class order, so list index i - 1 is class i.
    ''' HighlightSelectedIntervalAndClasses relies on this when it calls GetSelected(RowNum - 1).
    ''' </summary>
    Private Sub InitClassTitleListBox()

        Dim [Class] As Short
        ' init the class title list box from template info
        For [Class] = 1 To TP.NumVehClasses
            lstVehClasses.Items.Add(TP.sClassTitle([Class]))
        Next [Class]

    End Sub


    ''' <summary>
    ''' Redraws the grid for interval IntNum, which is 1-based to match the time label blocks. All
    ''' lanes are hidden and the rows reset, then the chosen approaches are highlighted and
    ''' initialised. Finally the current interval's rows are enlarged and rows of unselected classes
    ''' are hidden in every block.
    ''' </summary>
    Private Sub HighlightSelectedIntervalAndClasses(ByVal IntNum As Short)

        Dim bSBEnabled As Boolean = True

        TP.NumLanesPerAppr = cmbNumLanesPerAppr.Text

        Dim ColNum As Short
        Dim RowNum As Short
        Dim LastRowNum As Short ' holds last row num of previous interval
        Dim StartRowNum As Short
        Dim EndRowNum As Short
        Dim i As Short
        Dim myCell As FarPoint.Win.Spread.Cell
        Dim shtPreview As FarPoint.Win.Spread.SheetView
        ' first, hide the old interval
        shtPreview = vaVehCountData.ActiveSheet

        For i = 1 To 39
            shtPreview.SetColumnVisible(i, False)
        Next i

        ' Every data row goes back to height 20, and the three separator cells go back to the
        ' plain separator color, before the current interval is marked.
        For RowNum = TP.NumVehClasses + 1 To shtPreview.RowCount - 1
            shtPreview.Rows(RowNum).Height = 20
            ColNum = 10
            myCell = shtPreview.Cells(RowNum, ColNum)
            myCell.BackColor = System.Drawing.Color.CornflowerBlue
            ColNum = 20
            myCell = shtPreview.Cells(RowNum, ColNum)
            myCell.BackColor = System.Drawing.Color.CornflowerBlue
            ColNum = 30
            myCell = shtPreview.Cells(RowNum, ColNum)
            myCell.BackColor = System.Drawing.Color.CornflowerBlue

        Next RowNum

        ' now restore the row for the current interval

        If cmbAppr1.Text = "SB" Or cmbAppr2.Text = "SB" Then
            TP.bEnableSB = True
            HighlightAppr2(cSB)
        End If
        If cmbAppr1.Text = "WB" Or cmbAppr2.Text = "WB" Then
            TP.bEnableWB = True
            HighlightAppr2(cWB)
        End If
        If cmbAppr1.Text = "NB" Or cmbAppr2.Text = "NB" Then
            TP.bEnableNB = True
            HighlightAppr2(cNB)
        End If
        If cmbAppr1.Text = "EB" Or cmbAppr2.Text = "EB" Then
            TP.bEnableEB = True
            HighlightAppr2(cEB)
        End If

        ' The current block starts at IntNum * NumVehClasses + 1; for interval 2 with 3 classes
        ' that is row 7. Rows 7 up to 7 + NumActiveVehClasses - 1 are raised to height 50.
        LastRowNum = (IntNum * TP.NumVehClasses) + 1
        StartRowNum = LastRowNum
        EndRowNum = LastRowNum + SP.NumActiveVehClasses - 1
        Dim nCurRowNum As Int32

        For RowNum = StartRowNum To EndRowNum
            shtPreview.Rows(RowNum).Height = 50
        Next RowNum

        ' From the second interval on, the previous block goes back to normal font and height 20.
        ' In the example that block is rows 4 to 6, or LastRowNum - NumVehClasses to LastRowNum -
        ' 1. With only one active class, just the last cell of each column in that block gets its
        ' font reset.
        If LastRowNum > TP.NumVehClasses + 1 Then
            ' hide non-selected classes in the previous interval
            ' first get all lanes in the previous interval
            For ColNum = 0 To 39
                myCell = shtPreview.Cells(LastRowNum - 1, ColNum)
                myCell.Font = gFontNormal
                If SP.NumActiveVehClasses > 1 Then
                    For nCurRowNum = LastRowNum - TP.NumVehClasses To LastRowNum - 1
                        shtPreview.Rows(nCurRowNum).Height = 20
                        myCell = shtPreview.Cells(nCurRowNum, ColNum)
                        myCell.Font = gFontNormal
                    Next nCurRowNum
                End If
            Next ColNum
        End If
        shtPreview = Nothing

        If TP.bEnableSB Then
            InitSelectedAppr2(IntNum, cSB)
        End If
        If TP.bEnableWB Then
            InitSelectedAppr2(IntNum, cWB)
        End If
        If TP.bEnableNB Then
            InitSelectedAppr2(IntNum, cNB)
        End If
        If TP.bEnableEB Then
            InitSelectedAppr2(IntNum, cEB)
        End If

        shtPreview = vaVehCountData.ActiveSheet

        'now show classes in row 0 and hour 0

        shtPreview.SetRowVisible(0, True)
        ' SP.ClassSelectedList is rebuilt with one character per class: 1 if the class is selected
        ' in the list and 0 if not. Three classes with the first and third selected give 101.
        SP.ClassSelectedList = ""
        For RowNum = 1 To TP.NumVehClasses
            If lstVehClasses.GetSelected(RowNum - 1) Then
                shtPreview.SetRowVisible(RowNum, True)
                SP.ClassSelectedList = SP.ClassSelectedList & "1"
            Else
                shtPreview.SetRowVisible(RowNum, False)
                SP.ClassSelectedList = SP.ClassSelectedList & "0"
            End If
        Next RowNum
        Dim NumRows As Short
        Dim HourCnt As Short
        Dim RowCnt As Short
        NumRows = shtPreview.RowCount - 1


        ' HourCnt steps through the block bases NumVehClasses, 2 * NumVehClasses and so on, so
        ' HourCnt + RowCnt visits every data row. With 3 classes and 292 rows it covers rows 4 to
        ' 291.
        For HourCnt = TP.NumVehClasses To NumRows - TP.NumVehClasses Step TP.NumVehClasses
            For RowCnt = 1 To TP.NumVehClasses
                If lstVehClasses.GetSelected(RowCnt - 1) Then
                    shtPreview.SetRowVisible(HourCnt + RowCnt, True)
                Else
                    shtPreview.SetRowVisible(HourCnt + RowCnt, False)
                End If
            Next RowCnt
        Next HourCnt
        shtPreview = Nothing

    End Sub

End Class
