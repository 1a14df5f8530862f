' The company list (filter, company data, delete, mass export): frmInputAzienda and the windows it opens, shown as the program shows
' them (default instances) and driven through their buttons; the grid and the database are read back.
Imports System.IO
Imports Xunit

Public Class ListaAziendeTests
    Implements IDisposable

    ' The update check writes these settings of the updater; they are put back as they were after each test.
    Private ReadOnly Impostazioni As String()() = {
        New String() {"MondoAbacoLiveUpdate", "Costanti", "PathLiveUpdate"},
        New String() {"MondoAbacoLiveUpdate", "InfoProgramma", "NomeProgramma"}, New String() {"MondoAbacoLiveUpdate", "InfoProgramma", "RelProgramma"}}
    Private ReadOnly Valori As New List(Of String)
    Private Const Assente As String = "<assente>"
    ' frmStart sets the Italian culture the program's day-first dates rely on; the tests do the same.
    Private ReadOnly Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    ' The program's default form instances.
    Private Shared ReadOnly Finestre As Global.ImportaCorrispettiviXML.My.MyProject.MyForms = Global.ImportaCorrispettiviXML.My.MyProject.Forms

    Public Sub New()
        For Each I As String() In Impostazioni
            Valori.Add(GetSetting(I(0), I(1), I(2), Assente))
        Next
        ChiudiFinestre()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        NuovoDatabase()
    End Sub

    ' Leftover windows (also of other tests) are disposed, so each test starts from new default instances.
    Private Shared Sub ChiudiFinestre()
        For Each Finestra As Form In Application.OpenForms.Cast(Of Form).ToList()
            Finestra.Dispose()
        Next
        Finestre.frmInputAzienda = Nothing
        Finestre.frmGestioneModello = Nothing
        Finestre.frmModello = Nothing
        Finestre.frmEsportaCorrispettiviMassivo = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ChiudiFinestre()
        Threading.Thread.CurrentThread.CurrentCulture = Cultura
        For I As Integer = 0 To Impostazioni.Length - 1
            If Valori(I) = Assente Then
                Try
                    DeleteSetting(Impostazioni(I)(0), Impostazioni(I)(1), Impostazioni(I)(2))
                Catch ex As ArgumentException
                End Try
            Else
                SaveSetting(Impostazioni(I)(0), Impostazioni(I)(1), Impostazioni(I)(2), Valori(I))
            End If
        Next
    End Sub

    Private Shared Sub Azienda(ByVal PIVA As String, ByVal Dispositivo As String, ByVal Nome As String, ByVal Semplificata As Boolean, ByVal Trimestrale As Boolean, Optional ByVal Modello As Boolean = False)
        SalvaAZIENDE("", PIVA, Dispositivo, Nome, "Negozio", "", 1, False, False, False, False, "220100", "580100", "180100", "", "", "", "", "", "", "", "", Modello, Semplificata, Trimestrale)
    End Sub

    Private Shared Function Valore(ByVal SQL As Object) As Object
        Dim Rs As New ADODB.Recordset
        Rs.Open(SQL, Base, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Valore = If(Rs.EOF, Nothing, Rs.Fields(0).Value)
        Rs.Close()
    End Function

    Private Shared Function Lista(ByVal Griglia As Janus.Windows.GridEX.GridEX) As List(Of String)
        Lista = New List(Of String)
        For I As Integer = 0 To Griglia.RowCount - 1
            Lista.Add(Griglia.GetRow(I).Cells("Denominazione").Value & "/" & Griglia.GetRow(I).Cells("IdDispositivo").Value)
        Next
    End Function

    Private Shared Function Aperta(ByVal Nome As String) As Boolean
        Return Application.OpenForms.Cast(Of Form).Any(Function(F) F.Name = Nome AndAlso F.Visible)
    End Function

    <Fact>
    Public Sub ListaFiltroLiquidazionePulsantiEControlloAggiornamento()
        ComandoSql("INSERT INTO _COSTANTI (Codice, descrizione) VALUES (?, ?)", "AGGIORNAMENTO", CStr(Today.AddDays(-1))).Execute()
        Finestre.frmInputAzienda.Show()
        Application.DoEvents()

        ' An empty archive: no row, the buttons that act on a row are off; the day's check is recorded.
        Assert.Empty(Lista(Finestre.frmInputAzienda.rptcLista))
        Assert.False(Finestre.frmInputAzienda.cmdGestioneModello.Enabled Or Finestre.frmInputAzienda.cmdEliminaAzienda.Enabled Or Finestre.frmInputAzienda.cmdEsportaMassivo.Enabled)
        Assert.Equal(Today, CDate(Valore(ComandoSql("SELECT descrizione FROM _COSTANTI WHERE Codice=?", "AGGIORNAMENTO"))))

        Azienda("01111111111", "RT1", "Trimestrale", True, True)
        Azienda("02222222222", "RT1", "Mensile", True, False)
        Finestre.frmInputAzienda.optLiquidazioneT.PerformClick()
        Assert.Equal({"Trimestrale/RT1"}, Lista(Finestre.frmInputAzienda.rptcLista))
        Assert.True(Finestre.frmInputAzienda.cmdGestioneModello.Enabled And Finestre.frmInputAzienda.cmdEliminaAzienda.Enabled And Finestre.frmInputAzienda.cmdEsportaMassivo.Enabled)
        Finestre.frmInputAzienda.optLiquidazioneM.PerformClick()
        Assert.Equal({"Mensile/RT1"}, Lista(Finestre.frmInputAzienda.rptcLista))
        Finestre.frmInputAzienda.optLiquidazioneTutti.PerformClick()
        Assert.Equal({"Mensile/RT1", "Trimestrale/RT1"}, Lista(Finestre.frmInputAzienda.rptcLista))
    End Sub

    <Fact>
    Public Sub NuovaAziendaDalModelloPoiEditorCorrispettivi()
        Azienda("01111111111", "RT1", "Modello", False, True, True)
        Finestre.frmInputAzienda.Show()
        Finestre.frmInputAzienda.cmdCreaNuova.PerformClick()
        Application.DoEvents()

        ' The new company takes the template's accounts and flags, but not its template mark.
        Dim Scheda As frmGestioneModello = Finestre.frmGestioneModello
        Assert.True(Aperta("frmGestioneModello"))
        Assert.Equal({"", "220100", "580100", "180100"}, {Scheda.txtPartitaIVA.Text, Scheda.txtContoIVA.Text, Scheda.txtContoRicavo1.Text, Scheda.txtContoCassa1.Text})
        Assert.Equal({False, False, True}, {Scheda.chkAziendaTipo.Checked, Scheda.chkSemplificata.Checked, Scheda.chkTrimestrale.Checked})

        Scheda.txtPartitaIVA.Text = "03333333333"
        Scheda.txtIdDispositivo.Text = "RT9"
        Scheda.txtDenominazione.Text = "Nuova"
        Scheda.txtLuogoDispositivo.Text = "Via Roma"
        Scheda.chkAziendaTipo.Checked = True
        Scheda.cmdNuovo.PerformClick()
        Application.DoEvents()

        ' Saved as the only template; the takings editor opens on the new company.
        Assert.Equal({"03333333333/RT9"}, {CStr(Valore("SELECT PartitaIVA || '/' || IdDispositivo FROM AZIENDE WHERE AziendaTipo<>0"))})
        Assert.Equal(2L, CLng(Valore("SELECT COUNT(*) FROM AZIENDE")))
        Assert.True(Aperta("frmModello"))
        Assert.Equal("03333333333 - Nuova - Dispositivo: RT9 - Via Roma", Finestre.frmModello.stbModello.Panels("lblAzienda").Text)
    End Sub

    <Fact>
    Public Sub DatiObbligatoriEValoriFissiSenzaModello()
        Finestre.frmInputAzienda.Show()
        Finestre.frmInputAzienda.cmdCreaNuova.PerformClick()
        Application.DoEvents()
        Dim Scheda As frmGestioneModello = Finestre.frmGestioneModello

        ' No template yet: the first company becomes it, with fixed accounts.
        Assert.Equal({"216002", "901001", "101001"}, {Scheda.txtContoIVA.Text, Scheda.txtContoRicavo1.Text, Scheda.txtContoCassa1.Text})
        Assert.Equal({True, True, False}, {Scheda.chkAziendaTipo.Checked, Scheda.chkSemplificata.Checked, Scheda.chkTrimestrale.Checked})

        ' A missing field stops the save and keeps the window, in the order of the checks.
        Scheda.txtPartitaIVA.Text = "04444444444"
        Scheda.txtIdDispositivo.Text = "RT1"
        Scheda.txtContoCassa1.Text = " "
        Assert.Equal({"Denominazione obbligatoria"}, SenzaMessaggi(Sub() Scheda.cmdCambioAzienda.PerformClick()))
        Scheda.txtDenominazione.Text = "Bar"
        Scheda.txtLuogoDispositivo.Text = "Piazza"
        Assert.Equal({"Indicare il conto contabile cassa generico."}, SenzaMessaggi(Sub() Scheda.cmdCambioAzienda.PerformClick()))
        Assert.True(Aperta("frmGestioneModello"))
        Assert.Equal(0L, CLng(Valore("SELECT COUNT(*) FROM AZIENDE")))

        ' Complete: saved, and back to the list that shows it.
        Scheda.txtContoCassa1.Text = "101001"
        Assert.Empty(SenzaMessaggi(Sub() Scheda.cmdCambioAzienda.PerformClick()))
        Application.DoEvents()
        Assert.False(Aperta("frmGestioneModello"))
        Assert.True(Aperta("frmInputAzienda"))
        Assert.Equal({"Bar/RT1"}, Lista(Finestre.frmInputAzienda.rptcLista))
    End Sub

    <Fact>
    Public Sub EliminaAziendaConISuoiCorrispettivi()
        Azienda("05555555555", "RT1", "Bar", True, False)
        Azienda("05555555555", "RT2", "Bar", True, False)
        CancellaGiorno = True
        CaricaCorrispettivoGiornalieroDaFileXML("05555555555", "RT1", "1", New Date(2024, 5, 10), 100, 22, 22, "", "", 0, 0)
        CaricaCorrispettivoGiornalieroDaFileXML("05555555555", "RT2", "2", New Date(2024, 5, 10), 50, 11, 22, "", "", 0, 0)
        Finestre.frmInputAzienda.Show()
        Finestre.frmInputAzienda.rptcLista.Row = 1

        ' "No" keeps everything; "Yes" deletes the selected device's company row and its takings only.
        Assert.Equal({"Attenzione! Eliminando l'azienda Bar verranno eliminati anche tutti i suoi corrispettivi importati dal dispositivo RT2. Confermi?"},
                     SenzaMessaggi(Sub() Finestre.frmInputAzienda.cmdEliminaAzienda.PerformClick(), DialogResult.No))
        Assert.Equal(2L, CLng(Valore("SELECT COUNT(*) FROM CORRISPETTIVO")))
        SenzaMessaggi(Sub() Finestre.frmInputAzienda.cmdEliminaAzienda.PerformClick(), DialogResult.Yes)

        Assert.Equal({"Bar/RT1"}, Lista(Finestre.frmInputAzienda.rptcLista))
        Assert.Equal("RT1", Valore("SELECT IdDispositivo FROM AZIENDE"))
        Assert.Equal({"RT1"}, {CStr(Valore("SELECT IdDispositivo FROM CORRISPETTIVO"))})
        Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM CORRISPETTIVO")))
    End Sub

    <Fact>
    Public Sub EsportazioneMassivaDelleAziendeSpuntate()
        ' Two monthly companies in the simplified regime, one quarterly, one in the ordinary regime.
        Azienda("06666666666", "RT1", "Alfa", True, False)
        Azienda("07777777777", "RT1", "Beta", True, False)
        Azienda("08888888888", "RT1", "Gamma", True, True)
        Azienda("09999999999", "RT1", "Delta", False, False)
        CancellaGiorno = True
        CaricaCorrispettivoGiornalieroDaFileXML("06666666666", "RT1", "1", New Date(2024, 5, 10), 100, 22, 22, "", "", 0, 0)
        CaricaCorrispettivoGiornalieroDaFileXML("07777777777", "RT1", "2", New Date(2024, 5, 11), 50, 5, 10, "", "", 0, 0)
        Dim Destinazione As String = Path.Combine(Path.GetTempPath(), "Massiva" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Destinazione)
        Finestre.frmInputAzienda.Show()
        Finestre.frmInputAzienda.optLiquidazioneM.PerformClick()

        ' The export window is modal: a timer ticking inside its loop picks May 2024, checks both rows, exports into
        ' Destinazione (the folder dialog, Mono's DialogForm, answered OK) and closes it.
        Dim Elenco As List(Of String) = Nothing
        Dim Fatto As Boolean = False
        Dim Orologio As New Timer With {.Interval = 50}
        AddHandler Orologio.Tick, Sub()
                                      Dim Finestra As frmEsportaCorrispettiviMassivo = Application.OpenForms.OfType(Of frmEsportaCorrispettiviMassivo).FirstOrDefault
                                      If Finestra IsNot Nothing AndAlso Finestra.Visible AndAlso Not Fatto Then
                                          Fatto = True
                                          Elenco = Lista(Finestra.rptcLista)
                                          Finestra.cmbPeriodoAnno.SelectedValue = 2024
                                          Finestra.cmbPeriodoMese.SelectedValue = 5
                                          For I As Integer = 0 To Finestra.rptcLista.RowCount - 1
                                              Finestra.rptcLista.GetRow(I).CheckState = Janus.Windows.GridEX.RowCheckState.Checked
                                          Next
                                          Finestra.FolderBrowserDialogS2S.SelectedPath = Destinazione
                                          ' Clicked from the message queue: a timer does not tick again while its own tick runs.
                                          Finestra.BeginInvoke(New MethodInvoker(Sub()
                                                                                     Finestra.cmdEsporta.PerformClick()
                                                                                     Finestra.Close()
                                                                                 End Sub))
                                      End If
                                      For Each Dialogo As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          If Dialogo.GetType.Name = "DialogForm" AndAlso Dialogo.Visible Then
                                              Dialogo.DialogResult = DialogResult.OK
                                          End If
                                      Next
                                  End Sub
        Orologio.Start()
        Dim Messaggi As List(Of String) = SenzaMessaggi(Sub() Finestre.frmInputAzienda.cmdEsportaMassivo.PerformClick())
        Orologio.Dispose()

        Assert.Equal({"Alfa/RT1", "Beta/RT1"}, Elenco)
        Assert.Equal({"Esportazione files terminata con successo."}, Messaggi)
        Dim Zip As New Chilkat.Zip
        Assert.True(Zip.OpenZip(Path.Combine(Destinazione, "S2S.zip")))
        Assert.Equal(2, Zip.Unzip(Path.Combine(Destinazione, "estratti")))
        ' One movim line per company and day, one ivamov line per rate.
        Assert.Equal(2, File.ReadAllLines(Path.Combine(Destinazione, "estratti", "movim")).Length)
        Assert.Equal(2, File.ReadAllLines(Path.Combine(Destinazione, "estratti", "ivamov")).Length)
    End Sub

End Class
