Imports System.IO

Partial Public Class frmTurnCPErgo
    Inherits System.Windows.Forms.Form

#Region "Read TPT File"

#Region "Read Keyboard Configuration Template"

    Private Sub ReadCPErgoTPTFile()

        ' ReDim without Preserve clears all nine start columns on every read, so an approach
        ' disabled in this template keeps 0 rather than a value from an earlier template.
        ReDim TP.StartCol(8)        'for Exit Mode AX
        Dim fstr As FileStream = Nothing
        Dim stb As StreamReader = Nothing

        Try
            Dim ky As Short     'key value as  a short
            Dim r As Short      'row of data grid to load
            Dim sFileExt As String
            Dim sFileNameAndPath As String
            Dim sField As String

            sFileExt = ".tpt"
            sFileNameAndPath = SYS.TemplateFilePath & "Turn Count CPErgo" & sFileExt

            ' These resets run before the file is opened, so a missing file leaves zero banks,
            ' zero approach options and every approach disabled.
            TP.KeyboardKey = CStr(0)                'set to zero first
            TP.NumBanks = 0                         'start with zero banks
            TP.NumApprOptions = 0                    'start with zero approaches
            TP.bEnableSB = False
            TP.bEnableSWB = False
            TP.bEnableWB = False
            TP.bEnableNWB = False
            TP.bEnableNB = False
            TP.bEnableNEB = False
            TP.bEnableEB = False
            TP.bEnableSEB = False

            fstr = New FileStream(sFileNameAndPath, FileMode.Open)
            stb = New StreamReader(fstr)

            TP.sTemplateName = stb.ReadLine()                  'Template Name
            ' Only the first line is checked for a leading apostrophe. One remark line at most is
            ' skipped, and only in this template type.
            If Mid(TP.sTemplateName, 1, 1) = Chr(39) Then 'Skip remark line
                TP.sTemplateName = stb.ReadLine()              'Template Name
            End If
            TP.sTemplateNotes = stb.ReadLine()        'Template Notes

            'Enable
            sField = stb.ReadLine()                   'enable Southbound
            ' "-1" disables the approach. Any other text must convert to a Short start column, or
            ' the read stops and the error is shown.
            If sField <> "-1" Then
                TP.bEnableSB = True
                TP.StartCol(cSB) = CShort(sField)
            End If
            sField = stb.ReadLine()                   'enable Southwest bound
            If sField <> "-1" Then
                TP.bEnableSWB = True
                TP.StartCol(cSWB) = CShort(sField)
            End If
            sField = stb.ReadLine()                   'enable Westbound
            If sField <> "-1" Then
                TP.bEnableWB = True
                TP.StartCol(cWB) = CShort(sField)
            End If
            sField = stb.ReadLine()                   'enable Northwest bound
            If sField <> "-1" Then
                TP.bEnableNWB = True
                TP.StartCol(cNWB) = CShort(sField)
            End If
            sField = stb.ReadLine()                   'enable Northbound
            If sField <> "-1" Then
                TP.bEnableNB = True
                TP.StartCol(cNB) = CShort(sField)
            End If
            sField = stb.ReadLine()                   'enable Northeast bound
            If sField <> "-1" Then
                TP.bEnableNEB = True
                TP.StartCol(cNEB) = CShort(sField)
            End If
            sField = stb.ReadLine()                  'enable Eastbound
            If sField <> "-1" Then
                TP.bEnableEB = True
                TP.StartCol(cEB) = CShort(sField)
            End If
            sField = stb.ReadLine()                 'enable Southeast bound
            If sField <> "-1" Then
                TP.bEnableSEB = True
                TP.StartCol(cSEB) = CShort(sField)
            End If

            TP.sBank0Title = stb.ReadLine()         'Bank 1 Title and # files per hour
            ' The line must be exactly "None" to leave the bank out of NumBanks. Bank titles are
            ' counted, not positioned, so "None" in bank 1 and a title in bank 2 still gives
            ' NumBanks 1.
            If TP.sBank0Title <> "None" Then
                TP.NumBanks = TP.NumBanks + 1
            End If
            TP.sBank1Title = stb.ReadLine()         'Bank 2 Title and # files per hour
            If TP.sBank1Title <> "None" Then
                TP.NumBanks = TP.NumBanks + 1
            End If
            TP.sBank2Title = stb.ReadLine()         'Bank 3 Title and # files per hour
            If TP.sBank2Title <> "None" Then
                TP.NumBanks = TP.NumBanks + 1
            End If
            TP.sBank3Title = stb.ReadLine()         'Bank 4 Title and # files per hour
            If TP.sBank3Title <> "None" Then
                TP.NumBanks = TP.NumBanks + 1
            End If
            TP.sAppOpt1Title = stb.ReadLine()        'Appr Opt 1 Title
            ' Approach options are counted the same way as banks.
            If TP.sAppOpt1Title <> "None" Then
                TP.NumApprOptions = TP.NumApprOptions + 1
            End If
            TP.sAppOpt2Title = stb.ReadLine()        'Appr Opt 2 Title
            If TP.sAppOpt2Title <> "None" Then
                TP.NumApprOptions = TP.NumApprOptions + 1
            End If
            TP.sAppOpt3Title = stb.ReadLine()        'Appr Opt 3 Title
            If TP.sAppOpt3Title <> "None" Then
                TP.NumApprOptions = TP.NumApprOptions + 1
            End If
            TP.sAppOpt4Title = stb.ReadLine()        'Appr Opt 4 Title
            If TP.sAppOpt4Title <> "None" Then
                TP.NumApprOptions = TP.NumApprOptions + 1
            End If

            ' Val returns 0 for a non-numeric line, so a bad value here gives zero movements
            ' instead of an error.
            TP.NumMovementsPerAppr = CShort(Val(stb.ReadLine()))      'Max movements per approach for Channelizer

            r = 0
            Do Until stb.EndOfStream
                TP.sRowData = stb.ReadLine()              'read row line by delimiters
                If TP.sRowData <> "" Then
                    ParseRowLine(TP.sRowData)  'get TP.values from row line
                    ' GridCol above zero is a counting key. -1 is an Exit Mode direction key. Any
                    ' other value ends the read, and later rows are ignored.
                    If TP.GridCol > 0 Then
                        UpdateTurnDataGrid(r)
                        ' Key lookups are indexed by the key's character code, so gArrayBank and
                        ' gArrayCol must cover every key character a template can use. A key that
                        ' appears twice keeps the bank and column of its last row.
                        ky = CShort(Asc(TP.KeyboardKey))
                        gArrayBank(ky) = TP.Bank
                        gArrayCol(ky) = TP.GridCol
                        r = r + 1
                    Else
                        If TP.GridCol = -1 Then 'for Exit Mode
                            ky = CShort(Asc(TP.KeyboardKey))
                            ' Exit Mode keys sit 10 slots above their direction index in gKey.
                            ' Only SB, WB, NB and EB are recognised; other titles on a -1 row are
                            ' skipped but still advance r.
                            If TP.MovementTitle = "SB" Then gKey(cSB + 10) = ky
                            If TP.MovementTitle = "WB" Then gKey(cWB + 10) = ky
                            If TP.MovementTitle = "NB" Then gKey(cNB + 10) = ky
                            If TP.MovementTitle = "EB" Then gKey(cEB + 10) = ky
                            r = r + 1
                        Else
                            Exit Do
                        End If
                    End If
                Else
                    ' Blank lines still advance r, so r counts lines read rather than rows placed.
                    r = r + 1
                End If
            Loop

            stb.Close()                 'close the file
            fstr.Close()                'close the filestream
            fstr.Dispose()              'dispose of the filestream
            stb.Dispose()               'dispose of the streamreader

        Catch exErr As Exception
            ' Any failure ends the read where it happened. TP keeps the values set so far, and
            ' grid rows and keys loaded before the failure stay in place.
            MsgBox(Err.Description)
        Finally
            If stb IsNot Nothing Then stb.Dispose()
            If fstr IsNot Nothing Then fstr.Dispose()
        End Try

    End Sub

