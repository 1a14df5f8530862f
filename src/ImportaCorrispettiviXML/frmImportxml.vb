''' <summary>
''' Two buttons run the same import routine, differing only in the mode label they pass along with
''' this form.
''' </summary>
Public Class frmImportxml

    Private Sub cmdImportaCartella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportaCartella.Click
        ' Blocks input to the form until the import call returns.
        Me.Enabled = False
        ImportDaXmlForm("Importa cartella", Me)
        Me.Enabled = True
    End Sub

    Private Sub cmdImportaFile_Click(sender As Object, e As EventArgs) Handles cmdImportaFile.Click
        Me.Enabled = False
        ImportDaXmlForm("Importa singolo file", Me)
        Me.Enabled = True
    End Sub
End Class
