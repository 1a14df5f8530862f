' The database rules the program rests on: SalvaAZIENDE, the start's conversions, quotes doubled for SQL
' text (FmtSQLPar), and a re-import that replaces the rows of its own day and file only.
Imports Xunit

''' <summary>
''' Each test starts with NuovoDatabase, so the rows stored by earlier tests never reach it, even
''' though all tests share the connection Base.
''' </summary>
Public Class DatiTests

    ''' <summary>
    ''' Walks every row of Sql on Base and joins the named Campi of each row with "|", so a whole
    ''' row can be compared as one string. Dates come out as yyyy-MM-dd, other values in the
    ''' invariant culture, and a null field gives an empty string.
    ''' </summary>
    Private Shared Function Leggi(ByVal Sql As String, ByVal ParamArray Campi() As String) As List(Of String)
        Dim Elenco As New List(Of String)
        Dim Rs As New ADODB.Recordset
        Rs.Open(Sql, Base, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Do Until Rs.EOF
            Elenco.Add(String.Join("|", Campi.Select(Function(C) If(TypeOf Rs.Fields(C).Value Is Date, Format(Rs.Fields(C).Value, "yyyy-MM-dd"), Convert.ToString(Rs.Fields(C).Value, Globalization.CultureInfo.InvariantCulture)))))
            Rs.MoveNext()
        Loop
        Rs.Close()
        Return Elenco
    End Function

    <Fact>
    Public Sub SalvaAZIENDEAggiornaPerPartitaIVAEDispositivoETieneUnaSolaAziendaTipo()
        NuovoDatabase()

        SalvaAZIENDE("", "01111111111", "RT1", "Prima", "", "", 1, False, False, False, True, "", "", "", "", "", "", "", "", "", "", "", True, True, False)
        SalvaAZIENDE("", "01111111111", "RT2", "Altro dispositivo", "", "", 1, False, False, False, True, "", "", "", "", "", "", "", "", "", "", "", False, True, False)
        ' This call has the same VAT number and device as the first call. The expected rows
        ' therefore hold this name and register 2 in place of "Prima", not a third row for that
        ' pair.
        SalvaAZIENDE("", "01111111111", "RT1", "Prima rinominata", "", "", 2, False, False, False, True, "", "", "", "", "", "", "", "", "", "", "", True, False, True)
        ' The last three arguments land in AziendaTipo, Semplificata and Trimestrale, as the
        ' expected rows show. This call sets AziendaTipo, and the RT1 row of 01111111111, which
        ' had the flag after the third call, ends with it cleared.
        SalvaAZIENDE("", "02222222222", "RT1", "Nuovo modello", "", "", 1, False, False, False, True, "", "", "", "", "", "", "", "", "", "", "", True, True, False)

        Assert.Equal({"01111111111|RT1|Prima rinominata|2|False|False|True", "01111111111|RT2|Altro dispositivo|1|False|True|False", "02222222222|RT1|Nuovo modello|1|True|True|False"},
                     Leggi("SELECT * FROM AZIENDE ORDER BY PartitaIVA, IdDispositivo", "PartitaIVA", "IdDispositivo", "Denominazione", "NRegistro", "AziendaTipo", "Semplificata", "Trimestrale"))
    End Sub

    <Fact>
    Public Sub ConversioniAggiungeLeColonneMancantiEScriveLaVersione()
        NuovoDatabase()
        SalvaAZIENDE("", "01111111111", "RT1", "Prima", "", "", 1, False, False, False, True, "", "", "", "", "", "", "", "", "", "", "", False, True, True)
        CancellaGiorno = True
        CaricaCorrispettivoGiornalieroDaFileXML("01111111111", "RT1", "9", New Date(2024, 3, 15), 100, 22, 22, "", "", 122, 0)
        ' Emptying _RELEASE and dropping these four columns puts back the shape that Conversioni
        ' has to upgrade, while the row loaded above has to survive it.
        Base.Execute("DELETE FROM _RELEASE")
        For Each Campo As String In {"AZIENDE.Semplificata", "AZIENDE.Trimestrale", "CORRISPETTIVO.IDFile", "CORRISPETTIVO.Totale"}
            Base.Execute("ALTER TABLE " & Campo.Split("."c)(0) & " DROP COLUMN " & Campo.Split("."c)(1))
        Next
        Assert.False(VerificaEsistenzaCampo("CORRISPETTIVO", "IDFile"))

        Assert.True(Conversioni())

        Assert.True(VerificaEsistenzaCampo("AZIENDE", "Semplificata", "Trimestrale"))
        ' The restored columns are filled in on the existing rows: False for both company flags, 0
        ' for IDFile, and 122 for Totale, which equals the day's 100 taxable plus 22 tax.
        Assert.Equal({"False|False"}, Leggi("SELECT * FROM AZIENDE", "Semplificata", "Trimestrale"))
        Assert.Equal({"0|122"}, Leggi("SELECT * FROM CORRISPETTIVO", "IDFile", "Totale"))
        Dim Versione As Version = Global.ImportaCorrispettiviXML.My.MyProject.Application.Info.Version
        ' _RELEASE holds the version as three zero-padded fields, so version 1.2 with revision 3
        ' reads back as 001|002|003, and the build number is not compared.
        Assert.Equal({Format(Versione.Major, "000") & "|" & Format(Versione.Minor, "000") & "|" & Format(Versione.Revision, "000")}, Leggi("SELECT * FROM _RELEASE", "Major", "Minor", "Revision"))
    End Sub

    <Fact>
    Public Sub FmtSQLParRaddoppiaOgniApice()
        ' Every quote is doubled, even those already doubled, so the three quotes of L''ape'
        ' become six.
        Assert.Equal("L''''ape''", FmtSQLPar("L''ape'"))
    End Sub

    <Fact>
    Public Sub UnaNuovaImportazioneDelloStessoGiornoEFileNeSostituisceLaRiga()
        NuovoDatabase()
        CancellaGiorno = True
        CaricaCorrispettivoGiornalieroDaFileXML("03333333333", "RT1", "5", New Date(2024, 3, 15, 21, 30, 0), 100, 22, 22, "", "", 60, 50)
        CancellaGiorno = True
        CaricaCorrispettivoGiornalieroDaFileXML("03333333333", "RT1", "6", New Date(2024, 3, 15, 22, 0, 0), 10, 1, 10, "", "", 11, 0)

        CancellaGiorno = True
        ' The reload of file 5 for the same day replaces that file's earlier row with a new one,
        ' so the new row sorts after file 6 by ID. The file 6 row is left as it was.
        CaricaCorrispettivoGiornalieroDaFileXML("03333333333", "RT1", "5", New Date(2024, 3, 15, 21, 30, 0), 200, 44, 22, "", "", 100, 50)

        ' Cash is recomputed as the total less the electronic payment: 244 - 50 = 194.
        Assert.Equal({"6|2024-03-15|10|1|11|0", "5|2024-03-15|200|44|194|50"},
                     Leggi("SELECT * FROM CORRISPETTIVO ORDER BY ID", "IDFile", "Giorno", "Imponibile", "Imposta", "ImportoCassa1", "ImportoCassa2"))
    End Sub
End Class