#End Region

#Region "Read Keyboard Action Template (KPT)"

    ''' <summary>
    ''' Same layout as the tpt reader, except the file name comes from the current keyboard
    ''' assignment table and no remark line is skipped.
    ''' </summary>
    Private Sub ReadKBErgoKPTFile()

        ReDim TP.StartCol(8)        'for Exit Mode AX
        Dim fstr As FileStream = Nothing
        Dim stb As StreamReader = Nothing

        Try
            Dim ky As Short     'key value as  a short
            Dim r As Short      'row of data grid to load
            Dim sFileExt As String
            Dim sFileNameAndPath As String
            Dim sField As String

            sFileExt = ".kpt"
            sFileNameAndPath = SYS.TemplateFilePath & SYS.CurrentKBAssigmentTable & sFileExt

            TP.KeyboardKey = CStr(0)                'set to zero first
            TP.NumBanks = 0                         'start with zero banks
            TP.NumApprOptions = 0                    'start with zero approaches
            TP.bEnableSB = False
            TP.bEnableSWB = False
            TP.bEnableWB = False
            TP.bEnableNWB = False
            TP.bEnableNB = False
            TP.bEnableNEB = False
            TP.bEnableEB = False
            TP.bEnableSEB = False

            fstr = New FileStream(sFileNameAndPath, FileMode.Open)
            stb = New StreamReader(fstr)

            ' The template name must be on the first line here, since a remark line is not
            ' skipped.
            TP.sTemplateName = stb.ReadLine()                  'Template Name
            TP.sTemplateNotes = stb.ReadLine()        'Template Notes

            'Enable
            sField = stb.ReadLine()                   'enable Southbound
            If sField <> "-1" Then
                TP.bEnableSB = True
                TP.StartCol(cSB) = CShort(sField)
            End If
            sField = stb.ReadLine()                   'enable Southwest bound
            If sField <> "-1" Then
                TP.bEnableSWB = True
                TP.StartCol(cSWB) = CShort(sField)
            End If
            sField = stb.ReadLine()                   'enable Westbound
            If sField <> "-1" Then
                TP.bEnableWB = True
                TP.StartCol(cWB) = CShort(sField)
            End If
            sField = stb.ReadLine()                   'enable Northwest bound
            If sField <> "-1" Then
                TP.bEnableNWB = True
                TP.StartCol(cNWB) = CShort(sField)
            End If
            sField = stb.ReadLine()                   'enable Northbound
            If sField <> "-1" Then
                TP.bEnableNB = True
                TP.StartCol(cNB) = CShort(sField)
            End If
            sField = stb.ReadLine()                   'enable Northeast bound
            If sField <> "-1" Then
                TP.bEnableNEB = True
                TP.StartCol(cNEB) = CShort(sField)
            End If
            sField = stb.ReadLine()                  'enable Eastbound
            If sField <> "-1" Then
                TP.bEnableEB = True
                TP.StartCol(cEB) = CShort(sField)
            End If
            sField = stb.ReadLine()                 'enable Southeast bound
            If sField <> "-1" Then
                TP.bEnableSEB = True
                TP.StartCol(cSEB) = CShort(sField)
            End If

            TP.sBank0Title = stb.ReadLine()         'Bank 1 Title and # files per hour
            If TP.sBank0Title <> "None" Then
                TP.NumBanks = TP.NumBanks + 1
            End If
            TP.sBank1Title = stb.ReadLine()         'Bank 2 Title and # files per hour
            If TP.sBank1Title <> "None" Then
                TP.NumBanks = TP.NumBanks + 1
            End If
            TP.sBank2Title = stb.ReadLine()         'Bank 3 Title and # files per hour
            If TP.sBank2Title <> "None" Then
                TP.NumBanks = TP.NumBanks + 1
            End If
            TP.sBank3Title = stb.ReadLine()         'Bank 4 Title and # files per hour
            If TP.sBank3Title <> "None" Then
                TP.NumBanks = TP.NumBanks + 1
            End If
            TP.sAppOpt1Title = stb.ReadLine()        'Appr Opt 1 Title
            If TP.sAppOpt1Title <> "None" Then
                TP.NumApprOptions = TP.NumApprOptions + 1
            End If
            TP.sAppOpt2Title = stb.ReadLine()        'Appr Opt 2 Title
            If TP.sAppOpt2Title <> "None" Then
                TP.NumApprOptions = TP.NumApprOptions + 1
            End If
            TP.sAppOpt3Title = stb.ReadLine()        'Appr Opt 3 Title
            If TP.sAppOpt3Title <> "None" Then
                TP.NumApprOptions = TP.NumApprOptions + 1
            End If
            TP.sAppOpt4Title = stb.ReadLine()        'Appr Opt 4 Title
            If TP.sAppOpt4Title <> "None" Then
                TP.NumApprOptions = TP.NumApprOptions + 1
            End If

            TP.NumMovementsPerAppr = CShort(Val(stb.ReadLine()))      'Max movements per approach for Channelizer

            r = 0
            Do Until stb.EndOfStream
                TP.sRowData = stb.ReadLine()              'read row line by delimiters
                If TP.sRowData <> "" Then
                    ' Row lines follow the same rules as in the tpt reader.
                    ParseRowLine(TP.sRowData)  'get TP.values from row line
                    If TP.GridCol > 0 Then
                        UpdateTurnDataGrid(r)
                        ky = CShort(Asc(TP.KeyboardKey))
                        gArrayBank(ky) = TP.Bank
                        gArrayCol(ky) = TP.GridCol
                        r = r + 1
                    Else
                        If TP.GridCol = -1 Then 'for Exit Mode
                            ky = CShort(Asc(TP.KeyboardKey))
                            If TP.MovementTitle = "SB" Then gKey(cSB + 10) = ky
                            If TP.MovementTitle = "WB" Then gKey(cWB + 10) = ky
                            If TP.MovementTitle = "NB" Then gKey(cNB + 10) = ky
                            If TP.MovementTitle = "EB" Then gKey(cEB + 10) = ky
                            r = r + 1
                        Else
                            Exit Do
                        End If
                    End If
                Else
                    r = r + 1
                End If
            Loop

            stb.Close()                 'close the file
            fstr.Close()                'close the filestream
            fstr.Dispose()              'dispose of the filestream
            stb.Dispose()               'dispose of the streamreader

        Catch exErr As Exception
            MsgBox(Err.Description)
        Finally
            If stb IsNot Nothing Then stb.Dispose()
            If fstr IsNot Nothing Then fstr.Dispose()
        End Try

    End Sub

