' Import of takings files: ImportaFileXml, EstraiFileZIP and ImportazioneFatture as the program calls them,
' on files these tests write.
Imports System.IO
Imports Xunit

Public Class ImportTests

    ''' <summary>
    ''' The "N" format gives 32 hex digits with no hyphens, so each call makes a new folder and
    ''' tests never share files.
    ''' </summary>
    Private Shared Function Cartella() As String
        Dim C As String = Path.Combine(Path.GetTempPath(), "ImportTests" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(C)
        Return C
    End Function

    ' A takings file of the sample layout: two rates (22 with returns and cancellations, 10) and nature N4.
    Private Shared Function FileCorrispettivi(ByVal NomeFile As String, ByVal PIVA As String, ByVal Dispositivo As String, ByVal Progressivo As String, ByVal Giorno As String) As String
        File.WriteAllText(NomeFile,
            "<?xml version=""1.0"" encoding=""UTF-8""?>" &
            "<n1:DatiCorrispettivi xmlns:n1=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/corrispettivi/dati/v1.0"" versione=""COR10"">" &
            "<Trasmissione><Progressivo>" & Progressivo & "</Progressivo><Formato>COR10</Formato>" &
            "<Dispositivo><Tipo>RT</Tipo><IdDispositivo>" & Dispositivo & "</IdDispositivo></Dispositivo>" &
            "<CodiceFiscaleEsercente>" & PIVA & "</CodiceFiscaleEsercente><PIVAEsercente>" & PIVA & "</PIVAEsercente></Trasmissione>" &
            "<DataOraRilevazione>" & Giorno & "T21:30:00+01:00</DataOraRilevazione><DatiRT>" &
            "<Riepilogo><IVA><AliquotaIVA>22.00</AliquotaIVA><Imposta>22.00</Imposta></IVA><Ammontare>110.00</Ammontare>" &
            "<TotaleAmmontareResi>4.00</TotaleAmmontareResi><TotaleAmmontareAnnulli>6.00</TotaleAmmontareAnnulli></Riepilogo>" &
            "<Riepilogo><IVA><AliquotaIVA>10.00</AliquotaIVA><Imposta>5.00</Imposta></IVA><Ammontare>50.00</Ammontare></Riepilogo>" &
            "<Riepilogo><Natura>N4</Natura><Ammontare>30.00</Ammontare><RifNormativo>Art. 10</RifNormativo></Riepilogo>" &
            "<Totali><NumeroDocCommerciali>12</NumeroDocCommerciali><PagatoContanti>150.00</PagatoContanti><PagatoElettronico>57.00</PagatoElettronico></Totali>" &
            "</DatiRT></n1:DatiCorrispettivi>")
        Return NomeFile
    End Function

    ''' <summary>
    ''' Adds one row to CODICIIVABPOINT through a keyset, optimistic recordset on Base: AddNew, then
    ''' the fields, then Update writes it. For the 22 rate the rows below get 122, the prevalent
    ''' code, and not X22.
    ''' </summary>
    Private Shared Sub CodiceIVA(ByVal Codice As String, ByVal P As Decimal, ByVal Natura As String, ByVal Prevalente As Boolean)
        Dim Rs As New ADODB.Recordset
        Rs.Open("SELECT * FROM CODICIIVABPOINT", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        Rs.AddNew()
        Rs.Fields("Codice").Value = Codice
        Rs.Fields("Descrizione").Value = Codice
        Rs.Fields("P").Value = P
        Rs.Fields("Natura").Value = Natura
        Rs.Fields("Prevalente").Value = Prevalente
        Rs.Update()
        Rs.Close()
    End Sub

    ' The rows of one company, one string per row: "Aliquota|Natura|Imponibile|Imposta|ImportoCassa1|ImportoCassa2|CodiceIVA|IDFile|Ricavo1".
    Private Shared Function Righe(ByVal PIVA As String) As List(Of String)
        Dim Elenco As New List(Of String)
        Dim Rs As New ADODB.Recordset
        ' Rows come by day and then by rate descending, so a file's rows read 22, 10, 0. No
        ' connection is passed because the command from ComandoSql carries it.
        Rs.Open(ComandoSql("SELECT * FROM CORRISPETTIVO WHERE PartitaIVA=? ORDER BY Giorno, Aliquota DESC", PIVA), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Do Until Rs.EOF
            ' Invariant "0.00" formatting keeps the expected strings independent of the culture's
            ' decimal separator.
            Elenco.Add(String.Join("|", CDec(Rs.Fields("Aliquota").Value).ToString("0.00", Globalization.CultureInfo.InvariantCulture), Rs.Fields("Natura").Value,
                CDec(Rs.Fields("Imponibile").Value).ToString("0.00", Globalization.CultureInfo.InvariantCulture), CDec(Rs.Fields("Imposta").Value).ToString("0.00", Globalization.CultureInfo.InvariantCulture),
                CDec(Rs.Fields("ImportoCassa1").Value).ToString("0.00", Globalization.CultureInfo.InvariantCulture), CDec(Rs.Fields("ImportoCassa2").Value).ToString("0.00", Globalization.CultureInfo.InvariantCulture),
                Rs.Fields("CodiceIVA").Value, Rs.Fields("IDFile").Value, Rs.Fields("Ricavo1").Value))
            Rs.MoveNext()
        Loop
        Rs.Close()
        Return Elenco
    End Function

    <Fact>
    Public Sub UnFileDaTreRiepiloghiCreaLAziendaDalModelloEUnaSecondaImportazioneNeSostituisceLeRighe()
        NuovoDatabase()
        ' This company is the template, with Modello True, Semplificata False and Trimestrale
        ' True. The asserts below check that the imported company copies its accounts and flags
        ' but not the template mark.
        SalvaAZIENDE("", "11111111111", "MODELLO", "Azienda modello", "", "", 1, True, False, False, False, "220100", "580100", "180100", "", "180200", "", "", "", "", "", "", True, False, True)
        CodiceIVA("X22", 22, "", False)
        CodiceIVA("122", 22, "", True)
        CodiceIVA("110", 10, "", True)
        CodiceIVA("E04", 0, "N4", True)
        ' No company has this VAT number, so the import has to create one.
        Dim NomeFile As String = FileCorrispettivi(Path.Combine(Cartella(), "file1.xml"), "01234567890", "99MEX000123", "1234", "2024-03-15")

        Assert.True(ImportaFileXml(NomeFile))
        ' Importing the same file twice still leaves three rows, because the second import
        ' replaces them. For the 22 rate, 110 - 4 - 6 = 100 taxable plus 22 tax is 122, and 122 -
        ' 57 electronic = 65 cash. For the 10 rate, 55 - 57 = -2. For N4, 30 - 57 = -27.
        Assert.True(ImportaFileXml(NomeFile))

        ' Net of returns and cancellations; cash recomputed as the row total less the electronic payments.
        Assert.Equal({"22.00||100.00|22.00|65.00|57.00|122|1234|580100",
                      "10.00||50.00|5.00|-2.00|57.00|110|1234|580100",
                      "0.00|N4|30.00|0.00|-27.00|57.00|E04|1234|580100"}, Righe("01234567890"))
        Dim Rs As New ADODB.Recordset
        Rs.Open(ComandoSql("SELECT * FROM AZIENDE WHERE PartitaIVA=? AND IdDispositivo=?", "01234567890", "99MEX000123"), , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Assert.Equal("*** NUOVA AZIENDA IMPORTATA ***", Rs.Fields("Denominazione").Value)
        Assert.Equal("220100", Rs.Fields("ContoIVA").Value)
        Assert.Equal("180200", Rs.Fields("ContoCassa2").Value)
        Assert.False(CBool(Rs.Fields("Semplificata").Value))
        Assert.True(CBool(Rs.Fields("Trimestrale").Value))
        Assert.False(CBool(Rs.Fields("AziendaTipo").Value))
        Rs.Close()
    End Sub

    <Fact>
    Public Sub UnoZipDiDueFileVieneEstrattoEImportatoPerIntero()
        NuovoDatabase()
        Dim Sorgente As String = Cartella()
        FileCorrispettivi(Path.Combine(Sorgente, "giorno1.xml"), "02222222222", "RT1", "1", "2024-04-01")
        FileCorrispettivi(Path.Combine(Sorgente, "giorno2.xml"), "02222222222", "RT1", "2", "2024-04-02")
        Dim NomeZip As String = Path.Combine(Cartella(), "corrispettivi.zip")
        ' AppendFiles with recurse False adds the source folder's files. WriteZipAndClose returns
        ' whether the zip was written.
        Dim Zip As New Chilkat.Zip
        Zip.NewZip(NomeZip)
        Zip.AppendFiles(Sorgente, False)
        Assert.True(Zip.WriteZipAndClose())

        ' As "Importa singolo file" does with a .zip: extract, then import the extracted folder.
        Dim Messaggi As List(Of String) = SenzaMessaggi(Sub() ImportazioneFatture(Nothing, EstraiFileZIP(Nothing, NomeZip)))

        ' The two files have different progressives and days, so neither replaces the other: 2
        ' files × 3 summaries = 6 rows.
        Assert.Contains("Import terminato. Sono stati importati nr. 2 documenti.", Messaggi)
        Assert.Equal(6, Righe("02222222222").Count)
    End Sub

    <Fact>
    Public Sub UnFileCheNonECorrispettiviOSenzaTotaliNonVieneImportato()
        NuovoDatabase()
        Dim NomeFile As String = Path.Combine(Cartella(), "fattura.xml")
        ' The root element is not DatiCorrispettivi, so the import refuses the file and writes no
        ' rows.
        File.WriteAllText(NomeFile, "<?xml version=""1.0""?><FatturaElettronica><Trasmissione><Progressivo>1</Progressivo><PIVAEsercente>03333333333</PIVAEsercente></Trasmissione></FatturaElettronica>")

        Assert.False(ImportaFileXml(NomeFile))
        Assert.Empty(Righe("03333333333"))

        ' A takings file without its day's totals is not imported either.
        NomeFile = FileCorrispettivi(Path.Combine(Cartella(), "senzatotali.xml"), "03333333333", "RT1", "1", "2024-04-01")
        ' The whole file is on one line, so ".*" (which does not cross newlines) removes the
        ' complete Totali element.
        File.WriteAllText(NomeFile, System.Text.RegularExpressions.Regex.Replace(File.ReadAllText(NomeFile), "<Totali>.*</Totali>", ""))
        Assert.False(ImportaFileXml(NomeFile))
    End Sub

End Class
