' The windows' resources (images, image lists, grid layouts) and the About window opened from the editor.
Imports Xunit

Public Class FinestreTests

    ''' <summary>
    ''' Depth-first search by text: each item is compared first, then any ToolStripMenuItem's
    ''' drop-down is searched recursively, and the first match wins. It returns Nothing when no item
    ''' has the text, so the PerformClick call made on its result fails the test with a
    ''' NullReferenceException.
    ''' </summary>
    Private Shared Function Voce(Elementi As ToolStripItemCollection, Testo As String) As ToolStripItem
        For Each Elemento As ToolStripItem In Elementi
            If Elemento.Text = Testo Then Return Elemento
            Dim Menu = TryCast(Elemento, ToolStripMenuItem)
            Dim Trovata = If(Menu Is Nothing, Nothing, Voce(Menu.DropDownItems, Testo))
            If Trovata IsNot Nothing Then Return Trovata
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub OgniFinestraLeggeLeSueRisorse()
        ' Each designer reads its images, icon, image list and grid layout from the form's .resx.
        Dim Finestre As Form() = {New frmStart, New frmInputAzienda, New frmImportxml, New frmImportBS, New frmImportZip,
            New frmGestioneModello, New frmEsportaCorrispettivi, New frmVariazioneMassivaContiPeriodo,
            New RegistrazioneImportaCorrispettiviXML.frmAttivazioneLicenza, New RegistrazioneImportaCorrispettiviXML.frmRinnovo}
        ' Building each form runs its designer code, which is where the resources are read, so a
        ' missing resource fails the test here. Disposing at once is enough for these forms.
        For Each Finestra In Finestre
            Finestra.Dispose()
        Next
        Dim Tabella As New frmTabelleCodiciIVA
        Assert.Equal(6, Tabella.smallImageListStandard.Images.Count)
        Assert.Equal("Codice", Tabella.rptcListaTabella.Columns(1).Name)
        Dim Massivo As New frmEsportaCorrispettiviMassivo
        ' Where keeps, in their order, only the names the grid has. Equality with the full array
        ' therefore means all four columns exist, and a missing one shows up in the diff.
        Assert.Equal({"PartitaIVA", "IdDispositivo", "NRegistro", "JALVEVIO"}, {"PartitaIVA", "IdDispositivo", "NRegistro", "JALVEVIO"}.Where(Function(C) Massivo.rptcLista.Columns.Contains(C)))
        Dim Modello As New frmModello
        Assert.Equal(25, Modello.smallImageListStandard.Images.Count)
        ' The column name is passed as the message, so a failure names the table column the grid
        ' lacks.
        Assert.All(Modello.CORRISPETTIVO.Columns.Cast(Of DataColumn), Sub(C) Assert.True(Modello.rptcListaCorrispettivi.Columns.Contains(C.ColumnName), C.ColumnName))
        Tabella.Dispose() : Massivo.Dispose() : Modello.Dispose()
    End Sub

    <Fact>
    Public Sub InformazioniSuDelModelloApreLaFinestraConTitoloEVersione()
        NuovoDatabase()
        Dim Modello As New frmModello
        Dim Letto As String = Nothing
        ' The click does not return while the About window stays open. A Windows Forms timer ticks
        ' on the UI thread inside that window's message loop, reads its labels and closes it,
        ' which lets the click finish.
        Dim Orologio As New Timer With {.Interval = 50}
        AddHandler Orologio.Tick, Sub()
                                      ' ToList copies OpenForms first, because Close removes the
                                      ' form from the collection being enumerated.
                                      For Each Finestra In Application.OpenForms.OfType(Of frmAbout).ToList()
                                          Letto = Finestra.lblTitolo.Text & " - " & Finestra.lblVersione.Text & " - " & Finestra.lblCopyright.Text
                                          Finestra.Close()
                                      Next
                                  End Sub
        SenzaMessaggi(Sub()
                          Modello.Show()
                          Orologio.Start()
                          Voce(Modello.UiCommandBarMenu.Items, "Informazioni Su...").PerformClick()
                      End Sub)
        ' If the About window never opened, Letto stays Nothing and the final Equal fails.
        Orologio.Stop()
        Modello.Close()
        ' Single throws unless the assembly carries exactly one AssemblyCopyrightAttribute.
        Dim Copyright = GetType(frmAbout).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyCopyrightAttribute), False).Cast(Of Reflection.AssemblyCopyrightAttribute).Single.Copyright
        Assert.Equal("Importa Corrispettivi XML - Versione: 1.0.0 - " & Copyright, Letto)
    End Sub

End Class
