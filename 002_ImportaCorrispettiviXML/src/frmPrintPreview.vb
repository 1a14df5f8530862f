Imports System.Drawing.Printing

''' <summary>
''' Anteprima di stampa di un documento (per esempio l'elenco di una griglia): Show(documento,
''' finestra proprietaria, titolo) la apre; da qui il documento si stampa o si chiude l'anteprima.
''' Senza una stampante installata il documento non si può impaginare: la finestra lo dice al posto
''' dell'anteprima.
''' </summary>
Public Class frmPrintPreview

    Public Overloads Sub Show(ByVal Documento As PrintDocument, ByVal Proprietario As IWin32Window, ByVal Titolo As String)
        Me.Text = "Anteprima di stampa - " & Titolo
        If Documento.PrinterSettings.IsValid Then
            ppcAnteprima.Document = Documento
        Else
            ppcAnteprima.Visible = False
            lblNessunaStampante.Visible = True
            cmdStampa.Enabled = False
        End If
        MyBase.Show(Proprietario)
    End Sub

    Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click
        Dim dlgStampa As New PrintDialog
        dlgStampa.Document = ppcAnteprima.Document
        If dlgStampa.ShowDialog(Me) = DialogResult.OK Then ppcAnteprima.Document.Print()
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

End Class
