' Export to the accounting files: ExportOsraNew and CreaFile as the export windows call them, on rows
' these tests store.
Imports System.IO
Imports Xunit

Public Class ExportTests

    ' A company with six-digit accounts (or the given VAT account) and one day, 10 May 2024, with a 22% sale of 100
    ' and 10% returns of 20.
    Private Shared Sub AziendaConUnGiorno(ByVal PIVA As String, ByVal ContoIVA As String)
        NuovoDatabase()
        SalvaAZIENDE("", PIVA, "RT1", "Bar Prova", "", "001", 1, True, False, False, True, ContoIVA, "58.01.00", "180100", "", "", "", "", "", "", "", "", False, True, True)
        CancellaGiorno = True
        CaricaCorrispettivoGiornalieroDaFileXML(PIVA, "RT1", "7", New Date(2024, 5, 10), 100, 22, 22, "", "", 0, 0)
        CaricaCorrispettivoGiornalieroDaFileXML(PIVA, "RT1", "7", New Date(2024, 5, 10), -20, -2, 10, "", "", 0, 0)
    End Sub

    ' Runs ExportOsraNew for May 2024 into movim and ivamov in Cartella, as the windows open them.
    Private Shared Sub Esporta(ByVal PIVA As String, ByVal Semplificata As Boolean, ByVal Cartella As String)
        Directory.CreateDirectory(Cartella)
        Dim tsMovim As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Cartella & "\movim", False, System.Text.Encoding.ASCII)
        Dim tsIvaMov As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Cartella & "\ivamov", False, System.Text.Encoding.ASCII)
        ExportOsraNew(PIVA, "RT1", 3, New Date(2024, 5, 1), New Date(2024, 5, 31), Semplificata, tsMovim, tsIvaMov)
        tsMovim.Close()
        tsIvaMov.Close()
    End Sub

    ' movim: account (12), sign, amount in cents (13), D/A.
    Private Shared Function Movim(ByVal Riga As String) As String
        Assert.Equal(215, Riga.Length)
        Return Riga.Substring(101, 12).Trim & " " & Riga.Substring(135, 1) & Riga.Substring(136, 13) & " " & Riga.Substring(149, 1)
    End Function

    ' ivamov: sign and taxable amount, sign and tax, VAT code, revenue account.
    Private Shared Function IvaMov(ByVal Riga As String) As String
        Assert.Equal(169, Riga.Length)
        Return Riga.Substring(86, 14) & " " & Riga.Substring(100, 14) & " " & Riga.Substring(119, 3).Trim & " " & Riga.Substring(126, 6).Trim
    End Function

    <Fact>
    Public Sub EsportazioneSemplificataInS2SZip()
        AziendaConUnGiorno("04444444444", "220100")
        ' The temp folder the export windows write into and CreaFile zips.
        Dim CartellaTemp As String = Environment.GetEnvironmentVariable("TEMP") & "\BridaVex"
        If Directory.Exists(CartellaTemp) Then Directory.Delete(CartellaTemp, True)
        Dim Destinazione As String = Path.Combine(Path.GetTempPath(), "S2S" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Destinazione)

        Esporta("04444444444", True, CartellaTemp)
        Assert.True(ProcediConEsportazione)
        Dim Messaggi As List(Of String) = SenzaMessaggi(Sub() CreaFile(Destinazione))

        Assert.Contains("Esportazione files terminata con successo.", Messaggi)
        Dim Estratti As String = Path.Combine(Destinazione, "estratti")
        Dim Zip As New Chilkat.Zip
        Assert.True(Zip.OpenZip(Path.Combine(Destinazione, "S2S.zip")))
        Assert.Equal(2, Zip.Unzip(Estratti))
        ' One line for the day on the main revenue account; one ivamov line per rate with the revenue account.
        Assert.Equal({"580100 P0000000010000 D"}, File.ReadAllLines(Path.Combine(Estratti, "movim")).Select(AddressOf Movim))
        Assert.Equal({"P0000000010000 P0000000002200 22 580100", "N0000000002000 N0000000000200 10 580100"}, File.ReadAllLines(Path.Combine(Estratti, "ivamov")).Select(AddressOf IvaMov))
    End Sub

    <Fact>
    Public Sub EsportazioneOrdinariaCassaRicaviEIva()
        AziendaConUnGiorno("05555555555", "220100")
        ComandoSql("UPDATE CORRISPETTIVO SET CentroCosto=? WHERE PartitaIVA=?", "1234", "05555555555").Execute()
        Dim Cartella As String = Path.Combine(Path.GetTempPath(), "Ordinaria" & Guid.NewGuid.ToString("N"))

        Esporta("05555555555", False, Cartella)

        Assert.True(ProcediConEsportazione)
        ' A cost centre longer than its three positions keeps its rightmost digits.
        Assert.All(File.ReadAllLines(Cartella & "\movim"), Sub(R) Assert.Equal("234", R.Substring(126, 3)))
        ' Cash debit for the day's total, a revenue credit per rate (the returns negative), the tax credit.
        Assert.Equal({"180100 P0000000010000 D", "580100 P0000000010000 A", "580100 N0000000002000 A", "220100 P0000000002000 A"},
                     File.ReadAllLines(Cartella & "\movim").Select(AddressOf Movim))
        Assert.Equal({"P0000000010000 P0000000002200 22", "N0000000002000 N0000000000200 10"},
                     File.ReadAllLines(Cartella & "\ivamov").Select(Function(R) IvaMov(R).TrimEnd))
    End Sub

    <Fact>
    Public Sub UnContoIVANonDiSeiCifreFermaLEsportazione()
        AziendaConUnGiorno("06666666666", "22010")
        If File.Exists(CartellaLocale & "\ErroriDiFile.txt") Then File.Delete(CartellaLocale & "\ErroriDiFile.txt")
        Dim Cartella As String = Path.Combine(Path.GetTempPath(), "Errata" & Guid.NewGuid.ToString("N"))

        Esporta("06666666666", True, Cartella)

        Assert.False(ProcediConEsportazione)
        Assert.Equal({"Errore: Il conto IVA nelle costanti azienda non è corretto (formato valore corretto 999999)"}, File.ReadAllLines(CartellaLocale & "\ErroriDiFile.txt"))
        Assert.Equal(0, New FileInfo(Cartella & "\movim").Length)
    End Sub

End Class
