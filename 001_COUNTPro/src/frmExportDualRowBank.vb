''' <summary>
''' Export dialog; its hidden grid holds Study Info, Cars+, Trucks, Buses and Other sheets.
''' </summary>
Friend Class frmExportDualRowBank

End Class
