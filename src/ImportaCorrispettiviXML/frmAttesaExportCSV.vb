''' <summary>
''' The waiting window of the CSV export: it carries the file dialog (SaveFileDialogCSV); it has no
''' close button, so whoever shows it closes it.
''' </summary>
Public Class frmAttesaExportCSV
End Class
