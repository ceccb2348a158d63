''' <summary>
''' Edits the registration name, company and serial kept in the registry under
''' COUNTpro\Registration. Only Ok saves, and only a serial that fnValidateSerial accepts. The run
''' mode and the licence state set at startup are not changed here.
''' </summary>
Public Class frmEditSerialNumber

    Private Sub frmEditSerialNumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtName.Text = GetSetting("COUNTpro", "Registration", "Name", "")
        txtCompany.Text = GetSetting("COUNTpro", "Registration", "Company", "")
        txtSerial.Text = GetSetting("COUNTpro", "Registration", "Serial", "")
    End Sub

    ''' <summary>
    ''' Returns the serial in upper case in the dashed 4-4-4-4-4 form, e.g. "ABCDABCDABCDABCDABCD"
    ''' gives "ABCD-ABCD-ABCD-ABCD-ABCD". Anything that is not 20 characters without dashes and
    ''' spaces is returned trimmed and in upper case only.
    ''' </summary>
    Private Function fnDashedSerial(ByVal sSerial As String) As String
        Dim sT As String

        sT = UCase(Trim(sSerial))
        sT = Replace(sT, "-", "")
        sT = Replace(sT, " ", "")

        If Len(sT) <> 20 Then Return UCase(Trim(sSerial))

        Return Mid(sT, 1, 4) & "-" & Mid(sT, 5, 4) & "-" & Mid(sT, 9, 4) & "-" & Mid(sT, 13, 4) & "-" & Mid(sT, 17, 4)
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim sSerial As String
        Dim sT As String
        Dim bValid As Boolean
        Dim bReported As Boolean
        Dim dSaveExpireDate As Date
        Dim bSaveNORLAVEXAtlanta As Boolean

        sSerial = fnDashedSerial(txtSerial.Text)
        txtSerial.Text = sSerial

        ' fnValidateSerial sets gdExpireDate and gbLicensedToNORLAVEXAtlanta as a side effect. The
        ' licence state stays as it was set at startup, so both are put back afterwards.
        dSaveExpireDate = gdExpireDate
        bSaveNORLAVEXAtlanta = gbLicensedToNORLAVEXAtlanta

        bValid = fnValidateSerial(sSerial)

        gdExpireDate = dSaveExpireDate
        gbLicensedToNORLAVEXAtlanta = bSaveNORLAVEXAtlanta

        If bValid = False Then
            ' A 20-character serial for another product (fourth character not "6") has already
            ' been reported by fnValidateSerial itself, so it gets no second message.
            sT = Replace(sSerial, "-", "")
            bReported = (Len(sT) = 20 And Microsoft.VisualBasic.Left(sSerial, 4) <> "DEMO" And Mid(sT, 4, 1) <> "6")
            If Not bReported Then
                MsgBox("The serial number entered is not valid. Check the serial number and try again.", MsgBoxStyle.Critical, "Invalid Serial Number")
            End If
            txtSerial.Focus()
            Exit Sub
        End If

        SaveSetting("COUNTpro", "Registration", "Name", Trim(txtName.Text))
        SaveSetting("COUNTpro", "Registration", "Company", Trim(txtCompany.Text))
        SaveSetting("COUNTpro", "Registration", "Serial", sSerial)

        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
