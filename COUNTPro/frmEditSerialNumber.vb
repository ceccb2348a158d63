''' <summary>
''' Edits the registration name, company and serial kept in the registry under
''' COUNTpro\Registration. Only Ok saves; a serial that fnValidateSerial refuses is saved with a
''' warning and leaves the program in demo mode. The run mode and the licence state set at
''' startup are not changed here.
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
        Dim sSerial As String = fnDashedSerial(txtSerial.Text)
        Dim dSaveExpireDate As Date = gdExpireDate
        Dim bSaveNORLAVEXAtlanta As Boolean = gbLicensedToNORLAVEXAtlanta

        ' fnValidateSerial sets gdExpireDate and gbLicensedToNORLAVEXAtlanta as a side effect. The
        ' licence state stays as it was set at startup, so both are put back afterwards.
        If Not fnValidateSerial(sSerial) Then
            MsgBox("The serial number entered is not valid. COUNTpro stays in demo mode.", MsgBoxStyle.Exclamation, "Invalid Serial Number")
        End If
        gdExpireDate = dSaveExpireDate
        gbLicensedToNORLAVEXAtlanta = bSaveNORLAVEXAtlanta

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
