' The licence window as the start opens it, from no stored key: exit, the 15-day trial, online and
' phone activation refused.
Imports RegistrazioneImportaCorrispettiviXML
Imports Xunit

Public Class LicenzaTests

    ''' <summary>
    ''' Runs Prova with no stored key, then puts back the stored key and database setting it found.
    ''' </summary>
    Private Shared Sub SenzaChiave(ByVal Prova As Action)
        ' Both settings are saved because the trial test rewrites Connessione. Finally puts them
        ' back even when an assertion fails.
        Dim Chiave As String = GetSetting("SKeyImportaCorrispettiviXML", "Licenza", "NLicenza", "")
        Dim Connessione As String = GetSetting("IMPCORXML", "Costanti", "Connessione", "")
        Try
            SaveSetting("SKeyImportaCorrispettiviXML", "Licenza", "NLicenza", "")
            Prova()
        Finally
            SaveSetting("SKeyImportaCorrispettiviXML", "Licenza", "NLicenza", Chiave)
            SaveSetting("IMPCORXML", "Costanti", "Connessione", Connessione)
        End Try
    End Sub

    ''' <summary>
    ''' A control of the open activation window, by name (Nothing when the window is not open).
    ''' </summary>
    Private Shared Function Controllo(Of T As Control)(ByVal Nome As String) As T
        ' The window is found by its Name among the open forms. Find with True also searches
        ' nested containers, and (0) throws if no control has that name.
        Dim Finestra As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(F) F.Name = "frmAttivazioneLicenza")
        If Finestra Is Nothing Then Return Nothing
        Return CType(Finestra.Controls.Find(Nome, True)(0), T)
    End Function

    <Fact>
    Public Sub SenzaChiaveSiApreLAttivazioneEUscendoNonCeLicenza()
        SenzaChiave(Sub()
                        Dim Registrazione As New clsRegistrazioneImportaCorrispettiviXML
                        ' With no stored key this opens the activation window, and
                        ' FinitoAttivazione stays False while it is open.
                        Registrazione.ControlloAttivazione()

                        Assert.False(Registrazione.FinitoAttivazione())
                        Assert.True(Controllo(Of RadioButton)("optAcquista").Checked)
                        Controllo(Of Button)("cmdExit").PerformClick()

                        ' After exit the window is closed, so Controllo returns Nothing.
                        Assert.Null(Controllo(Of Button)("cmdExit"))
                        Assert.True(Registrazione.FinitoAttivazione())
                        Assert.False(Registrazione.PresenzaLicenza())
                    End Sub)
    End Sub

    <Fact>
    Public Sub LaProvaDi15GiorniSalvaLaChiaveDalCodiceMacchinaEDallaDataDelDatabase()
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' it-IT pins the culture under which the database date becomes part of the key. The
        ' previous culture is put back at the end.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        SenzaChiave(Sub()
                        NuovoDatabase()
                        ' Writes the start date that the trial key is built from. Connessione is
                        ' then pointed at CartellaDtb, so the licence code reads this same
                        ' database.
                        ComandoSql("INSERT INTO _AttivazioneDB (AttivazioneDB) VALUES (?)", #2/1/2026#).Execute()
                        SaveSetting("IMPCORXML", "Costanti", "Connessione", CartellaDtb)
                        Dim Registrazione As New clsRegistrazioneImportaCorrispettiviXML
                        Registrazione.ControlloAttivazione()

                        Controllo(Of RadioButton)("optTipoLicenza30").Checked = True
                        Controllo(Of Button)("cmdNext").PerformClick()

                        ' "919999" and the start date 01/02/2026, plus the last 14 digits of the machine
                        ' code in decimal, plus 12021971, in hexadecimal.
                        Dim CodiceMacchina As String = New SKeyImportaCorrispettiviXML.Licenza().CodiceMacchinaRilevato()
                        ' The machine code is parsed as hexadecimal and written in decimal. Right
                        ' keeps its last 14 digits, and PadRight fills a shorter string with
                        ' trailing zeros, so "12345" becomes "12345000000000".
                        Dim Cifre As String = Microsoft.VisualBasic.Right(Convert.ToUInt64(CodiceMacchina, 16).ToString(), 14).PadRight(14, "0"c)
                        ' Both addends stay below 2^53, so the Double sum is exact before Hex
                        ' formats it.
                        Assert.Equal(Hex(CDbl(Cifre) + CDbl("91999901022026") + 12021971), New SKeyImportaCorrispettiviXML.Licenza().RecuperaLicenza())
                        Assert.True(Registrazione.FinitoAttivazione())
                        Assert.False(Registrazione.PresenzaLicenza())
                    End Sub)
        Threading.Thread.CurrentThread.CurrentCulture = Cultura
    End Sub

    <Fact>
    Public Sub LAttivazioneRifiutataPassaAlTelefonoDoveIlCodiceNonValidoEResoNoto()
        SenzaChiave(Sub()
                        Dim Registrazione As New clsRegistrazioneImportaCorrispettiviXML
                        Registrazione.ControlloAttivazione()
                        Controllo(Of RadioButton)("optAttivazione").Checked = True
                        Controllo(Of TextBox)("txtLicenza").Text = "1234567-ABCD-ABCD-ABCD-1234567890AB"
                        ' The first Next moves to online activation with the typed key. The second
                        ' Next, inside SenzaMessaggi, is refused and switches the choice to phone
                        ' activation.
                        Controllo(Of Button)("cmdNext").PerformClick()

                        Dim Messaggi As List(Of String) = SenzaMessaggi(Sub() Controllo(Of Button)("cmdNext").PerformClick())
                        Assert.Equal({"Licenza non valida. Chiamare il numero 01.23.45.67.89."}, Messaggi)
                        Assert.True(Controllo(Of RadioButton)("optAttivazioneTel").Checked)

                        Controllo(Of Button)("cmdNext").PerformClick()
                        ' The phone page shows the same machine code that the Licenza class
                        ' detects.
                        Assert.Equal(New SKeyImportaCorrispettiviXML.Licenza().CodiceMacchinaRilevato(), Controllo(Of Label)("lblCM").Text)
                        Controllo(Of TextBox)("txtCodiceLicenzaOperatore").Text = "0123456789ABCDEF"
                        Messaggi = SenzaMessaggi(Sub() Controllo(Of Button)("cmdNext").PerformClick())
                        Assert.Equal({"Licenza NON valida."}, Messaggi)
                        ' An invalid operator code stores no key, so RecuperaLicenza returns an
                        ' empty string.
                        Assert.Equal("", New SKeyImportaCorrispettiviXML.Licenza().RecuperaLicenza())

                        Controllo(Of Button)("cmdExit").PerformClick()
                        Assert.False(Registrazione.PresenzaLicenza())
                    End Sub)
    End Sub

End Class