#End Region

#Region "Parse Row Data"

    ''' <summary>
    ''' Fills TP.KeyNum, KeyboardKey, MovementTitle, GridCol, Bank, LegIn and LegOut from one
    ''' comma-separated template row.
    ''' </summary>
    Private Sub ParseRowLine(ByVal sRowLine As String)

        Dim i As Short
        Dim j As Short

        Dim sField As String

        sField = ""
        sRowLine = Trim(sRowLine)           'trim any spaces

        i = 1                                'start of string
        j = CShort(InStr(i, sRowLine, ",")) 'end of string
        ' Each of the first six fields must be followed by a comma. For "12,a,RT,1,0,2,3" this
        ' gives KeyNum 12, key "a", movement "RT", GridCol 1, Bank 0, LegIn 2 and LegOut 3.
        TP.KeyNum = CShort(Mid(sRowLine, i, j - i))      'setting the key number
        i = j + 1
        j = CShort(InStr(i, sRowLine, ","))
        TP.KeyboardKey = Mid(sRowLine, i, j - i)         'setting the key
        i = j + 1
        j = CShort(InStr(i, sRowLine, ","))
        TP.MovementTitle = Mid(sRowLine, i, j - i)       'setting the movement
        i = j + 1
        j = CShort(InStr(i, sRowLine, ","))
        TP.GridCol = CShort(Mid(sRowLine, i, j - i))     'setting the input grid column
        i = j + 1
        j = CShort(InStr(i, sRowLine, ","))
        TP.Bank = CShort(Mid(sRowLine, i, j - i))        'setting the bank
        i = j + 1
        j = CShort(InStr(i, sRowLine, ","))
        TP.LegIn = CShort(Mid(sRowLine, i, j - i))       'setting the in leg
        j = CShort(Len(sRowLine))
        ' Only the last character is read, so LegOut must be a single digit; "2,13" would give
        ' LegOut 3.
        TP.LegOut = CShort(Mid(sRowLine, j, 1))      'setting the out leg

        ' A literal comma in the key field would be read as a field delimiter, so templates write
        ' "<" for the comma key; ">" is turned into "." the same way.
        If TP.KeyboardKey = "<" Then
            TP.KeyboardKey = ","
        End If

        If TP.KeyboardKey = ">" Then
            TP.KeyboardKey = "."
        End If

    End Sub

