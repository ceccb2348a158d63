Imports C1.Win.C1Chart
Imports System.Runtime.InteropServices
Imports System.Math
Imports System
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports PIEHid32Net.PIEHid32
Imports PIEHid32Net.PIEDevice

Partial Public Class frmGapStudyCP
    Inherits System.Windows.Forms.Form
    Implements PIEHid32Net.PIEDataHandler, PIEHid32Net.PIEErrorHandler

    ''' <summary>
    ''' Runs a challenge/response check against the keypad and sets bOK to True only when all four
    ''' returned bytes match the values computed by DongleCheck2. Any mismatch sets it to False. If
    ''' no matching reply arrives, bOK keeps whatever the caller passed in.
    ''' </summary>
    Private Sub CheckXK80Dongle(ByRef bOK As Boolean)

        devices(selecteddevice).callNever = True
        'We just want to read/write data here.  PIEHid32Net will call our
        ' HandlePIEHidData method and we will ignore the reports there (via 
        'callNever)

        'get num1-num4
        Dim num1, num2, num3, num4 As Integer

        ' Get a dongle check command
        Dim ndata(4) As Integer

        Dim InputReportData() As Byte

        Dim idx As Integer
        Dim result As Integer

        ' Reseeds from the system timer so each call sends a different challenge, and a reply
        ' recorded from an earlier check will not match.
        Randomize()

        Dim gd1 As Double
        ' Rnd() is in [0,1), so 254*Rnd()+1 is in [1,255) and Int gives 1 to 254. Each challenge
        ' byte therefore fits in a Byte and is never 0.
        gd1 = Int((254 * Rnd()) + 1)
        num1 = CType(gd1, Integer)
        gd1 = Int((254 * Rnd()) + 1)
        num2 = CType(gd1, Integer)
        gd1 = Int((254 * Rnd()) + 1)
        num3 = CType(gd1, Integer)
        gd1 = Int((254 * Rnd()) + 1)
        num4 = CType(gd1, Integer)

        ' create the command
        ndata(0) = 10       'byte 0 of the XK80 command
        ndata(1) = 3        'byte 1 of the XK80 command
        ndata(2) = 20       'byte 2 of the XK80 command
        ndata(3) = 9        'byte 3 of the XK80 command

        'We must ask the 'XK80' Dongle to run 3 very complex algorithms and
        'report the checksum results of those algorithms back. This will
        'verify that the dongle was programmed correctly.
        Dim s1, s2, s3, s4 As Integer
        ' The expected answers s1 to s4 are computed from the fixed command bytes and this call's
        ' random values, before anything is written. They are compared with the reply afterwards.
        DongleCheck2(ndata(0), ndata(1), ndata(2), ndata(3), num1, num2, num3, num4, s1, s2, s3, s4)

        'write data
        Dim i As Integer
        ' Clears the whole output report so bytes past index 5 carry no data left over from an
        ' earlier write. wdata must have at least WriteLength elements.
        For i = 0 To devices(selecteddevice).WriteLength - 1
            wdata(i) = 0
        Next
        ' Byte 0 stays 0. Byte 1 holds the command value &HC1, which the read loop below looks for
        ' in byte 2 of the reply.
        wdata(0) = 0
        wdata(1) = &HC1
        wdata(2) = num1
        wdata(3) = num2
        wdata(4) = num3
        wdata(5) = num4
        ' The WriteData result is not acted on. A failed write shows up only as a missing reply in
        ' the read loop.
        result = devices(selecteddevice).WriteData(wdata)
        If result = 0 Then

        Else

        End If

        ' Read the response
        ReDim InputReportData(devices(selecteddevice).ReadLength)

        ' idx bounds the wait. A plain report that does not match adds 1, and a 304 result adds
        ' 100. The loop therefore stops after about 1000 non-matching reads, or after about ten
        ' 304 results.
        idx = 0
        result = devices(selecteddevice).BlockingReadData(InputReportData, 100)
        ' Keeps reading past reports from other traffic on the device until one carries &HC1 in
        ' byte 2.
        While (result = 304) Or ((result = 0) And (InputReportData(2) <> &HC1))
            If result = 304 Then
                idx = idx + 99
            End If

            idx = idx + 1
            If idx > 1000 Then
                Exit While
            End If
            result = devices(selecteddevice).BlockingReadData(InputReportData, 100)
        End While

        ' The comparison runs only when the loop ended on a matching report. On a timeout exit,
        ' bOK is left untouched.
        If (result = 0) And (InputReportData(2) = &HC1) Then

            'Check the results of the algorithms.  If they do NOT match
            'then this is an invalid Dongle.

            Dim bgood As Boolean
            bgood = False
            If s1 <> InputReportData(3) Then bgood = True
            If s2 <> InputReportData(4) Then bgood = True
            If s3 <> InputReportData(5) Then bgood = True
            If s4 <> InputReportData(6) Then bgood = True

            ' bgood is True when any byte differed, so bOK ends True only if all four bytes
            ' matched.
            If (Not bgood) Then
                bOK = True
            End If
            If bgood Then
                bOK = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Callback from PIEHid32Net, which may run off the UI thread. That is why the key handling
    ''' further down is handed to the form's thread.
    ''' </summary>
    Public Sub HandlePIEHidData(ByVal data() As Byte, ByVal sourceDevice As PIEHid32Net.PIEDevice, ByVal perror As Integer) Implements PIEHid32Net.PIEDataHandler.HandlePIEHidData


        ' Ignore reports from other types of devices
        If (sourceDevice.Pid <> devices(selecteddevice).Pid) Then Exit Sub

        Dim j As Integer

        'This would be the XK80 key numbers pressed - shown in the KeyMaps file in COUNTPro folder.
        'Data(3) to Data(16) for XK-80 keyboards
        'Data(2) is number of keys down [02, 00, 82 ><31 30 ~o]

        Dim s As String
        ' Calls ParseKeyPress even when the timestamp block is skipped, so every report from the
        ' matching Pid is checked for key changes.
        Dim temp As Integer = data(1)

        s = "Callback: " + sourceDevice.Pid.ToString + ", ID: " + selecteddevice.ToString + ", data="
        For j = 0 To sourceDevice.ReadLength - 1
            s = s + BinToHex(data(j)).ToString + " "
        Next

        ' The timestamp is taken only when data(2) is below 2. Other reports leave
        ' saveabsolutetime unchanged.
        If data(2) < 2 Then
            'convert the data to time
            Dim dabsolutetime As Long
            ' Big-endian 32-bit value from bytes 13 to 16. For example, bytes 0,0,3,232 give
            ' 3*256+232 = 1000.
            dabsolutetime = CType(256L * 256L * 256L * data(13) + 256L * 256L * data(14) + 256L * data(15) + data(16), Long)

            Dim xk80time As Long
            xk80time = CType(dabsolutetime / 1000, Long)

            ' Stores the raw value, not the value divided by 1000.
            saveabsolutetime = dabsolutetime
        End If
        'end converto

        Dim s1 As String
        s1 = ""
        Dim i As Integer
        For i = 3 To 12
            s1 = s1 + BinToHex(data(i)).ToString + " "
        Next

        ' Reports come on the library's thread; the grid, the buttons and the video are the form's.
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Byte())(AddressOf ParseKeyPress), data)
        Else
            ParseKeyPress(data)
        End If


    End Sub

    ''' <summary>
    ''' Compares the 80 key bits in bytes 3 to 12 with the previous report to find presses and
    ''' releases. Data and gLastData must each hold at least 33 bytes because of the copy at the
    ''' end.
    ''' </summary>
    Public Sub ParseKeyPress(ByVal Data() As Byte)
        Dim no_bytes As Integer = 10
        Dim no_bits As Integer = 8
        Dim i, j As Integer
        For i = 0 To no_bytes - 1
            For j = 0 To no_bits - 1
                Dim x As Int32
                Dim a As Integer
                a = 2 ^ j
                ' Key index is 8 times the byte offset plus the bit number. For example, bit 2 of
                ' Data(5) (i=2) gives x = 18.
                x = no_bits * i + j
                Dim m1, m2 As Byte
                m1 = CType(Data(i + 3) And a, Byte)
                m2 = CType(gLastData(i + 3) And a, Byte)
                Dim istate As Integer
                istate = Convert.ToInt32(0)
                ' Not binds tighter than And, so this reads as "bit now set and previously clear".
                If Not (m1 = 0) And (m2 = 0) Then
                    ' the key has just been pressed
                    istate = 1
                    ' SetText writes to whichever control c points at, so c must be assigned
                    ' before every call. Invoke is synchronous, so c does not change before the
                    ' marshalled call reads it.
                    c = lblKeyNum
                    SetText(x)
                    c = lblState
                    SetText("Down")
                    Dim iKey As Int16
                    iKey = fnParseXK80Key(x)
                    ' Select Case takes the first match. The special keys must stay above the 33
                    ' To 126 range, because 43, 45, 61, 92, 93, 95 and 124 also fall inside it.
                    Select Case iKey
                        Case 91  'let '[' enable Bank 1 entry
                            gbBank1Enabled = True
                        Case 93  'let ']' key undo last step taken
                            ProcessOopsKey()
                        Case 43, 61  '+   Speed video up
                            SpeedVideo()
                        Case 45, 95  '-   Slow down video
                            SlowVideo()
                        Case 32, 92, 124  '   star/stop
                            UpdateStartStopStatus()
                        Case 33 To 126  'all non-special keys
                            ' Special keys work whether or not the video is playing. All other
                            ' keys are ignored while it is paused.
                            If gbVideoIsPlaying Then
                                ' On press, a gap key only records the start time and arms its
                                ' direction. The grid is written on release.
                                If fnIsGapKey(iKey) Then
                                    Select Case iKey
                                        Case 71   ' | key = gap nb start
                                            gbGapEnabled(cNB) = True
                                            gCurGapStartTime(cNB) = fnVideoTime()
                                            ShowGapStartTimes(cNB)
                                        Case 55   ' 7 key = gap sb start
                                            gbGapEnabled(cSB) = True
                                            gCurGapStartTime(cSB) = fnVideoTime()
                                            ShowGapStartTimes(cSB)
                                        Case 87   ' "W" key = gap eb start
                                            gbGapEnabled(cEB) = True
                                            gCurGapStartTime(cEB) = fnVideoTime()
                                            ShowGapStartTimes(cEB)
                                        Case 59   ' ; key = gap wb start
                                            gbGapEnabled(cWB) = True
                                            gCurGapStartTime(cWB) = fnVideoTime()
                                            ShowGapStartTimes(cWB)
                                    End Select
                                Else
                                    UpdateGapOrCountInGrid(iKey)
                                End If
                                ' Only keys accepted while playing are remembered. Special keys
                                ' never change gLastKeyPressed.
                                gLastKeyPressed = iKey
                            End If
                    End Select
                ElseIf (m1 <> 0) And (m2 <> 0) Then
                    ' the key has been held down
                    istate = 2
                ElseIf (m1 = 0) And (m2 <> 0) Then
                    ' the key has just been released
                    istate = 3
                    c = lblKeyNum
                    SetText(x)
                    c = lblState
                    SetText("Up")
                    Dim iKey As Int16
                    If gbVideoIsPlaying Then
                        iKey = fnParseXK80Key(x)
                        If fnIsGapKey(iKey) Then
                            Select Case iKey
                                Case 71   ' | key = gap nb end
                                    ' A release writes the gap only if its press armed that
                                    ' direction while the video was playing.
                                    If gbGapEnabled(cNB) Then
                                        UpdateGapOrCountInGrid(iKey)
                                    End If
                                Case 55   ' 7 key = gap sb end
                                    If gbGapEnabled(cSB) Then
                                        UpdateGapOrCountInGrid(iKey)
                                    End If
                                Case 87   ' w key = gap eb end
                                    If gbGapEnabled(cEB) Then
                                        UpdateGapOrCountInGrid(iKey)
                                    End If
                                Case 59   ' ; key = gap wb end
                                    If gbGapEnabled(cWB) Then
                                        UpdateGapOrCountInGrid(iKey)
                                    End If
                            End Select
                        Else
                        End If
                    End If
                End If
            Next
        Next
        Dim c1 As Integer
        ' Copied after both loops so every bit in this report is compared against the previous
        ' report, not against a partly updated one.
        For c1 = 0 To 32
            gLastData(c1) = Data(c1)
        Next
    End Sub

    ''' <summary>
    ''' True exactly when GridRowCol gives column 0 for the key. The column's meaning is defined by
    ''' GridRowCol.
    ''' </summary>
    Private Function fnIsGapKey(ByVal KeyVal As Int32) As Boolean
        Dim r As Int16, c As Int16
        GridRowCol(KeyVal, r, c)
        If c = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Maps a raw key index to a character code. For example, 12 gives Asc("W") = 87, 38 gives 71,
    ''' 28 gives 32 for start/stop, and 0 gives 93. Unmapped keys return 0, which matches no Case in
    ''' ParseKeyPress.
    ''' </summary>
    Private Function fnParseXK80Key(ByVal KeyNum As Integer) As Int16

        'create SPACEBAR as special video start/stop key
        '     [ enable Bank 1 entry
        '     ] undo last action
        Select Case KeyNum
            Case 32     '                                           '@
                Return Asc("U")  'checkmark entered in grid
            Case 33     'XK80 key #31  '1
                Return Asc("7")
            Case 39      ' '     'd7
                Return Asc("B")
            Case 38      '&       'd6
                Return Asc("G")
            Case 4'q'key #03       'd13
                Return Asc("Q")
            Case 12'w'key #11       'd17
                Return Asc("W")  'this is gap start EB (1/4 grid 2)
            Case 67'l'key #46       'd21
                Return Asc("L")
            Case 59      ';      'd28
                Return Asc(";")  'pressed gap start grid 3
            Case 27       '[ enable Bank 1 entry            '@
                Return Asc("[")
            Case 28       'space need for KlipTrac          '@
                Return 32
            Case 0      ']      'd34
                Return Asc("]")
            Case 71      '-      'd45
                Return Asc("-")
            Case 79      '+      'd55
                Return Asc("+")
            Case Else
                Return 0
        End Select

    End Function

    ''' <summary>
    ''' Holds the same mapping as fnParseXK80Key. An edit to one is not carried over to the other.
    ''' </summary>
    Private Function fnParseXK80KeyOld(ByVal KeyNum As Integer) As Int16

        'create SPACEBAR as special video start/stop key
        '     [ enable Bank 1 entry
        '     ] undo last action
        Select Case KeyNum
            Case 32     '                                           '@
                Return Asc("U")  'checkmark entered in grid
            Case 33     'XK80 key #31  '1
                Return Asc("7")
            Case 39      ' '     'd7
                Return Asc("B")
            Case 38      '&       'd6
                Return Asc("G")
            Case 4'q'key #03       'd13
                Return Asc("Q")
            Case 12'w'key #11       'd17
                Return Asc("W")  'this is gap start EB (1/4 grid 2)
            Case 67'l'key #46       'd21
                Return Asc("L")
            Case 59      ';      'd28
                Return Asc(";")  'pressed gap start grid 3
            Case 27       '[ enable Bank 1 entry            '@
                Return Asc("[")
            Case 28       'space need for KlipTrac          '@
                Return 32
            Case 0      ']      'd34
                Return Asc("]")
            Case 71      '-      'd45
                Return Asc("-")
            Case 79      '+      'd55
                Return Asc("+")
            Case Else
                Return 0
        End Select

    End Function

    Delegate Sub SetTextCallback(ByVal [text] As String)
    Public Sub SetText(ByVal [text] As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.c.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetText)
            Me.Invoke(d, New Object() {[text]})
        Else
            Me.c.Text = [text]
        End If
    End Sub

    Delegate Sub ReadTextCallback(ByRef [text] As String)
    Public Sub ReadText(ByRef [text] As String)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.c.InvokeRequired Then
            Dim d As New ReadTextCallback(AddressOf ReadText)
            Dim args As Object() = New Object() {[text]}
            Me.Invoke(d, args)
            [text] = CType(args(0), String)
        Else
            [text] = Me.c.Text
        End If
    End Sub

    Delegate Sub SetVisibleCallback(ByVal [visible] As Boolean)
    Public Sub SetVisible(ByVal [visible] As Boolean)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.c.InvokeRequired Then
            Dim d As New SetVisibleCallback(AddressOf SetVisible)
            Me.Invoke(d, New Object() {[visible]})
        Else
            Me.c.Visible = [visible]
        End If
    End Sub

    Delegate Sub SetBackColorCallback(ByVal BC As Color)
    Public Sub SetBackColor(ByVal BC As Color)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.c.InvokeRequired Then
            Dim d As New SetBackColorCallback(AddressOf SetBackColor)
            Me.Invoke(d, New Object() {BC})
        Else
            Me.c.BackColor = BC
        End If
    End Sub

    Delegate Sub SetSliderCallback(ByVal dSdr As Double)
    Public Sub SetSliderValue(ByVal value As Double)
        ' InvokeRequired required compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.c.InvokeRequired Then
            Dim d As New SetSliderCallback(AddressOf SetSliderValue)
            Me.Invoke(d, New Object() {value})
        Else
        End If
    End Sub

    Public Sub HandlePIEHidError(ByVal sourceDevice As PIEHid32Net.PIEDevice, ByVal perror As Integer) Implements PIEHid32Net.PIEErrorHandler.HandlePIEHidError
        Dim error_string As String = "Error: " + perror.ToString + " " + sourceDevice.GetErrorString(perror)
        Beep()
    End Sub


    ''' <summary>
    ''' Convert.ToInt32 throws FormatException on non-hex text, and the Byte conversion throws
    ''' OverflowException above 255 or below 0. For example, " 1f " gives 31.
    ''' </summary>
    Public Shared Function HexToBin(ByVal value As String) As Byte

        value = value.Trim
        Dim x As Integer = Convert.ToInt32(value, 16)
        Return CType(x, Byte)


    End Function

    Public Shared Function BinToHex(ByVal value As Byte) As String

        Dim sb As New StringBuilder("")
        ' X2 always gives two uppercase digits. For example, 10 gives "0A".
        sb.Append(value.ToString("X2"))
        Return sb.ToString

    End Function

    Private Sub SlowVideo()
        ' Steps by 0.5 with a floor of 0.5. For example, 1.0 becomes 0.5, and a further press
        ' stays at 0.5.
        SP.PlaybackSpeed = SP.PlaybackSpeed - 0.5
        If SP.PlaybackSpeed <= 0.5 Then
            SP.PlaybackSpeed = 0.5
        End If
        Dim dSpeed As Double
        dSpeed = SP.PlaybackSpeed
        SetVideoPlaybackRate(dSpeed)

        c = txtPlaybackSpeed
        ' Str puts a leading space before non-negative numbers, hence the Trim. For example, 1.5
        ' shows as "1.5x".
        SetText(CType(Trim(Str(dSpeed)) + "x", String))

        c = sldrPlaybackSpeed
        ' The slider works in half-steps, so its value is twice the speed. For example, 3.5x gives
        ' 7, and the 20x ceiling gives 40.
        SetSliderValue(dSpeed * 2)

    End Sub

    Private Sub SpeedVideo()
        SP.PlaybackSpeed = SP.PlaybackSpeed + 0.5
        If SP.PlaybackSpeed > 20.0 Then
            SP.PlaybackSpeed = 20.0
        End If

        Dim dSpeed As Double
        dSpeed = SP.PlaybackSpeed
        SetVideoPlaybackRate(dSpeed)

        c = txtPlaybackSpeed
        SetText(CType(Trim(Str(dSpeed)) + "x", String))

        c = sldrPlaybackSpeed
        SetSliderValue(dSpeed * 2)

    End Sub

    ''' <summary>
    ''' Sizes the form to the screen and resets the study inputs. gbProcessEvents stays False until
    ''' set elsewhere.
    ''' </summary>
    Private Sub InitControls()

        gbProcessEvents = False
        ' At width 1920 only the height and the grid are resized, and the designer widths are
        ' kept.
        If SYS.ScreenWidthResolution <> 1920 Then    '1440x900, 1400x1050, 1600x900,
            If SYS.ScreenWidthResolution > 1800 Then
                Me.Width = CType(SYS.ScreenWidthResolution - 40, Integer)
                Me.Height = CType(SYS.ScreenHeightResolution - 90, Integer)
                Me.Top = 20
                Me.Left = 20
            Else
                Me.Width = CType(SYS.ScreenWidthResolution - 10, Integer)
                Me.Height = CType(SYS.ScreenHeightResolution - 80, Integer)
                Me.Top = 6
                Me.Left = 6
            End If

            ' At 1280 the video panel uses a fixed 644x484. At other widths the panel is sized
            ' from the form height.
            If SYS.ScreenWidthResolution = 1280 Then
                Me.pnlVideo.Height = 484
                Me.pnlVideo.Width = 644
            Else
                Me.pnlVideo.Height = CType(Me.Height - 280, Integer)
                ' Width follows the height times the aspect ratio. For example, on a 1600x900
                ' screen the form is 820 high and the panel is 540 high, so an aspect of 1.5 would
                ' give 810.
                Me.pnlVideo.Width = CType(Me.pnlVideo.Height * SYS.VideoAspectRatio, Integer)
            End If


            ' The player is kept 4 pixels smaller than its panel so it sits inside the panel's
            ' border.
            Me.AxVLC1.Width = Me.pnlVideo.Width - 4
            Me.AxVLC1.Height = Me.pnlVideo.Height - 4
            Me.sldrVideo.Top = Me.pnlVideo.Top + Me.pnlVideo.Height + 2
            Me.sldrVideo.Width = Me.pnlVideo.Width

            Me.pnlControls.Left = CType(Me.Width - Me.pnlControls.Width - 10, Integer)

            Me.pnlDataGrid.Top = CType(Me.sldrVideo.Top + Me.sldrVideo.Height + 4, Integer)
            ' The grid takes the height left under the video and slider, minus 50 pixels.
            Me.pnlDataGrid.Height = CType(Me.Height - (Me.pnlVideo.Height + Me.sldrVideo.Height + 50), Integer)

            Me.vaGapData.Height = Me.pnlDataGrid.Height
            Me.vaGapData.Width = Me.pnlDataGrid.Width

            If SYS.ScreenWidthResolution > 1366 Then
                Me.btnExit2.Top = CType(Me.Height - Me.btnExit2.Height - 50, Integer)
                Me.btnExit2.Left = CType(Me.Width - Me.btnExit2.Width - 20, Integer)
                Me.btnExit2.Visible = True
                Me.btnExit1.Visible = False
            Else
                ' On narrow screens the grid stops 10 pixels left of the control panel, and the
                ' in-panel exit button is used.
                Me.pnlDataGrid.Width = CType(Me.pnlControls.Left - 10, Integer)
                Me.btnExit1.Visible = True
            End If

        Else     'this is the 1920 screen with PLENTY OF GRID REAL ESTATE!!!!

            Me.Height = CType(SYS.ScreenHeightResolution - 90, Integer)
            Me.pnlDataGrid.Height = CType(Me.Height - (Me.pnlVideo.Height + Me.sldrVideo.Height + 50), Integer)
            Me.vaGapData.Height = Me.pnlDataGrid.Height
            Me.btnExit2.Top = CType(Me.Height - Me.btnExit2.Height - 50, Integer)
            Me.btnExit2.Left = CType(Me.Width - Me.btnExit2.Width - 20, Integer)
            Me.btnExit2.Visible = True
        End If

        Me.txtStartHr.Text = ""
        Me.txtStartMin.Text = ""
        Me.txtStartSec.Text = ""
        Me.lblVideoTime.Text = ""

        Me.btnPlayPause.Text = "PLAY"
        Me.frVideoControls.Visible = False
        Me.chkSB.Checked = False
        Me.chkNB.Checked = False
        Me.chkEB.Checked = False
        Me.chkWB.Checked = False

        Me.vaGapData.Visible = False

        Me.cmbStudyInterval.Text = "15"
        Me.DateTimePicker1.Value = Now

    End Sub

    Private Sub lblStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStatus.Click

    End Sub

    Private Sub picCPLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCPLogo.Click
        If Me.frXK80Status.Visible Then
            Me.frXK80Status.Visible = False
        Else
            Me.frXK80Status.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Fills every row from index NumBanks down with generated values. Columns 3 to 18 hold values,
    ''' column 2 holds their sum, and column 1 holds twice the sum.
    ''' </summary>
    Private Sub LoadGridWithFakeData()


        Dim row, Coln As Int16
        Dim cel As FarPoint.Win.Spread.Cell
        With Me.vaGapData.ActiveSheet

            ' Writes back to SP, so the default of 2 banks persists after this call.
            If SP.NumBanks = 0 Then
                SP.NumBanks = 2
            End If
            For row = SP.NumBanks To .RowCount - 1
                Dim total As Int16 = 0

                For Coln = 3 To 18
                    cel = .Cells(row, Coln)
                    cel.Value = fnRowCol1(row, Coln)
                    total = total + cel.Value
                Next
                cel = .Cells(row, 2)
                cel.Value = total
                cel = .Cells(row, 1)
                cel.Value = 2 * total

            Next row


        End With

    End Sub

    Private Function fnRowCol1(ByVal Row As Int16, ByVal Col As Int16) As Int16
        Dim tmp As Int16
        ' For example, row 2, column 3 gives -2. Only values of 1000 or more are reduced.
        tmp = Row + Col - 7
        Do  'roll around after sorting
            ' Divides by 10 until the value drops below 1000. For example, 12345 becomes 1234 and
            ' then 123.
            If tmp >= 1000 Then
                tmp = tmp \ 10
            End If
        Loop While tmp >= 1000

        Return tmp

    End Function

    Private Sub KeyPressHandler()
        Dim gLastKeyPressed As Int16 = Me.gLastKeyPressed

        ' Unlike ParseKeyPress, nothing here acts until gbStudyStarted is set.
        If Me.gbStudyStarted Then
            Select Case gLastKeyPressed
                Case 91  'let '[' enable Bank 1 entry
                    Me.gbBank1Enabled = True
                Case 93  'let ']' key undo last step taken
                    ProcessOopsKey()
                Case 43, 61  '+   Speed video up
                    SpeedVideo()
                Case 45, 95  '-   Slow down video
                    SlowVideo()
                Case 32, 92, 124  '   star/stop
                    ' Start/stop resumes when the video is stopped. Otherwise it calls
                    ' TogglePauseVideo.
                    If Not Me.gbVideoIsPlaying Then
                        ResumeVideo()
                    Else
                        TogglePauseVideo()
                    End If

                Case 33 To 126  'all non-special keys
                    Me.gLastKeyPressed = gLastKeyPressed

            End Select

        End If

    End Sub


End Class
