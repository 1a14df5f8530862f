' The takings editor, the VAT code table and the bulk change through their windows, as the
' company window opens the editor: PartitaIVA/IdDispositivo set, the form shown, its commands clicked.
Imports System.IO
Imports System.Reflection
Imports Janus.Windows.UI.CommandBars
Imports Xunit

Public Class ModelloTests

    Private Const PIVA As String = "07777777777"

    ' The database folder of the running test (the program logs its errors there).
    Private Shared Cartella As String

    ' A monthly company with its accounts and a preferred 22% VAT code, opened in the editor (it-IT, as at the start) on May 2024.
    Private Shared Function ApriModello() As frmModello
        Cartella = NuovoDatabase()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        SalvaAZIENDE("", PIVA, "RT1", "Bar Modello", "", "CC1", 1, True, False, False, True, "220100", "580100", "180100", "", "180200", "", "", "", "", "", "180500", False, True, False)
        Dim Rs As New ADODB.Recordset
        Rs.Open("SELECT * FROM CODICIIVABPOINT", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        Rs.AddNew()
        Rs.Fields("Codice").Value = "122"
        Rs.Fields("Descrizione").Value = "Iva 22"
        Rs.Fields("P").Value = 22
        Rs.Fields("Natura").Value = ""
        Rs.Fields("Prevalente").Value = True
        Rs.Update()
        Rs.Close()
        PartitaIVA = PIVA
        IdDispositivo = "RT1"
        Dim Modello As New frmModello
        Modello.Show()
        Modello.cmbPeriodoAnno.SelectedValue = 2024
        Modello.cmbPeriodoMese.SelectedValue = 5
        Application.DoEvents()
        Return Modello
    End Function

    ' Clicks the first item showing the command (menu, bar or context menu), as the user does.
    Private Shared Sub Comando(ByVal Gestore As UICommandManager, ByVal Chiave As String)
        Dim Elementi As IEnumerable(Of ToolStripItem) = GetType(UICommand).GetField("Elementi", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Gestore.Commands(Chiave))
        Elementi.First.PerformClick()
    End Sub

    ' Runs Azione; the first window it opens named Nome (its class or its title) gets Dentro run on it (from a timer
    ' of this thread, so also inside a modal loop) and is then closed if still open. Returns whether it was seen.
    Private Shared Function ConFinestra(ByVal Azione As Action, ByVal Nome As String, Optional ByVal Dentro As Action(Of Form) = Nothing) As Boolean
        Dim Vista As Boolean = False
        Dim Orologio As New Timer With {.Interval = 50}
        AddHandler Orologio.Tick, Sub()
                                      Dim Finestra As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(F) F.Visible AndAlso (F.Name = Nome OrElse F.Text = Nome))
                                      If Finestra Is Nothing OrElse Vista Then Return
                                      Vista = True
                                      If Dentro IsNot Nothing Then Dentro(Finestra)
                                      If Finestra.Visible Then Finestra.Close()
                                  End Sub
        Orologio.Start()
        Try
            Azione()
            Dim Limite As Date = Now.AddSeconds(5)
            Do Until Vista OrElse Now > Limite
                Application.DoEvents()
            Loop
        Finally
            Orologio.Stop()
            Orologio.Dispose()
        End Try
        Return Vista
    End Function

    ' The takings of the company, one string per row: "Giorno|Imponibile|Imposta|CodiceIVA|ImportoCassa1|ImportoCassa2|Cassa2|ImportoRicavo1|CentroCosto".
    Private Shared Function Righe() As List(Of String)
        Dim Elenco As New List(Of String)
        Dim Rs As New ADODB.Recordset
        Rs.Open(ComandoSql("SELECT * FROM CORRISPETTIVO WHERE PartitaIVA=? ORDER BY Giorno", PIVA), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Do Until Rs.EOF
            Elenco.Add(String.Join("|", Format(Rs.Fields("Giorno").Value, "yyyy-MM-dd"), CDec(Rs.Fields("Imponibile").Value).ToString("0.00", Globalization.CultureInfo.InvariantCulture),
                CDec(Rs.Fields("Imposta").Value).ToString("0.00", Globalization.CultureInfo.InvariantCulture), Rs.Fields("CodiceIVA").Value,
                CDec(Rs.Fields("ImportoCassa1").Value).ToString("0.00", Globalization.CultureInfo.InvariantCulture), CDec(Rs.Fields("ImportoCassa2").Value).ToString("0.00", Globalization.CultureInfo.InvariantCulture),
                Rs.Fields("Cassa2").Value, CDec(Rs.Fields("ImportoRicavo1").Value).ToString("0.00", Globalization.CultureInfo.InvariantCulture), Rs.Fields("CentroCosto").Value))
            Rs.MoveNext()
        Loop
        Rs.Close()
        Return Elenco
    End Function

    <Fact>
    Public Sub UnGiornoSiAggiungeSiModificaSiStampaESiElimina()
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim Modello As frmModello = ApriModello()
        Try
            ' The company's accounts are proposed.
            Assert.Equal({"180100", "180200", "180500", "580100"}, {Modello.txtCassa1.Text, Modello.txtCassa2.Text, Modello.txtCassa5.Text, Modello.txtRicavo1.Text})
            ' 122 gross at 22% split by the button; leaving the rate finds the preferred code; cash 2 and revenue 5 take their share of the main amounts.
            Modello.dtpGiorno.Value = New Date(2024, 5, 10)
            Modello.txtAliquota.Value = 22
            Modello.txtImponibile.Value = 122
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Modello.txtImponibile.Controls.OfType(Of Button).First, {EventArgs.Empty})
            PerdeFuoco(Modello.txtAliquota)
            Modello.txtImportoCassa2.Value = 50
            Modello.txtImportoRicavo5.Value = 30
            Assert.Equal("72,00", Modello.lblImportoCassa1.Text)
            Assert.Equal("70,00", Modello.lblImportoRicavo1.Text)
            Modello.txtImportoRicavo5.Value = 0
            Modello.cmdInsRigo.PerformClick()
            Assert.Equal({"2024-05-10|100.00|22.00|122|72.00|50.00|180200|100.00|CC1"}, Righe())
            Assert.Equal(1, Modello.rptcListaCorrispettivi.RecordCount)

            ' Edit from the list's context menu: the row is loaded, changed and saved again.
            Comando(Modello.uiCommandManagerStandard, "cmdModificaGiorno")
            Assert.Equal(0, Modello.rptcListaCorrispettivi.RecordCount)
            Assert.Equal(100D, Modello.txtImponibile.Value)
            ' A new net amount: leaving it computes the tax.
            Modello.txtImponibile.Value = 200
            PerdeFuoco(Modello.txtImponibile)
            Modello.txtImportoCassa2.Value = 0
            Modello.cmdInsRigo.PerformClick()
            Assert.Equal({"2024-05-10|200.00|44.00|122|244.00|0.00|180200|200.00|CC1"}, Righe())

            ' Print preview and column chooser.
            Assert.True(ConFinestra(Sub() Comando(Modello.uiCommandManagerStandard, "cmdStampaElenco"), "frmPrintPreview"))
            Assert.True(ConFinestra(Sub() Comando(Modello.uiCommandManagerStandard, "cmdAddColonne"), "Lista Corrispettivi"))

            ' Delete, confirmed.
            Dim Messaggi As List(Of String) = SenzaMessaggi(Sub() Comando(Modello.uiCommandManagerStandard, "cmdEliminaGiorno"), DialogResult.Yes)
            Assert.Equal({"Confermi la cancellazione del rigo?"}, Messaggi)
            Assert.Empty(Righe())
            Assert.Equal(0, Modello.rptcListaCorrispettivi.RecordCount)
            Assert.False(File.Exists(Cartella & "\IMPCORXML.txt"))
        Finally
            Modello.Dispose()
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
        End Try
    End Sub

    ' Rows the rules refuse show their message and are not saved; a return (negative main amounts) is saved only once confirmed.
    <Fact>
    Public Sub IControlliDelRigo()
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim Modello As frmModello = ApriModello()
        Try
            Dim Prova = Function(Giorno As Date, Imponibile As Decimal, Imposta As Decimal, Aliquota As Decimal, Risposta As DialogResult) As List(Of String)
                            Modello.dtpGiorno.Value = Giorno
                            Modello.txtImponibile.Value = Imponibile
                            Modello.txtImposta.Value = Imposta
                            Modello.txtAliquota.Value = Aliquota
                            Return SenzaMessaggi(Sub() Modello.cmdInsRigo.PerformClick(), Risposta)
                        End Function
            Assert.Equal({"Data corrispettivo non compresa nel periodo: Maggio 2024"}, Prova(New Date(2024, 6, 1), 100, 22, 22, DialogResult.OK))
            Assert.Equal({"Codice errore 00434 imposta e aliquota non coerenti. "}, Prova(New Date(2024, 5, 31), 100, 0, 22, DialogResult.OK))
            Assert.Equal({"Codice errore 00434 imposta e aliquota non coerenti. "}, Prova(New Date(2024, 5, 31), 100, 5, 0, DialogResult.OK))
            Assert.Equal({"Inserire almeno un importo. "}, Prova(New Date(2024, 5, 31), 0, 0, 0, DialogResult.OK))
            Assert.Empty(Righe())
            ' A return of 22 gross at 22%: net -18,03 and tax -3,97 (which with the rate add up to zero).
            Dim Reso As String() = {"L'importo del conto cassa principale è negativo. Continuare?", "L'importo del conto ricavo principale è negativo. Continuare?"}
            Assert.Equal(Reso, Prova(New Date(2024, 5, 31), -18.03D, -3.97D, 22, DialogResult.No))
            Assert.Empty(Righe())
            Assert.Equal(Reso, Prova(New Date(2024, 5, 31), -18.03D, -3.97D, 22, DialogResult.Yes))
            Assert.Equal({"2024-05-31|-18.03|-3.97||-22.00|0.00|180200|-18.03|CC1"}, Righe())
        Finally
            Modello.Dispose()
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
        End Try
    End Sub

    ' Bulk change from the editor's command over May: cash and cost centre on every row, the VAT code where it was 122 (not the N4 row's blank one),
    ' the revenue account on the 22% rows only; the list shows the change.
    <Fact>
    Public Sub LaVariazioneMassivaCambiaContiCentroDiCostoECodiceIVANelPeriodo()
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim Modello As frmModello = ApriModello()
        Try
            CancellaGiorno = True
            CaricaCorrispettivoGiornalieroDaFileXML(PIVA, "RT1", "1", New Date(2024, 5, 2), 100, 22, 22, "", "", 122, 0)
            CaricaCorrispettivoGiornalieroDaFileXML(PIVA, "RT1", "1", New Date(2024, 5, 2), 30, 0, 0, "N4", "", 30, 0)
            CancellaGiorno = True
            CaricaCorrispettivoGiornalieroDaFileXML(PIVA, "RT1", "2", New Date(2024, 6, 3), 10, 2.2D, 22, "", "", 12.2D, 0)

            Assert.True(ConFinestra(Sub() Comando(Modello.uiCommandManagerStandard, "cmdVariazioneMassiva"), "frmVariazioneMassivaContiPeriodo",
                Sub(F)
                    Dim V As frmVariazioneMassivaContiPeriodo = F
                    Assert.Equal("180100", V.txtCassa1.Text)
                    V.chkCassa.Checked = True
                    V.txtCassa1.Text = "181000"
                    V.chkCentroCosto.Checked = True
                    V.txtCentroCosto.Text = "CC2"
                    V.chkCodiceIVA.Checked = True
                    V.optSostituisciSeUguale.Checked = True
                    V.txtCodiceIVAOrig.Text = "122"
                    V.txtCodiceIVA.Text = "X22"
                    V.chkRicavo.Checked = True
                    V.txtRicavo1.Text = "581000"
                    V.cmbNatura.SelectedValue = "22"
                    V.cmdEsportaMassivo.PerformClick()
                End Sub))

            Dim Leggi = Function() As List(Of String)
                            Dim Elenco As New List(Of String)
                            Dim Rs As New ADODB.Recordset
                            Rs.Open("SELECT * FROM CORRISPETTIVO ORDER BY Giorno, Aliquota DESC", Base, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                            Do Until Rs.EOF
                                Elenco.Add(String.Join("|", Format(Rs.Fields("Giorno").Value, "yyyy-MM-dd"), Rs.Fields("Cassa1").Value, Rs.Fields("CentroCosto").Value, Rs.Fields("CodiceIVA").Value, Rs.Fields("Ricavo1").Value))
                                Rs.MoveNext()
                            Loop
                            Rs.Close()
                            Return Elenco
                        End Function
            Assert.Equal({"2024-05-02|181000|CC2|X22|581000", "2024-05-02|181000|CC2||580100", "2024-06-03|180100|CC1|122|580100"}, Leggi())
            Assert.Equal("181000", Modello.rptcListaCorrispettivi.GetRow(0).Cells("Cassa1").Value)
        Finally
            Modello.Dispose()
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
        End Try
    End Sub

    ' The VAT codes, one string per code: "Codice|P|Natura|Prevalente".
    Private Shared Function Codici() As List(Of String)
        Dim Elenco As New List(Of String)
        Dim Rs As New ADODB.Recordset
        Rs.Open("SELECT * FROM CODICIIVABPOINT ORDER BY Codice", Base, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Do Until Rs.EOF
            Elenco.Add(String.Join("|", Rs.Fields("Codice").Value, CDec(Rs.Fields("P").Value).ToString("0.0", Globalization.CultureInfo.InvariantCulture), Rs.Fields("Natura").Value, CBool(Rs.Fields("Prevalente").Value)))
            Rs.MoveNext()
        Loop
        Rs.Close()
        Return Elenco
    End Function

    Private Shared Sub PerdeFuoco(ByVal Controllo As Control)
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Controllo, {EventArgs.Empty})
    End Sub

    ' The table opened from the editor's menu: a code loaded by a double click on its row, a new preferred one for the same rate saved
    ' (the old one loses the flag and the editor then proposes the new one), deleted, the list printed.
    <Fact>
    Public Sub LaTabellaCodiciIVACaricaSalvaEliminaEStampa()
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim Modello As frmModello = ApriModello()
        Try
            Comando(Modello.uiCommandManagerStandard, "cmdCodiciIVA")
            Dim Tabella As frmTabelleCodiciIVA = Application.OpenForms.OfType(Of frmTabelleCodiciIVA).Single
            Assert.Equal(1, Tabella.rptcListaTabella.RecordCount)
            ' A double click on the row loads its code.
            GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Tabella.rptcListaTabella, {New DataGridViewCellEventArgs(2, 0)})
            Assert.Equal("122", Tabella.txtCodice.Text)
            Assert.Equal({"Iva 22", "22", "True"}, {Tabella.txtDescrizione.Text, CStr(Tabella.txtP.Value), CStr(Tabella.chkPrevalente.Checked)})

            Tabella.txtCodice.Text = "X22"
            PerdeFuoco(Tabella.txtCodice)
            Tabella.txtDescrizione.Text = "Iva 22 bis"
            Tabella.txtP.Value = 22
            Tabella.chkPrevalente.Checked = True
            Comando(Tabella.uiCommandManagerStandard, "cmdSalva")
            Assert.Equal({"122|22.0||False", "X22|22.0||True"}, Codici())
            Assert.Equal(2, Tabella.rptcListaTabella.RecordCount)
            Assert.Equal("", Tabella.txtCodice.Text)
            Modello.txtAliquota.Value = 22
            PerdeFuoco(Modello.txtAliquota)
            Assert.Equal("X22", Modello.txtCodiceIVA.Text)

            Tabella.txtCodice.Text = "X22"
            Assert.Equal({"Confermi eliminazione?"}, SenzaMessaggi(Sub() Comando(Tabella.uiCommandManagerStandard, "cmdElimina"), DialogResult.Yes))
            Assert.Equal({"122|22.0||False"}, Codici())
            Assert.Equal(1, Tabella.rptcListaTabella.RecordCount)
            Assert.True(ConFinestra(Sub() Comando(Tabella.uiCommandManagerStandard, "cmdStampa"), "frmPrintPreview"))
            Tabella.Dispose()
            Assert.False(File.Exists(Cartella & "\IMPCORXML.txt"))
        Finally
            Modello.Dispose()
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
        End Try
    End Sub

    ' One preferred code per rate and nature, also for a rate with decimals; the checks on code, rate and nature.
    <Fact>
    Public Sub UnSoloCodicePrevalentePerAliquotaENaturaEIControlli()
        NuovoDatabase()
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Dim Tabella As New frmTabelleCodiciIVA
        Try
            Tabella.Show()
            Dim Salva = Function(Codice As String, P As Decimal, Natura As String) As List(Of String)
                            Tabella.txtCodice.Text = Codice
                            Tabella.txtDescrizione.Text = "Codice " & Codice
                            Tabella.txtP.Value = P
                            Tabella.cmbNatura.SelectedValue = Natura
                            Tabella.chkPrevalente.Checked = True
                            Return SenzaMessaggi(Sub() Comando(Tabella.uiCommandManagerStandard, "cmdSalva"))
                        End Function
            Assert.Empty(Salva("A64", 6.4D, ""))
            Assert.Empty(Salva("B64", 6.4D, ""))
            Assert.Empty(Salva("E04", 0, "N4"))
            Assert.Equal({"A64|6.4||False", "B64|6.4||True", "E04|0.0|N4|True"}, Codici())

            Assert.Equal({"Per la Natura scelta l'aliquota iva deve essere 0."}, Salva("F04", 10, "N4"))
            Assert.Equal({"Natura non valida dal 01/01/2021"}, Salva("F02", 0, "N2"))
            Assert.Equal({"Codice non utilizzabile."}, Salva("***", 0, ""))
            Assert.Equal(3, Codici().Count)
        Finally
            Tabella.Dispose()
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
        End Try
    End Sub

End Class
