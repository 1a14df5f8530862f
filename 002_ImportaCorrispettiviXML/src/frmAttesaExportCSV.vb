''' <summary>
''' Finestra di attesa dell'esportazione CSV: porta con sé la finestra di scelta del file
''' (SaveFileDialogCSV); senza pulsante di chiusura, la chiude chi la mostra.
''' </summary>
Public Class frmAttesaExportCSV
End Class
