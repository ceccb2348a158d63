Partial Public Class frmTurnCountPad2
    Inherits System.Windows.Forms.Form

    ' flags indicating whether user has entered all necessary setup parameters
    ' but would like to process the events as normal

    ' variables used in determining which interval has been triggered
    ' flag that indicates whether we are waiting for the user to start the study
    ' or if the study has already started, and they are waiting on the next
    ' time interval to start

    ' used to keep track of the approach that is currently displayed

    Private Sub UpdateVideoStartTime()
        ' this subroutine updates the start time on the video with the start time
        ' which is entered by the user on the form
        ' needs to be careful if we are running on a playlist with multiple videos

        Dim iTries As Int16
        Dim lngLastVidDur As Int64

        ' Cleared while the start-time boxes and slider are rewritten, so handlers that check this
        ' flag skip those changes. It is set again only at the end.
        gbProcessEvents = False  ' don't do anything if the form loads or events fire

        ' The clock label text is converted back to a Date and taken as the start.
        gdOrigStartTime = lblVideoTime.Text


        ' add a second to the time shown, since it actually takes a second to transition to run function
        gdOrigStartTime = DateAdd(DateInterval.Second, 1, gdOrigStartTime)
        txtStartHr.Text = fn2Places(DatePart(DateInterval.Hour, gdOrigStartTime))
        txtStartMin.Text = fn2Places(DatePart(DateInterval.Minute, gdOrigStartTime))
        txtStartSec.Text = fn2Places(DatePart(DateInterval.Second, gdOrigStartTime))


        ' an error can occur on this command if the start number is beyond the end of 
        ' the playlist - so handle this error and if it occurs try again until 
        ' it returns the default videoduration
        lngLastVidDur = SP.VideoDuration
        ' use a loop, in case it takes a while for VLC to respond to our requests
        Do
            SP.VideoDuration = fnVideoLength()
            If SP.VideoDuration = 0 Then
                iTries += 1
                If iTries = 10 Then
                    ' give up, and just use the last video duration
                    SP.VideoDuration = lngLastVidDur
                    Exit Do
                End If
            Else
                Exit Do
            End If
            Call DelayXSec(0.25)
        Loop

        SP.StartTime = gdOrigStartTime
        SP.EndTime = DateAdd("s", SP.VideoDuration, SP.StartTime)
        ' Gives the duration in seconds again. The slider is measured in seconds since the start,
        ' so its Maximum must match this value.
        gNumSecsInStudy = DateDiff("s", SP.StartTime, SP.EndTime)

        lblDuration.Text = fnVidDurationTime(SP.VideoDuration)

        ' set the max value for the slider so that it matches the correct number of seconds
        sldrVideo.Maximum = gNumSecsInStudy
        gbProcessEvents = True
    End Sub

    ''' <summary>
    ''' Moves the slider and clock to the playback position, ends playback near the end of the
    ''' video, and checks for a new interval once the study has started.
    ''' </summary>
    Private Sub UpdateVideoStats()
        ' this subroutine is called every 1/2 second when the timer is enabled, to get information
        ' about which video is playing and at what time is it currently displaying
        ' if it is near the end of the playlist, then slow down the video playback speed


        Dim iSecsSinceStart As Int32
        Dim dTime As Date

        ' if we aren't playing a video, then don't do anything.  gbVideoIsPlaying is
        ' only set to true when the user has loaded a valid video.
        If gbVideoIsPlaying = True Then

            iSecsSinceStart = fnVideoTime()

            ' if we are within 3 seconds of the end of the video/playlist, then
            ' end the video, or else the playback will start again at the beginning
            If gNumSecsInStudy - iSecsSinceStart < 3 Then
                ProcessEndOfVideoEvent()
            Else

                ' if we are within 8 seconds of the end of the video, slow down the playback
                ' speed so that the user sees a smoother playback
                If (gNumSecsInStudy - iSecsSinceStart < 8) Then

                    ' only reduce the playback speed once
                    If SP.PlaybackSpeed > 1 Then
                        SP.PlaybackSpeed = Fix(SP.PlaybackSpeed \ 2)
                        Call SetPlaybackSpeed2()
                    End If
                End If

                ' update the slider control
                If iSecsSinceStart > sldrVideo.Maximum Or iSecsSinceStart < sldrVideo.Minimum Then
                    Stop
                Else
                    sldrVideo.Value = iSecsSinceStart

                    ' also update the time text box
                    dTime = DateAdd(DateInterval.Second, iSecsSinceStart, gdOrigStartTime)
                    lblVideoTime.Text = Format(dTime, "HH:mm:ss")


                    ' check to see if we are within the period for a new interval
                    If gbStudyStarted = True Then
                        Call CheckForNewInterval(dTime)
                    End If
                End If

            End If

        End If

    End Sub

    Private Sub CheckIfStartingTimeEntered()
        ' this subroutine checks whether the user has entered a valid time to start the video

        Dim bHour As Boolean, bMin As Boolean, bSec As Boolean
        Dim iStartHr As Int16, iStartMin As Int16, iStartSec As Int16

        ' check to see if they entered valid time for the hour, min and seconds
        If IsNumeric(txtStartHr.Text) And Val(txtStartHr.Text) < 24 Then bHour = True
        If IsNumeric(txtStartMin.Text) And Val(txtStartMin.Text) < 60 Then bMin = True
        If IsNumeric(txtStartSec.Text) And Val(txtStartSec.Text) < 60 Then bSec = True

        ' if all values are fine, continue in the setup process
        If bHour And bMin And bSec Then
            ' load the current status to the user
            Call ShowStatusMessage(3)
            ' show the group boxes with the next options
            frTurnData.Visible = True

            ' get the start time
            iStartHr = CType(txtStartHr.Text, Int16)
            iStartMin = CType(txtStartMin.Text, Int16)
            iStartSec = CType(txtStartSec.Text, Int16)

            ' The start time is built as an unpadded "H:M:S" string and converted to a Date when
            ' assigned.
            gdOrigStartTime = Trim(Str(iStartHr)) & ":" & Trim(Str(iStartMin)) & ":" & Trim(Str(iStartSec))
            lblVideoTime.Text = Format(gdOrigStartTime, "HH:mm:ss")
            frVideoControls.Visible = True
        End If
    End Sub

    Private Sub CheckIfStudyReadyToStart()
        ' check to make sure that the user has entered how long the interval is
        ' and that they have selected at least one lane from which to capture
        ' turn movements.  cmbStudyInterval

        Dim bWasAnythingChanged As Boolean
        Dim bHasIntLenBeenSet As Boolean, bHasLaneBeenSelected As Boolean
        Dim bIsEverythingSet As Boolean, iIntervalLen As Short

        ' check to see if they entered interval length
        If cmbStudyInterval.Text <> "" Then
            iIntervalLen = CInt(cmbStudyInterval.Text)
            bHasIntLenBeenSet = True
            ' is a change being made?
            If iIntervalLen <> SP.Interval Then
                bWasAnythingChanged = True
                SP.Interval = iIntervalLen
            End If
        End If

        ' check to see if they selected at least on approach to study
        If chkWB.Checked = True Or chkNB.Checked = True Or chkEB.Checked = True Or chkSB.Checked = True Then
            bHasLaneBeenSelected = True
        End If

        If bHasLaneBeenSelected = True And bHasIntLenBeenSet = True Then
            bIsEverythingSet = True
        End If

        ' if everything is fine
        If bIsEverythingSet Then
            ' if the data grid is not visible, then the user has just changed the value
            If Not vaTurn2Data.Visible Then bWasAnythingChanged = True

            ' if something was just changed, initialize the grid
            If bWasAnythingChanged = True Then
                ' initialize a data grid with all of the selected approaches
                ' displayed every 15 minutes
                Call InitTurn2Grid()
                vaTurn2Data.Visible = True
                ' Any rebuild starts tracking again at interval 1.
                gCurIntNum = 1
            End If

            ' need to show the start veh data collection button
            btnStartStudy.Visible = True

        End If

        ' if we are in the middle of the study, then highlight the selected numBanks rows
        ' and movements
        If gCurIntNum > 0 Then
            Call HighlightSelectedRowAndMovement(gCurIntNum)
        End If

    End Sub

    ''' <summary>
    ''' Works out which interval dTime falls in and, when it changes, re-highlights, scrolls and
    ''' optionally saves.
    ''' </summary>
    Private Sub CheckForNewInterval(ByVal dTime As Date)
        ' check to see if we are entering a within a new time interval
        ' if I know the length of the interval, the start time of the study and current time, I should
        ' be able to use DateDiff to compute this

        Dim TempIntNum As Int16, iForceSave As Boolean
        Dim iNumMinutesSinceStart As Short

        iNumMinutesSinceStart = DateDiff(DateInterval.Minute, gdIntStartTime, dTime)
        ' need to convert this to intervals, not just minutes
        TempIntNum = CShort(iNumMinutesSinceStart \ CInt(cmbStudyInterval.Text)) + 1

        ' Acts only when the interval number changes, so the highlight, scroll and save run once
        ' per interval and not on every clock update.
        If TempIntNum <> gCurIntNum Then
            Call HighlightSelectedRowAndMovement(TempIntNum)
            gCurIntNum = TempIntNum

            ' move the cursor down so that the current interval is always shown on the top of the grid
            ' usually the cursor stops being lagged once it is down 2 rows.  don't let this happen
            ' to this app as it gets confusing
            If gCurIntNum * SP.NumBanks > 8 Then
                ' Puts the previous interval's first row at the top, so it stays visible just
                ' above the current one. Example: 2 banks, interval 5 gives top row 8. Scrolling
                ' starts at interval 5 with 2 banks and at interval 3 with 4 banks.
                vaTurn2Data.SetViewportTopRow(0, gCurIntNum * SP.NumBanks - SP.NumBanks)
            End If

            ' save the data during each interval in case there is a problem, so that 
            ' the user won't lose all of the data
            If SYS.SaveTempFileAfterInterval Then
                ' Passes True so the save happens at every interval change while this option is
                ' set.
                iForceSave = True
                Call SavePCTASStudy(iForceSave)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the count grid. It sizes rows from the bank count and interval count, labels each
    ''' interval with its start time, lays out the four approach column blocks and hides options
    ''' that are not selected.
    ''' </summary>
    Private Sub InitTurn2Grid()
        ' initialize the data collection grid so that it has the correct number of rows and columns
        ' and the correct number of time up top and the correct number of data columns.
        ' we know how many numBanks.  the number of left columns is equal to 4 * numBanks + numBanks

        Dim I, iRow, iRowCount, iRowMult, iSpanStart, iSpanEnd, iIntervalNum As Int16
        Dim iColumnNum, iBankNum, iColumnMult, iIntLen As Short
        Dim iNumIntervals As Int16
        Dim dTime As Date
        Dim sLabel As String
        Dim cellX As FarPoint.Win.Spread.Cell
        Dim c As FarPoint.Win.Spread.Column
        Dim vap As FarPoint.Win.Spread.FpSpread
        Dim shS As FarPoint.Win.Spread.SheetView


        iIntLen = CInt(cmbStudyInterval.Text)
        iNumIntervals = fnNumIntervals(iIntLen)

        ' only show 30 minutes per study - in case the user selected PCTASPro and downloaded a file
        ' when previewing the results.
        If gProgramRunMode = 1 Then
            ' Limits the grid to 30 minutes plus one interval. Example: 15-minute intervals give
            ' 30 / 15 + 1 = 3 intervals.
            iNumIntervals = 30 / iIntLen + 1
        End If

        ' make a data sheet with the fixed columns on the left

        vap = vaTurn2Data
        ' make one viewport for the column and row headings and one for the data
        vap.AddViewport(0, 0)
        vap.SetViewportPreferredHeight(0, -1)   ' let the system calculate this for us
        vap.SetViewportPreferredHeight(1, 0)
        vap.SetViewportPreferredWidth(0, -1)     ' set to zero so the viewport doesn't generate a scroll bar
        vap.SetViewportPreferredWidth(1, 0)
        vap = Nothing

        ' set the output to the correct sheet
        shS = vaTurn2Data.ActiveSheet

        ' Read-only, so counts cannot be typed into the cells.
        shS.OperationMode = FarPoint.Win.Spread.OperationMode.[ReadOnly]
        ' create space for 1 column to hold the total vehicle times
        shS.FrozenColumnCount = 1

        ' if they are collecting ind. data for 4 banks
        If chkBank34.Checked Then
            ' NumBanks has to be set here before RowCount is computed. The frozen row count
            ' matches it so the header rows are exactly one bank group.
            SP.NumBanks = 4
            shS.FrozenRowCount = 4
        Else
            SP.NumBanks = 2
            shS.FrozenRowCount = 2
        End If

        ' The first NumBanks rows are the frozen header rows and each interval takes NumBanks rows
        ' after them, so interval n starts at row n * NumBanks. Example: 2 banks and 5 intervals
        ' give 12 rows, and interval 3 starts at row 6.
        shS.RowCount = SP.NumBanks * iNumIntervals + SP.NumBanks

        shS.ColumnCount = 40
        ' by default create and hide the columns

        iColumnNum = 0
        For I = 0 To shS.RowCount
            ' for every line, add 1 column for the bank # 
            shS.AddSpanCell(I, iColumnNum, 1, 1)
        Next

        For I = 0 To shS.RowCount - 1

            cellX = shS.Cells(I, iColumnNum)
            cellX.Text = ""
        Next

        ' add the interval starting time in the left 2-5 column of each interval
        iColumnNum = 0
        For I = SP.NumBanks To shS.RowCount - 1 Step SP.NumBanks
            shS.AddSpanCell(I, iColumnNum, SP.NumBanks, 1)
        Next

        iColumnNum = 0
        iIntervalNum = 0
        For I = SP.NumBanks To (SP.NumBanks * iNumIntervals) Step SP.NumBanks
            iIntervalNum += 1
            ' Row labels step from the grid start by the interval length. Example: 07:30 and 15
            ' minutes give 07:30, 07:45, 08:00.
            dTime = DateAdd(DateInterval.Minute, (iIntervalNum - 1) * iIntLen, gdIntStartTime)
            sLabel = Format(dTime, "HH:mm")
            cellX = shS.Cells(I, iColumnNum)
            cellX.Text = sLabel
        Next


        ' fill in the column headers
        shS.ColumnHeader.Columns(0).BackColor = Color.Black
        shS.ColumnHeader.Columns(0).ForeColor = Color.White
        ' Each approach owns a block of ten columns: SB 0-9, WB 10-19, NB 20-29, EB 30-39. Within
        ' a block, offset 0 is a narrow black separator, 1 is bikes/peds, 2 to 5 are right, thru,
        ' left and U-turn, and 6 to 9 stay hidden.
        For iColumnNum = 0 To 9
            shS.ColumnHeader.Columns(iColumnNum).BackColor = Color.Black
            shS.ColumnHeader.Columns(iColumnNum).ForeColor = Color.LightCyan
        Next

        For iColumnNum = 10 To 19
            shS.ColumnHeader.Columns(iColumnNum).BackColor = Color.Black
            shS.ColumnHeader.Columns(iColumnNum).ForeColor = Color.Maroon
        Next
        For iColumnNum = 20 To 29
            shS.ColumnHeader.Columns(iColumnNum).BackColor = Color.Black
            shS.ColumnHeader.Columns(iColumnNum).ForeColor = Color.Orange
        Next
        For iColumnNum = 30 To 39
            shS.ColumnHeader.Columns(iColumnNum).BackColor = Color.Black
            shS.ColumnHeader.Columns(iColumnNum).ForeColor = Color.Green
        Next
        shS.ColumnHeader.Columns(1).Label = "Bikes Peds"
        shS.ColumnHeader.Columns(2).Label = "SB Right"
        shS.ColumnHeader.Columns(3).Label = "SB Thru"
        shS.ColumnHeader.Columns(4).Label = "SB Left"
        shS.ColumnHeader.Columns(5).Label = "SB UTrn"
        For iColumnNum = 6 To 9
            shS.SetColumnVisible(iColumnNum, False)
        Next
        shS.Columns(10).Width = 8
        shS.Columns(10).BackColor = Color.Black
        shS.ColumnHeader.Columns(10).Label = " "

        shS.ColumnHeader.Columns(11).Label = "Bikes Peds"
        shS.ColumnHeader.Columns(12).Label = "WB Right"
        shS.ColumnHeader.Columns(13).Label = "WB Thru"
        shS.ColumnHeader.Columns(14).Label = "WB Left"
        shS.ColumnHeader.Columns(15).Label = "WB UTrn"
        For iColumnNum = 16 To 19
            shS.SetColumnVisible(iColumnNum, False)
        Next

        shS.Columns(20).Width = 8
        shS.Columns(20).BackColor = Color.Black
        shS.ColumnHeader.Columns(20).Label = " "
        shS.ColumnHeader.Columns(21).Label = "Bikes Peds"
        shS.ColumnHeader.Columns(22).Label = "NB Right"
        shS.ColumnHeader.Columns(23).Label = "NB Thru"
        shS.ColumnHeader.Columns(24).Label = "NB Left"
        shS.ColumnHeader.Columns(25).Label = "NB UTrn"
        For iColumnNum = 26 To 29
            shS.SetColumnVisible(iColumnNum, False)
        Next
        shS.Columns(30).Width = 8
        shS.Columns(30).BackColor = Color.Black
        shS.ColumnHeader.Columns(30).Label = " "
        shS.ColumnHeader.Columns(31).Label = "Bikes Peds"
        shS.ColumnHeader.Columns(32).Label = "EB Right"
        shS.ColumnHeader.Columns(33).Label = "EB Thru"
        shS.ColumnHeader.Columns(34).Label = "EB Left"
        shS.ColumnHeader.Columns(35).Label = "EB UTrn"
        For iColumnNum = 36 To 39
            shS.SetColumnVisible(iColumnNum, False)
        Next

        ' if bikes are not selected, then don't display that column
        If chkBikes.Checked = False And chkPeds.Checked = False Then
            shS.SetColumnVisible(1, False)
            shS.SetColumnVisible(11, False)
            shS.SetColumnVisible(21, False)
            shS.SetColumnVisible(31, False)
        End If

        ' don't display U Turn column if the user didn't select this data collection option
        If chkUTurns.Checked = False Then
            shS.SetColumnVisible(5, False)
            shS.SetColumnVisible(15, False)
            shS.SetColumnVisible(25, False)
            shS.SetColumnVisible(35, False)
        End If

        ' if PCTPro data was not collected, then fill this grid with zeros and allow the user to
        ' update it with the data
        ' BUT don't erase the PCTPro data if it exists
        If SP.PCTASStudySelected = False Then

            ' Row 0 and the time labels in column 0 are left alone. Counts are cleared only when
            ' no earlier study is loaded, so loaded data survives a rebuild.
            For I = 1 To shS.RowCount - 1
                For iColumnNum = 1 To shS.ColumnCount - 1
                    cellX = shS.Cells(I, iColumnNum)
                    cellX.Text = ""
                Next
            Next
            gLastIntNum = 1

        End If

        shS = Nothing

        ' load the names of the approaches based upon the currently selected values
        Call LoadBankTitles()

        ' show the table with the data
        frTurnData.Visible = True

    End Sub

    ''' <summary>
    ''' Builds the same grid layout as InitTurn2Grid, except that FrozenRowCount stays 2 even with 4
    ''' banks, the header colors are not set, and bank titles are not loaded.
    ''' </summary>
    Private Sub InitTurn2GridOld()
        ' initialize the data collection grid so that it has the correct number of rows and columns
        ' and the correct number of time up top and the correct number of data columns.
        ' we know how many numBanks.  the number of left columns is equal to 4 * numBanks + numBanks

        Dim I, iRow, iRowCount, iRowMult, iSpanStart, iSpanEnd, iIntervalNum As Int16
        Dim iColumnNum, iBankNum, iColumnMult, iIntLen As Short
        Dim iNumIntervals As Int16
        Dim dTime As DateTime
        Dim sLabel As String
        Dim cellX As FarPoint.Win.Spread.Cell
        Dim c As FarPoint.Win.Spread.Column
        Dim vap As FarPoint.Win.Spread.FpSpread
        Dim shS As FarPoint.Win.Spread.SheetView


        iIntLen = CInt(cmbStudyInterval.Text)
        iNumIntervals = fnNumIntervals(iIntLen)

        ' only show 30 minutes per study - in case the user selected PCTASPro and downloaded a file
        ' when previewing the results.
        If gProgramRunMode = 1 Then
            iNumIntervals = 30 / iIntLen + 1
        End If

        ' make a data sheet with the fixed columns on the left

        vap = vaTurn2Data
        ' make one viewport for the column and row headings and one for the data
        vap.AddViewport(0, 0)
        vap.SetViewportPreferredHeight(0, -1)   ' let the system calculate this for us
        vap.SetViewportPreferredHeight(1, 0)
        vap.SetViewportPreferredWidth(0, -1)     ' set to zero so the viewport doesn't generate a scroll bar
        vap.SetViewportPreferredWidth(1, 0)
        vap = Nothing

        ' set the output to the correct sheet
        shS = vaTurn2Data.ActiveSheet

        shS.OperationMode = FarPoint.Win.Spread.OperationMode.[ReadOnly]
        ' create space for 1 column to hold the total vehicle times
        shS.FrozenColumnCount = 1
        '  2 extra columns for each bank - 1=bike/ped, 2 = label of approach, starting time, then total all 
        ' movements for this approach
        shS.FrozenRowCount = 2

        ' if they are collecting ind. data for 4 banks
        If chkBank34.Checked Then SP.NumBanks = 4 Else SP.NumBanks = 2

        shS.RowCount = SP.NumBanks * iNumIntervals + SP.NumBanks
        shS.ColumnCount = 40
        ' by default create and hide the columns

        iColumnNum = 0
        For I = 0 To shS.RowCount
            ' for every line, add 1 column for the bank # 
            shS.AddSpanCell(I, iColumnNum, 1, 1)
        Next

        For I = 0 To shS.RowCount - 1

            cellX = shS.Cells(I, iColumnNum)
            cellX.Text = ""
        Next

        ' add the interval starting time in the left 2-5 column of each interval
        iColumnNum = 0
        For I = SP.NumBanks To shS.RowCount - 1 Step SP.NumBanks
            shS.AddSpanCell(I, iColumnNum, SP.NumBanks, 1)
        Next

        iColumnNum = 0
        iIntervalNum = 0
        For I = SP.NumBanks To (SP.NumBanks * iNumIntervals) Step SP.NumBanks
            iIntervalNum += 1
            dTime = DateAdd(DateInterval.Minute, (iIntervalNum - 1) * iIntLen, gdIntStartTime)
            sLabel = Format(dTime, "HH:mm")
            cellX = shS.Cells(I, iColumnNum)
            cellX.Text = sLabel
        Next


        ' fill in the column headers
        shS.ColumnHeader.Columns(0).BackColor = System.Drawing.Color.Black
        shS.ColumnHeader.Columns(0).ForeColor = System.Drawing.Color.White
        shS.ColumnHeader.Columns(1).Label = "Bikes Peds"
        shS.ColumnHeader.Columns(2).Label = "SB Right"
        shS.ColumnHeader.Columns(3).Label = "SB Thru"
        shS.ColumnHeader.Columns(4).Label = "SB Left"
        shS.ColumnHeader.Columns(5).Label = "SB UTrn"
        For iColumnNum = 6 To 9
            shS.SetColumnVisible(iColumnNum, False)
        Next
        shS.Columns(10).Width = 8
        shS.ColumnHeader.Columns(10).Label = " "
        shS.ColumnHeader.Columns(11).Label = "Bikes Peds"
        shS.ColumnHeader.Columns(12).Label = "WB Right"
        shS.ColumnHeader.Columns(13).Label = "WB Thru"
        shS.ColumnHeader.Columns(14).Label = "WB Left"
        shS.ColumnHeader.Columns(15).Label = "WB UTrn"
        For iColumnNum = 16 To 19
            shS.SetColumnVisible(iColumnNum, False)
        Next
        shS.Columns(20).Width = 8
        shS.ColumnHeader.Columns(20).Label = " "
        shS.ColumnHeader.Columns(21).Label = "Bikes Peds"
        shS.ColumnHeader.Columns(22).Label = "NB Right"
        shS.ColumnHeader.Columns(23).Label = "NB Thru"
        shS.ColumnHeader.Columns(24).Label = "NB Left"
        shS.ColumnHeader.Columns(25).Label = "NB UTrn"
        For iColumnNum = 26 To 29
            shS.SetColumnVisible(iColumnNum, False)
        Next
        shS.Columns(30).Width = 8
        shS.ColumnHeader.Columns(30).Label = " "
        shS.ColumnHeader.Columns(31).Label = "Bikes Peds"
        shS.ColumnHeader.Columns(32).Label = "EB Right"
        shS.ColumnHeader.Columns(33).Label = "EB Thru"
        shS.ColumnHeader.Columns(34).Label = "EB Left"
        shS.ColumnHeader.Columns(35).Label = "EB UTrn"
        For iColumnNum = 36 To 39
            shS.SetColumnVisible(iColumnNum, False)
        Next

        ' if bikes are not selected, then don't display that column
        If chkBikes.Checked = False And chkPeds.Checked = False Then
            shS.SetColumnVisible(1, False)
            shS.SetColumnVisible(11, False)
            shS.SetColumnVisible(21, False)
            shS.SetColumnVisible(31, False)
        End If

        ' don't display U Turn column if the user didn't select this data collection option
        If chkUTurns.Checked = False Then
            shS.SetColumnVisible(5, False)
            shS.SetColumnVisible(15, False)
            shS.SetColumnVisible(25, False)
            shS.SetColumnVisible(35, False)
        End If

        ' if PCTPro data was not collected, then fill this grid with zeros and allow the user to
        ' update it with the data
        ' BUT don't erase the PCTPro data if it exists
        If SP.PCTASStudySelected = False Then

            For I = 1 To shS.RowCount - 1
                For iColumnNum = 1 To shS.ColumnCount - 1
                    cellX = shS.Cells(I, iColumnNum)
                    cellX.Text = ""
                Next
            Next
            gLastIntNum = 1

        End If

        shS = Nothing

        ' show the table with the data
        frTurnData.Visible = True

    End Sub

    ''' <summary>
    ''' Returns how many intervals cover the video. As a side effect, when no earlier study is
    ''' loaded it sets gdIntStartTime and SP.GridStartTime, so it must run before anything that
    ''' labels rows or counts intervals from those values.
    ''' </summary>
    Private Function fnNumIntervals(ByVal IntLen As Short) As Short
        ' figure out how many intervals are required based upon the length specified
        ' and the total length of the video.

        Dim dEndTime As Date    ' end time of the video

        Dim Hr, Min As Short
        Dim iMinRnd As Int32
        Dim iNumMinsInStudy As Int32

        Dim iGN, iNumIntervals As Int32
        Dim sngNumSintervals As Single
        Dim iIntLenMin, iStartHr, iStartMin, iStartSec As Int16

        ' get the starting hour on the 15 minute even boundary

        ' if we have already collected this study, then just use the start 
        ' time from that study
        If SP.PCTASStudySelected = True Then
            ' A loaded study keeps its saved grid start so its rows still line up with the stored
            ' counts.
            gdIntStartTime = SP.GridStartTime
        Else
            iStartHr = CType(txtStartHr.Text, Int16)
            iStartMin = CType(txtStartMin.Text, Int16)
            iStartSec = CType(txtStartSec.Text, Int16)

            iGN = 60 * iStartHr + iStartMin  'total number of minutes
            ' Rounds the entered start down to a multiple of the interval length, and the seconds
            ' are dropped. Example: 07:38 with 15-minute intervals gives 458 \ 15 * 15 = 450
            ' minutes, or 07:30.
            iMinRnd = iGN \ IntLen
            iMinRnd = iMinRnd * IntLen
            Hr = CType(iMinRnd \ 60, Int16)
            Min = CType(iMinRnd - (Hr * 60), Int16)

            ' The time-only string becomes a Date carrying only the time of day.
            gdIntStartTime = CDate(Trim(Str(Hr)) & ":" & Trim(Str(Min)))

            SP.GridStartTime = gdIntStartTime
        End If


        If PL.NumFilesInPlaylist > 1 Then
            ' we need to start at the end of the longest movie

            iNumMinsInStudy = SP.VideoDuration * PL.NumFilesInPlaylist
        Else
            iNumMinsInStudy = SP.VideoDuration
        End If

        ' The video ends its length after its own start, which may lie after the rounded grid start.
        dEndTime = DateAdd(DateInterval.Second, iNumMinsInStudy, gdOrigStartTime)
        iNumMinsInStudy = DateDiff(DateInterval.Second, SP.GridStartTime, dEndTime)

        ' calculate the total number of intervals to show based upon the interval length
        iNumIntervals = iNumMinsInStudy / 60 / IntLen
        sngNumSintervals = iNumMinsInStudy / 60 / IntLen

        ' if we get a fraction, add one extra interval to show the full video
        If sngNumSintervals > iNumIntervals Then
            iNumIntervals += 1
        End If

        Return iNumIntervals


    End Function

    ''' <summary>
    ''' Clears every highlight and hides all approach columns, re-shows the checked approaches, then
    ''' marks the given interval.
    ''' </summary>
    Private Sub HighlightSelectedRowAndMovement(ByVal IntNum As Short)
        ' this subroutine will take the passed interval number and highlight it and
        ' the vehicle bank number and then scroll down the display.

        Dim bInInterval As Boolean = True
        Dim I, iPreviousRow, iCol As Short
        Dim cellX As FarPoint.Win.Spread.Cell
        Dim shS As FarPoint.Win.Spread.SheetView

        shS = vaTurn2Data.ActiveSheet

        ' first get rid of all of the highlighted rows by redisplaying all of the 
        ' data in default display (usually black)
        For iCol = 1 To 39
            For I = 0 To shS.RowCount - 1
                cellX = shS.Cells(I, iCol)
                cellX.Font = gFontNormal
            Next
            shS.SetColumnVisible(iCol, False)
        Next

        ' first put all of the rows back to the same height
        For I = 1 To shS.RowCount - 1
            shS.Rows(I).Height = 15
        Next

        ' redisplay all of the columns that have been selected
        If chkNB.Checked Then HighlightAppr2(cNB)
        If chkSB.Checked Then HighlightAppr2(cSB)
        If chkEB.Checked Then HighlightAppr2(cEB)
        If chkWB.Checked Then HighlightAppr2(cWB)

        ' get the row # of the first bank of this interval
        ' NumBanks =2: first new row of turn movements is at rowcount zero, 1st new interval = 2

        iPreviousRow = IntNum * SP.NumBanks

        ' highlight the Previous bank videos being played
        ' highlight both rows - since the must be the same interval
        For iCol = 1 To 39
            ' Stops the row index from going negative when IntNum is 0.
            If iPreviousRow > 1 Then
                cellX = shS.Cells(iPreviousRow - 1, iCol)
                cellX.Font = gFontNormal
                cellX = shS.Cells(iPreviousRow - 2, iCol)
                cellX.Font = gFontNormal

                If SP.NumBanks = 4 Then
                    cellX = shS.Cells(iPreviousRow - 3, iCol)
                    cellX.Font = gFontNormal
                    cellX = shS.Cells(iPreviousRow - 4, iCol)
                    cellX.Font = gFontNormal
                End If
            End If
        Next

        ' and also highlight the T table that the user is seeing
        For iCol = 10 To 39 Step 10
            cellX = shS.Cells(iPreviousRow - 1, iCol)
        Next

        shS = Nothing
        ' set the highlighted row TMC pad to red so that it will blink
        If chkNB.Checked Then InitSelectedAppr2(IntNum, cNB)
        If chkSB.Checked Then InitSelectedAppr2(IntNum, cSB)
        If chkEB.Checked Then InitSelectedAppr2(IntNum, cEB)
        If chkWB.Checked Then InitSelectedAppr2(IntNum, cWB)

    End Sub


End Class