#End Region

#Region "Update Form Data Grid Elements"

    ''' <summary>
    ''' Records the key for the row's movement and, if keys are shown, writes it into the grid.
    ''' </summary>
    Private Sub UpdateTurnDataGrid(ByVal Row As Short)              'allows re-ordered template without regard to order of rows

        'this updates one row at a time with values

        Dim ur As Short
        Dim uc As Short
        Dim fcell As FarPoint.Win.Spread.Cell
        Dim fview As FarPoint.Win.Spread.SheetView

        fview = vaTurnData.ActiveSheet

        ' GridCol 4 is the U-turn key and 5 the pedestrian key. Values above 5 record no key but
        ' can still be shown in the grid.
        Select Case TP.GridCol
            Case 1
                ' A later row with the same grid column replaces this key.
                gKey(cRight) = CShort(Asc(TP.KeyboardKey))
            Case 2
                gKey(cThru) = CShort(Asc(TP.KeyboardKey))
            Case 3
                gKey(cLeft) = CShort(Asc(TP.KeyboardKey))
            Case 4
                gKey(cUTurn) = CShort(Asc(TP.KeyboardKey))
            Case 5
                gKey(cPeds) = CShort(Asc(TP.KeyboardKey))
        End Select

        If gbShowKeyboardKeys Then
            ' The cell is picked from the row's bank and grid column, not from the Row argument,
            ' so template rows can appear in any order. Bank 0 goes to grid row 0.
            ur = TP.Bank      'show the key in its bank row and grid column
            uc = TP.GridCol
            fcell = fview.Cells(ur, uc)
            fcell.Text = TP.KeyboardKey
        End If

        fview = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' Test values encode their own position as row * 100 + column. Row 3, column 12 holds 312.
    ''' </summary>
    Private Sub LoadGridWithFakeData()

        Dim r As Short        'row 
        Dim c As Short        'column
        Dim col As Short      'start column of each group of 5 columns
        Dim fcell As FarPoint.Win.Spread.Cell             'this will set up grid with values
        Dim fview As FarPoint.Win.Spread.SheetView

        fview = vaTurnData.ActiveSheet

        ' Row 0 is left unchanged.
        For r = 1 To fview.RowCount - 1
            col = 1    'first group
            c = col + 0  'UP 
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 1  'RIGHT 
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 2  'THRU 
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 3  'LEFT
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 4  'UTURN
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            ' Groups start at columns 1, 11, 21 and 31. Only the first five columns of each group
            ' are filled.
            col = col + 10                        'GROUP 2 
            c = col + 0  'UP 
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 1  'RIGHT 
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 2  'THRU 
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 3  'LEFT
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 4  'UTURN
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            col = col + 10                         'GROUP 3
            c = col + 0  'UP 
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 1  'RIGHT 
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 2  'THRU 
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 3  'LEFT
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 4  'UTURN
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            col = col + 10                         'GROUP 4
            c = col + 0  'UP 
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 1  'RIGHT 
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 2  'THRU 
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 3  'LEFT
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c
            c = col + 4  'UTURN
            fcell = fview.Cells(r, c)
            fcell.Value = r * 100 + c

        Next
        fview = Nothing

    End Sub
#End Region

    Private Sub lblStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStatus.Click

    End Sub
End Class
