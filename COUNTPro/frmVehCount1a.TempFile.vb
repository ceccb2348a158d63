' Saves the spread grid's contents to an Excel file in the study folder and tells the user by
' message box whether the export worked.
Partial Public Class frmVehCount1a
    Inherits System.Windows.Forms.Form

    Private Sub SaveGridToTempFile()
        Dim ret As Boolean
        Dim tfile As String

        ' Plain concatenation, so SYS.StudyFilePath needs a trailing separator; "-Orig.xls" is
        ' appended to PL.FileName(1).
        tfile = SYS.StudyFilePath & PL.FileName(1) & "-Orig.xls"
        ' Row headers are written only when custom; a False result takes the warning branch.
        ret = vaVehCountData.SaveExcel(tfile, FarPoint.Win.Spread.Model.IncludeHeaders.RowHeadersCustomOnly)
        If ret = True Then
            MsgBox("Excel file exported successfully.")
        Else
            Beep()
            MsgBox("Problem exporting Excel file. Contact Tech Support.")
        End If
    End Sub
End Class
