Imports System.Drawing.Printing

''' <summary>
''' Print preview of a document (such as a grid's list): Show(document, owner window, title) opens it;
''' from here the document is printed or the preview closed. With no printer installed the document
''' cannot be laid out, and the window says so in place of the preview.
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
