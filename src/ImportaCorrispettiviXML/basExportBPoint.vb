''' <summary>
''' Turns the daily receipt rows of the CORRISPETTIVO table for one VAT number and device into
''' fixed-width text records, after reading and validating the company's accounts from AZIENDE.
''' There are two record kinds: movim lines of 215 characters and ivamov lines of 169 characters.
''' ExportOsraNew writes them through the two StreamWriters its caller passes in, and it neither
''' opens nor closes them. Two public flags carry the state to CreaFile. ProcediConEsportazione
''' decides whether the BridaVex folder under TEMP is zipped into S2S.zip, and ScrittoFileDIlog
''' chooses the final message. ScriviLogErrore, ControllaLunghezzaRecord and the formatting helpers
''' are shared by every record-building step.
''' </summary>
Module basExportBPoint

    ''' <summary>
    ''' Set to True by every logged problem, whether a configuration check or a record-length
    ''' mismatch. CreaFile reads it to choose between the error message and the success message.
    ''' ExportOsraNew resets it to False only after its configuration checks pass, so a run with bad
    ''' configuration keeps it True.
    ''' </summary>
    Public ScrittoFileDIlog As Boolean = False
    ''' <summary>
    ''' Cleared by a configuration failure, an aborting error or a zip that is not written; CreaFile
    ''' zips only while it is True.
    ''' </summary>
    Public ProcediConEsportazione As Boolean = True

    ''' <summary>
    ''' Reads the company accounts and validates them. It then walks each day in the range that has
    ''' receipt rows and writes one accounting document per day. Semplificata chooses between a
    ''' single-line layout and the full layout, which adds revenue, VAT and cash-transfer lines.
    ''' NRegistroCorrispettivi becomes the two-digit registry number in field 13 of the day's movim
    ''' lines.
    ''' </summary>
    Public Sub ExportOsraNew(ByVal PartitaIVADaEsportare As String, ByVal IdDispositivoDaEsportare As String, ByVal NRegistroCorrispettivi As Integer, _
                             ByVal DaData As Date, ByVal AData As Date, ByVal Semplificata As Boolean, _
                               ByVal wFilemovim As System.IO.StreamWriter, ByVal wFileivamov As System.IO.StreamWriter)


        ' Every runtime error jumps to MioErrore, which either resumes at the next statement or
        ' stops the export.
        On Error GoTo MioErrore

        ' Running record numbers used only in log messages. Index 1 counts movim lines and index 2
        ' counts ivamov lines; index 0 is not used.
        Dim CounterRecord(2) As Long

        ' Never assigned in this method, so field 1 of every record is 16 spaces.
        Dim DivisioneClienti As String = ""

        Dim Denominazione As String = ""

        Dim ContoIVA As String = ""
        ' Indexes 1 to 5 match the columns ContoRicavo1..5 and ContoCassa1..5, and index 0 is not
        ' used. Slot 1 is the main account and the fallback for the other slots.
        Dim ContoRicavo(5) As String
        Dim ContoCassa(5) As String

        Dim CentroCosto As String = ""

        ' Single quotes are doubled so the values can sit inside the quoted literals of the SQL
        ' strings built below.
        Dim PartitaIVASql As String = Replace(PartitaIVADaEsportare, "'", "''")
        Dim IdDispositivoSql As String = Replace(IdDispositivoDaEsportare, "'", "''")

        Dim id As Integer

        ' Every slot starts as an empty string, which the fallback and validation steps below
        ' treat as not configured.
        For id = 1 To 5
            ContoRicavo(id) = ""
            ContoCassa(id) = ""
        Next

        ' Reset on each call so the flag reflects this export only; the checks below may clear it
        ' again.
        ProcediConEsportazione = True

        Dim RsAzienda As New ADODB.Recordset
        ' Only the first matching row is read. With no row, every account stays empty and the
        ' checks below fail and log their errors.
        RsAzienda.Open("SELECT * FROM AZIENDE WHERE PartitaIVA='" & PartitaIVASql & "' AND IdDispositivo='" & IdDispositivoSql & "'", Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)

        ' Null columns are skipped and keep the empty default.
        If RsAzienda.EOF = False Then
            If IsDBNull(RsAzienda.Fields("Denominazione").Value) = False Then
                Denominazione = RsAzienda.Fields("Denominazione").Value
            End If

            If IsDBNull(RsAzienda.Fields("ContoIVA").Value) = False Then
                ContoIVA = RsAzienda.Fields("ContoIVA").Value
            End If

            If IsDBNull(RsAzienda.Fields("ContoRicavo1").Value) = False Then
                ContoRicavo(1) = RsAzienda.Fields("ContoRicavo1").Value
            End If
            If IsDBNull(RsAzienda.Fields("ContoCassa1").Value) = False Then
                ContoCassa(1) = RsAzienda.Fields("ContoCassa1").Value
            End If

            If IsDBNull(RsAzienda.Fields("ContoRicavo2").Value) = False Then
                ContoRicavo(2) = RsAzienda.Fields("ContoRicavo2").Value
            End If
            If IsDBNull(RsAzienda.Fields("ContoCassa2").Value) = False Then
                ContoCassa(2) = RsAzienda.Fields("ContoCassa2").Value
            End If

            If IsDBNull(RsAzienda.Fields("ContoRicavo3").Value) = False Then
                ContoRicavo(3) = RsAzienda.Fields("ContoRicavo3").Value
            End If
            If IsDBNull(RsAzienda.Fields("ContoCassa3").Value) = False Then
                ContoCassa(3) = RsAzienda.Fields("ContoCassa3").Value
            End If

            If IsDBNull(RsAzienda.Fields("ContoRicavo4").Value) = False Then
                ContoRicavo(4) = RsAzienda.Fields("ContoRicavo4").Value
            End If
            If IsDBNull(RsAzienda.Fields("ContoCassa4").Value) = False Then
                ContoCassa(4) = RsAzienda.Fields("ContoCassa4").Value
            End If

            If IsDBNull(RsAzienda.Fields("ContoRicavo5").Value) = False Then
                ContoRicavo(5) = RsAzienda.Fields("ContoRicavo5").Value
            End If
            If IsDBNull(RsAzienda.Fields("ContoCassa5").Value) = False Then
                ContoCassa(5) = RsAzienda.Fields("ContoCassa5").Value
            End If

            If IsDBNull(RsAzienda.Fields("CentroCosto").Value) = False Then
                CentroCosto = RsAzienda.Fields("CentroCosto").Value
            End If

        End If

        RsAzienda.Close()

        'scambia vuoto con predefinito
        For id = 2 To 5
            ' An empty slot from 2 to 5 inherits slot 1. For example, a null ContoRicavo2 with
            ' ContoRicavo1 = "700105" gives ContoRicavo(2) = "700105". This runs before
            ' validation, so only slot 1 is checked.
            If Trim(ContoRicavo(id)) = "" Then
                ContoRicavo(id) = ContoRicavo(1)
            End If
            If Trim(ContoCassa(id)) = "" Then
                ContoCassa(id) = ContoCassa(1)
            End If
        Next

        'elimina eventuale punto dai conti
        For id = 1 To 5
            ' Dots are removed before the length check, so "70.01.05" becomes "700105" and passes.
            ' Inherited slots are cleaned the same way.
            ContoRicavo(id) = Replace(ContoRicavo(id), ".", "")
            ContoCassa(id) = Replace(ContoCassa(id), ".", "")
        Next

        ' All nine checks below run, without stopping at the first failure. An empty account
        ' therefore logs three messages: empty, not numeric, and not six characters long. Each
        ' failure clears ProcediConEsportazione, which skips all record writing.
        If Trim(ContoIVA) = "" Then
            ScriviLogErrore("Errore: Il conto IVA non è valorizzato nelle costanti azienda")
            ScrittoFileDIlog = True
            ProcediConEsportazione = False
        End If

        If Trim(ContoRicavo(1)) = "" Then
            ScriviLogErrore("Errore: Il conto ricavo principale non è valorizzato nelle costanti azienda")
            ScrittoFileDIlog = True
            ProcediConEsportazione = False
        End If

        If Trim(ContoCassa(1)) = "" Then
            ScriviLogErrore("Errore: Il conto cassa principale non è valorizzato nelle costanti azienda")
            ScrittoFileDIlog = True
            ProcediConEsportazione = False
        End If

        If IsNumeric(ContoIVA) = False Then
            ScriviLogErrore("Errore: Il conto IVA nelle costanti azienda non è corretto (formato valore corretto 999999)")
            ScrittoFileDIlog = True
            ProcediConEsportazione = False
        End If

        If IsNumeric(ContoRicavo(1)) = False Then
            ScriviLogErrore("Errore: Il conto ricavo principale nelle costanti azienda non è corretto (formato valore corretto 999999)")
            ScrittoFileDIlog = True
            ProcediConEsportazione = False
        End If

        If IsNumeric(ContoCassa(1)) = False Then
            ScriviLogErrore("Errore: Il conto cassa principale nelle costanti azienda non è corretto (formato valore corretto 999999)")
            ScrittoFileDIlog = True
            ProcediConEsportazione = False
        End If

        ' Together with IsNumeric, this requires exactly six characters after the dots are
        ' stripped. Values such as "12345" or "1234567" are rejected.
        If Len(ContoIVA) <> 6 Then
            ScriviLogErrore("Errore: Il conto IVA nelle costanti azienda non è corretto (formato valore corretto 999999)")
            ScrittoFileDIlog = True
            ProcediConEsportazione = False
        End If

        If Len(ContoRicavo(1)) <> 6 Then
            ScriviLogErrore("Errore: Il conto ricavo principale nelle costanti azienda non è corretto (formato valore corretto 999999)")
            ScrittoFileDIlog = True
            ProcediConEsportazione = False
        End If

        If Len(ContoCassa(1)) <> 6 Then
            ScriviLogErrore("Errore: Il conto cassa principale nelle costanti azienda non è corretto (formato valore corretto 999999)")
            ScrittoFileDIlog = True
            ProcediConEsportazione = False
        End If

        ' Records are written only when every configuration check passed.
        If ProcediConEsportazione = True Then

            ' Cleared here so that record-length problems found from this point on decide the
            ' final message.
            ScrittoFileDIlog = False

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


            ' Field buffers indexed from 1, with index 0 unused. A movim record joins fields 1 to
            ' 28 and an ivamov record joins fields 1 to 22, so ivamov slots 23 to 25 are never
            ' written.
            Dim RecordMovim(28) As String
            Dim RecordIvaMov(25) As String

            Dim RsData As New ADODB.Recordset

            ' Returns one row per distinct Giorno in the range, in date order, and each becomes
            ' one day's document. Both bounds go through DQ with an MM/dd/yyyy pattern and are
            ' inclusive.
            RsData.Open("SELECT Giorno FROM CORRISPETTIVO WHERE PartitaIVA='" & PartitaIVASql & "' AND IdDispositivo='" & IdDispositivoSql & "' AND Giorno>=" & DQ(DaData, "MM/dd/yyyy") & " AND Giorno<=" & DQ(AData, "MM/dd/yyyy") & " GROUP BY Giorno ORDER BY Giorno", Base, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)

            ' Record numbers start at 1 and run across all days, so a log line points at the
            ' line's position in the whole file.
            CounterRecord(1) = 1
            CounterRecord(2) = 1

            ' ContaDocumentiRegistro numbers documents across the whole export and appears in
            ' field 8 of movim and field 4 of ivamov. ContaDocumentiScadenza numbers the lines
            ' within one document.
            Dim ContaDocumentiRegistro As Integer = 0
            Dim ContaDocumentiScadenza As Integer = 0

            Do Until RsData.EOF

                ' FormatDateTime gives the short-date text of the day, which converts back to a
                ' Date at midnight, and DataFineDoc is the next midnight. The queries below use
                ' Giorno >= day and Giorno < next day, so they catch every row of that day
                ' whatever its time.
                Dim DataIniDoc As Date = FormatDateTime(RsData.Fields("Giorno").Value, DateFormat.ShortDate)
                Dim DataFineDoc As Date = FormatDateTime(DateAdd("d", 1, RsData.Fields("Giorno").Value), DateFormat.ShortDate)

                Dim rs As New ADODB.Recordset
                ' Totals pass: sums the taxable and tax amounts of all the day's rows into Decimal
                ' totals used by the header and VAT lines.
                rs.Open("SELECT * FROM CORRISPETTIVO WHERE PartitaIVA='" & PartitaIVASql & "' AND IdDispositivo='" & IdDispositivoSql & "' AND Giorno>=" & DQ(DataIniDoc, "MM/dd/yyyy") & " AND Giorno<" & DQ(DataFineDoc, "MM/dd/yyyy") & "", Base, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)

                Dim Imponibile As Decimal = 0
                Dim Imposta As Decimal = 0

                Dim CentroCostoCorrispettivo As String = ""

                Do Until rs.EOF

                    Imponibile += rs.Fields("Imponibile").Value
                    Imposta += rs.Fields("Imposta").Value

                    ' A later row with a cost centre overwrites an earlier one, so the day keeps
                    ' the last non-null value in recordset order.
                    If IsDBNull(rs.Fields("CentroCosto").Value) = False Then
                        CentroCostoCorrispettivo = FormattaStringaCPosizionali(rs.Fields("CentroCosto").Value, 3, "NU")
                    End If

                    rs.MoveNext()

                Loop

                rs.Close()

                ' No row had a cost centre, so the company's centre is used, formatted to three
                ' digits.
                If Trim(CentroCostoCorrispettivo) = "" Then
                    CentroCostoCorrispettivo = FormattaStringaCPosizionali(CentroCosto, 3, "NU")
                End If

                ' NU formatting turns a zero, blank or non-numeric centre into "000", which also
                ' falls back to the company's centre.
                If Trim(CentroCostoCorrispettivo) = "000" Then
                    CentroCostoCorrispettivo = FormattaStringaCPosizionali(CentroCosto, 3, "NU")
                End If

                ' For example, NRegistroCorrispettivi 5 gives "05", and 123 keeps only its last
                ' two digits, "23".
                Dim NumeroRegistro As String = FormattaStringaCPosizionali(NRegistroCorrispettivi, 2, "NU")
                ' The registration date is the day itself in yyMMdd form, six characters.
                Dim DataRegistrazione As String = Format(DataIniDoc, "yyMMdd")
                ' Sets values shared by every line of the day's document: a blank seven-character
                ' protocol number, a zero protocol amount, a blank 30-character description and
                ' the fixed causale code 00301.
                Dim NumeroProtocolloIVA As String = "       "
                Dim ImportoProtocolloIVA As String = "0000000"
                Dim Causale As String = Space(30)
                Dim CausaleAutomatica As String = "00301"

                'per il numero registro corrispettivo e numero protocollo iva
                Dim ContaRegistrazioniIVA As Integer = 0
                Dim ContaEsercizio As Integer = 0

                ' ContaRegistrazioniIVA is always 1, and ContaEsercizio is 2 unless the day has no
                ' tax. Protocollo therefore becomes "1" for a day with tax and "0" for a day whose
                ' Imposta is 0.
                ContaRegistrazioniIVA = 1
                ContaEsercizio = 2

                If Imposta = 0 Then
                    ContaEsercizio = 1
                End If

                Dim Protocollo As String = "1"

                If ContaRegistrazioniIVA = 1 And ContaEsercizio = 1 Then
                    Protocollo = "0"
                ElseIf ContaRegistrazioniIVA = 1 And ContaEsercizio > 1 Then
                    Protocollo = "1"
                ElseIf ContaRegistrazioniIVA > 1 And ContaEsercizio = 1 Then
                    Protocollo = "2"
                ElseIf ContaRegistrazioniIVA > 1 And ContaEsercizio > 1 Then
                    Protocollo = "3"
                Else
                    Protocollo = "0"
                End If

                ' Sign of the day's gross total: P above zero and N below. A zero total keeps P.
                Dim SegnoImporto As String = "P"

                If Imponibile + Imposta > 0 Then
                    SegnoImporto = "P"
                ElseIf Imponibile + Imposta < 0 Then
                    SegnoImporto = "N"
                End If

                ' Simplified layout: one movim line per day, with no separate revenue, VAT or cash
                ' lines.
                If Semplificata = True Then

                    ContaDocumentiRegistro += 1

                    ' The protocol is always "0" in the simplified layout, overriding the value
                    ' computed above.
                    Protocollo = "0"

                    RecordMovim(1) = FormattaStringaCPosizionali(DivisioneClienti, 16, "AN")
                    RecordMovim(2) = FormattaStringaCPosizionali(PartitaIVADaEsportare, 11, "AN")
                    RecordMovim(3) = FormattaStringaCPosizionali(Denominazione, 50, "AN")
                    ' Two-digit year: Year gives, for example, "2024", and Mid from position 3
                    ' takes "24".
                    RecordMovim(4) = FormattaStringaCPosizionali(Mid(Year(DataIniDoc), 3, 2), 2, "NU")
                    ' The two-digit year written twice, for example "2424".
                    RecordMovim(5) = FormattaStringaCPosizionali(Mid(Year(DataIniDoc), 3, 2) & Mid(Year(DataIniDoc), 3, 2), 4, "NU")
                    RecordMovim(6) = "S"
                    RecordMovim(7) = "N"
                    ' Seven-digit document number; the third document of the export gives
                    ' "0000003".
                    RecordMovim(8) = FormattaStringaCPosizionali(ContaDocumentiRegistro, 7, "NU")
                    RecordMovim(9) = FormattaStringaCPosizionali("1", 3, "NU")
                    RecordMovim(10) = Format(DataIniDoc, "yyMMdd")
                    ' The single line posts the gross total on the main revenue account, padded to
                    ' 12 characters.
                    RecordMovim(11) = FormattaStringaCPosizionali(ContoRicavo(1), 12, "AN")
                    RecordMovim(12) = "04"
                    RecordMovim(13) = NumeroRegistro
                    RecordMovim(14) = ImportoProtocolloIVA
                    RecordMovim(15) = Protocollo
                    RecordMovim(16) = "R"
                    RecordMovim(17) = CentroCostoCorrispettivo
                    RecordMovim(18) = CausaleAutomatica
                    RecordMovim(19) = "0"
                    RecordMovim(20) = SegnoImporto
                    ' Absolute value in cents, with the sign carried in field 20. For example, a
                    ' total of -120.50 gives N and "0000000012050". FormattaStringaCPosizionali
                    ' gets only non-negative amounts, so the 13-digit width holds.
                    RecordMovim(21) = FormattaStringaCPosizionali(ConvertiSegnoMenoInPiu(Imponibile + Imposta) * 100, 13, "NU")
                    RecordMovim(22) = "D"
                    RecordMovim(23) = Causale
                    RecordMovim(24) = DataRegistrazione
                    RecordMovim(25) = FormattaStringaCPosizionali(NumeroProtocolloIVA, 7, "AN")
                    RecordMovim(26) = " "
                    RecordMovim(27) = "N"
                    RecordMovim(28) = Space(20)

                    Dim Record As String = ""

                    ' Joins fields 1 to 28. When every field has its layout width, the line is 215
                    ' characters.
                    For ix As Integer = 1 To 28
                        Record = Record & RecordMovim(ix)
                    Next

                    wFilemovim.WriteLine(Record)
                    ' Checked after writing. A wrong length is logged and flagged, but the line
                    ' stays in the file and the export goes on.
                    ControllaLunghezzaRecord(Record, 215, "movim", CounterRecord(1))

                    CounterRecord(1) += 1

                Else

                    ' Full layout: the document number goes up once for the day, and the line
                    ' counter starts at 1 for the header line.
                    ContaDocumentiRegistro += 1
                    ContaDocumentiScadenza = 1

                    RecordMovim(1) = FormattaStringaCPosizionali(DivisioneClienti, 16, "AN")
                    RecordMovim(2) = FormattaStringaCPosizionali(PartitaIVADaEsportare, 11, "AN")
                    RecordMovim(3) = FormattaStringaCPosizionali(Denominazione, 50, "AN")
                    RecordMovim(4) = FormattaStringaCPosizionali(Mid(Year(DataIniDoc), 3, 2), 2, "NU")
                    RecordMovim(5) = FormattaStringaCPosizionali(Mid(Year(DataIniDoc), 3, 2) & Mid(Year(DataIniDoc), 3, 2), 4, "NU")
                    RecordMovim(6) = "S"
                    RecordMovim(7) = "N"
                    RecordMovim(8) = FormattaStringaCPosizionali(ContaDocumentiRegistro, 7, "NU")
                    RecordMovim(9) = FormattaStringaCPosizionali(ContaDocumentiScadenza, 3, "NU")
                    RecordMovim(10) = Format(DataIniDoc, "yyMMdd")
                    ' Header line: the day's gross total on the main cash account, on the D side.
                    ' The revenue and VAT lines that follow carry it on the A side.
                    RecordMovim(11) = FormattaStringaCPosizionali(ContoCassa(1), 12, "AN")
                    RecordMovim(12) = "04"
                    RecordMovim(13) = NumeroRegistro
                    RecordMovim(14) = ImportoProtocolloIVA
                    RecordMovim(15) = Protocollo
                    RecordMovim(16) = "R"
                    RecordMovim(17) = CentroCostoCorrispettivo
                    RecordMovim(18) = CausaleAutomatica
                    RecordMovim(19) = "0"
                    RecordMovim(20) = SegnoImporto
                    RecordMovim(21) = FormattaStringaCPosizionali(ConvertiSegnoMenoInPiu(Imponibile + Imposta) * 100, 13, "NU")
                    RecordMovim(22) = "D"
                    RecordMovim(23) = Causale
                    RecordMovim(24) = DataRegistrazione
                    RecordMovim(25) = FormattaStringaCPosizionali(NumeroProtocolloIVA, 7, "AN")
                    RecordMovim(26) = " "
                    RecordMovim(27) = "N"
                    RecordMovim(28) = Space(20)

                    Dim Record As String = ""

                    For ix As Integer = 1 To 28
                        Record = Record & RecordMovim(ix)
                    Next

                    wFilemovim.WriteLine(Record)
                    ControllaLunghezzaRecord(Record, 215, "movim", CounterRecord(1))

                    CounterRecord(1) += 1

                    '#Movim riga ricavi
                    Dim rsR As New ADODB.Recordset
                    ' Revenue pass: reads the day's rows again and writes one A line for each
                    ' non-zero ImportoRicavo1..5 of each row.
                    rsR.Open("SELECT * FROM CORRISPETTIVO WHERE PartitaIVA='" & PartitaIVASql & "' AND IdDispositivo='" & IdDispositivoSql & "' AND Giorno>=" & DQ(DataIniDoc, "MM/dd/yyyy") & " AND Giorno<" & DQ(DataFineDoc, "MM/dd/yyyy") & "", Base, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)

                    Do Until rsR.EOF

                        ' When this row has no cost centre, the previous row's centre carries
                        ' over, then falls back to the company's as above.
                        If IsDBNull(rsR.Fields("CentroCosto").Value) = False Then
                            CentroCostoCorrispettivo = FormattaStringaCPosizionali(rsR.Fields("CentroCosto").Value, 3, "NU")
                        End If

                        If Trim(CentroCostoCorrispettivo) = "" Then
                            CentroCostoCorrispettivo = FormattaStringaCPosizionali(CentroCosto, 3, "NU")
                        End If
                        If Trim(CentroCostoCorrispettivo) = "000" Then
                            CentroCostoCorrispettivo = FormattaStringaCPosizionali(CentroCosto, 3, "NU")
                        End If

                        ' Each row's accounts start as the company slots. A slot is replaced by
                        ' the row's own RicavoN when that forms a valid six-digit account.
                        Dim ContoRicavoRec(5) As String

                        Dim ir As Integer

                        For ir = 1 To 5

                            ContoRicavoRec(ir) = ContoRicavo(ir)

                            Dim NomeCampoRicavo As String = "Ricavo" & CStr(ir)
                            Dim NomeCampoImporto As String = "ImportoRicavo" & CStr(ir)

                            ' Zero amounts write nothing, so a row with three non-zero slots
                            ' writes three lines.
                            If rsR.Fields(NomeCampoImporto).Value <> 0 Then

                                If IsDBNull(rsR.Fields(NomeCampoRicavo).Value) = False Then

                                    ' FormattaContoWKI keeps the row's account only if, without
                                    ' dots, it is six numeric characters. Otherwise it uses the
                                    ' company slot, or slot 1 when the slot is empty.
                                    If ContoRicavo(ir) <> "" Then
                                        ContoRicavoRec(ir) = FormattaContoWKI(rsR.Fields(NomeCampoRicavo).Value, ContoRicavo(ir))
                                    Else
                                        ContoRicavoRec(ir) = FormattaContoWKI(rsR.Fields(NomeCampoRicavo).Value, ContoRicavo(1))
                                    End If

                                Else
                                    If ContoRicavoRec(ir) = "" Then
                                        ContoRicavoRec(ir) = ContoRicavo(1)
                                    End If
                                End If


                                ' From here the sign follows the slot amount rather than the day
                                ' total.
                                If rsR.Fields(NomeCampoImporto).Value > 0 Then
                                    SegnoImporto = "P"
                                ElseIf rsR.Fields(NomeCampoImporto).Value < 0 Then
                                    SegnoImporto = "N"
                                End If

                                ' Each written line takes the next number within the document: the
                                ' header is 1, the revenue lines are 2, 3 and so on, and the VAT
                                ' line comes last.
                                ContaDocumentiScadenza += 1

                                RecordMovim(1) = FormattaStringaCPosizionali(DivisioneClienti, 16, "AN")
                                RecordMovim(2) = FormattaStringaCPosizionali(PartitaIVADaEsportare, 11, "AN")
                                RecordMovim(3) = FormattaStringaCPosizionali(Denominazione, 50, "AN")
                                RecordMovim(4) = FormattaStringaCPosizionali(Mid(Year(DataIniDoc), 3, 2), 2, "NU")
                                RecordMovim(5) = FormattaStringaCPosizionali(Mid(Year(DataIniDoc), 3, 2) & Mid(Year(DataIniDoc), 3, 2), 4, "NU")
                                RecordMovim(6) = "S"
                                RecordMovim(7) = "N"
                                RecordMovim(8) = FormattaStringaCPosizionali(ContaDocumentiRegistro, 7, "NU")
                                RecordMovim(9) = FormattaStringaCPosizionali(ContaDocumentiScadenza, 3, "NU")
                                RecordMovim(10) = Format(DataIniDoc, "yyMMdd")
                                RecordMovim(11) = FormattaStringaCPosizionali(ContoRicavoRec(ir), 12, "AN")
                                RecordMovim(12) = "04"
                                RecordMovim(13) = NumeroRegistro
                                RecordMovim(14) = ImportoProtocolloIVA
                                RecordMovim(15) = Protocollo
                                RecordMovim(16) = "R"
                                RecordMovim(17) = CentroCostoCorrispettivo
                                RecordMovim(18) = CausaleAutomatica
                                RecordMovim(19) = "0"
                                RecordMovim(20) = SegnoImporto
                                ' Absolute slot amount in cents, 13 digits, with the sign in field
                                ' 20.
                                RecordMovim(21) = FormattaStringaCPosizionali(ConvertiSegnoMenoInPiu(rsR.Fields(NomeCampoImporto).Value) * 100, 13, "NU")
                                ' A side, balancing the D header line.
                                RecordMovim(22) = "A"
                                RecordMovim(23) = Causale
                                RecordMovim(24) = DataRegistrazione
                                RecordMovim(25) = FormattaStringaCPosizionali(NumeroProtocolloIVA, 7, "AN")
                                RecordMovim(26) = " "
                                RecordMovim(27) = "N"
                                RecordMovim(28) = Space(20)

                                Record = ""

                                For ix As Integer = 1 To 28
                                    Record = Record & RecordMovim(ix)
                                Next

                                wFilemovim.WriteLine(Record)
                                ControllaLunghezzaRecord(Record, 215, "movim", CounterRecord(1))

                                CounterRecord(1) += 1

                            End If

                        Next

                        rsR.MoveNext()

                    Loop

                    rsR.Close()

                    'Movim riga iva
                    If Imposta <> 0 Then

                        ' Written only for a day with non-zero tax. The line posts the tax total
                        ' on ContoIVA, and its sign follows that total.
                        If Imposta > 0 Then
                            SegnoImporto = "P"
                        ElseIf Imposta < 0 Then
                            SegnoImporto = "N"
                        End If


                        ' Continues the line numbering after the last revenue line.
                        ContaDocumentiScadenza += 1

                        RecordMovim(1) = FormattaStringaCPosizionali(DivisioneClienti, 16, "AN")
                        RecordMovim(2) = FormattaStringaCPosizionali(PartitaIVADaEsportare, 11, "AN")
                        RecordMovim(3) = FormattaStringaCPosizionali(Denominazione, 50, "AN")
                        RecordMovim(4) = FormattaStringaCPosizionali(Mid(Year(DataIniDoc), 3, 2), 2, "NU")
                        RecordMovim(5) = FormattaStringaCPosizionali(Mid(Year(DataIniDoc), 3, 2) & Mid(Year(DataIniDoc), 3, 2), 4, "NU")
                        RecordMovim(6) = "S"
                        RecordMovim(7) = "N"
                        RecordMovim(8) = FormattaStringaCPosizionali(ContaDocumentiRegistro, 7, "NU")
                        RecordMovim(9) = FormattaStringaCPosizionali(ContaDocumentiScadenza, 3, "NU")
                        RecordMovim(10) = Format(DataIniDoc, "yyMMdd")
                        RecordMovim(11) = FormattaStringaCPosizionali(ContoIVA, 12, "AN")
                        RecordMovim(12) = "04"
                        RecordMovim(13) = NumeroRegistro
                        RecordMovim(14) = ImportoProtocolloIVA
                        RecordMovim(15) = Protocollo
                        RecordMovim(16) = "R"
                        RecordMovim(17) = CentroCostoCorrispettivo
                        RecordMovim(18) = CausaleAutomatica
                        RecordMovim(19) = "0"
                        RecordMovim(20) = SegnoImporto
                        RecordMovim(21) = FormattaStringaCPosizionali(ConvertiSegnoMenoInPiu(Imposta) * 100, 13, "NU")
                        RecordMovim(22) = "A"
                        RecordMovim(23) = Causale
                        RecordMovim(24) = DataRegistrazione
                        RecordMovim(25) = FormattaStringaCPosizionali(NumeroProtocolloIVA, 7, "AN")
                        RecordMovim(26) = " "
                        RecordMovim(27) = "N"
                        RecordMovim(28) = Space(20)

                        Record = ""

                        For ix As Integer = 1 To 28
                            Record = Record & RecordMovim(ix)
                        Next

                        wFilemovim.WriteLine(Record)
                        ControllaLunghezzaRecord(Record, 215, "movim", CounterRecord(1))

                        CounterRecord(1) += 1

                    End If

                End If

                '#ivamov
                Dim rs1 As New ADODB.Recordset
                ' VAT pass: writes one ivamov line per receipt row of the day, in both layouts.
                rs1.Open("SELECT * FROM CORRISPETTIVO WHERE PartitaIVA='" & PartitaIVASql & "' AND IdDispositivo='" & IdDispositivoSql & "' AND Giorno>=" & DQ(DataIniDoc, "MM/dd/yyyy") & " AND Giorno<" & DQ(DataFineDoc, "MM/dd/yyyy") & "", Base, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)

                ' ivamov lines are numbered from 1 within the document. Field 4 carries the
                ' ContaDocumentiRegistro of this day's movim lines, which is why this pass runs
                ' before the cash pass raises that counter.
                ContaDocumentiScadenza = 0

                Do Until rs1.EOF

                    Dim bollo As String = "N"
                    Dim acquisti As String = "N"
                    Dim carfin As String = " "
                    Dim codtri As String = "   "
                    Dim cc As String = "   "

                    ' One sign per row, taken from Imponibile, is used for both the taxable field
                    ' and the tax field.
                    SegnoImporto = "P"

                    If rs1.Fields("Imponibile").Value < 0 Then
                        SegnoImporto = "N"
                    End If

                    If Semplificata = True Then

                        ' The row's Ricavo1 replaces the main revenue account only when it is
                        ' exactly six characters. Dots are not stripped here, unlike in
                        ' FormattaContoWKI.
                        Dim ContoRicavoN As String = ContoRicavo(1)

                        If Not IsDBNull(rs1.Fields("Ricavo1").Value) Then
                            If Len(rs1.Fields("Ricavo1").Value) = 6 Then
                                ContoRicavoN = rs1.Fields("Ricavo1").Value
                            End If
                        End If

                        ContaDocumentiScadenza += 1

                        RecordIvaMov(1) = FormattaStringaCPosizionali(DivisioneClienti, 16, "AN")
                        RecordIvaMov(2) = FormattaStringaCPosizionali(PartitaIVADaEsportare, 11, "AN")
                        RecordIvaMov(3) = FormattaStringaCPosizionali(Denominazione, 50, "AN")
                        RecordIvaMov(4) = FormattaStringaCPosizionali(ContaDocumentiRegistro, 7, "NU")
                        ' Two digits only. NU keeps the rightmost digits, so a 100th row of one
                        ' day would be written as "00".
                        RecordIvaMov(5) = FormattaStringaCPosizionali(ContaDocumentiScadenza, 2, "NU")
                        RecordIvaMov(6) = SegnoImporto
                        ' The amount is multiplied by 100 before the sign is dropped, which gives
                        ' the same absolute cents as in the movim lines.
                        RecordIvaMov(7) = FormattaStringaCPosizionali(ConvertiSegnoMenoInPiu(rs1.Fields("Imponibile").Value * 100), 13, "NU")
                        RecordIvaMov(8) = SegnoImporto
                        RecordIvaMov(9) = FormattaStringaCPosizionali(ConvertiSegnoMenoInPiu(rs1.Fields("Imposta").Value * 100), 13, "NU")
                        RecordIvaMov(10) = CausaleAutomatica
                        ' The row's VAT code, left-aligned in three characters.
                        RecordIvaMov(11) = FormattaStringaCPosizionali(rs1.Fields("CodiceIVA").Value, 3, "AN")
                        RecordIvaMov(12) = "00"
                        RecordIvaMov(13) = bollo
                        RecordIvaMov(14) = acquisti
                        ' The revenue account, cut or padded to six characters.
                        RecordIvaMov(15) = FormattaStringaCPosizionali(ContoRicavoN, 6, "AN")
                        RecordIvaMov(16) = Space(1)
                        RecordIvaMov(17) = "10000" 'natura operazione SCARICO
                        RecordIvaMov(18) = codtri
                        RecordIvaMov(19) = cc
                        RecordIvaMov(20) = carfin
                        RecordIvaMov(21) = Space(2)
                        RecordIvaMov(22) = Space(22)

                        Dim Record As String = ""

                        For ix As Integer = 1 To 22
                            Record = Record & RecordIvaMov(ix)
                        Next

                        wFileivamov.WriteLine(Record)
                        ControllaLunghezzaRecord(Record, 169, "ivamov", CounterRecord(2))

                        CounterRecord(2) += 1

                    Else

                        ContaDocumentiScadenza += 1

                        RecordIvaMov(1) = FormattaStringaCPosizionali(DivisioneClienti, 16, "AN")
                        RecordIvaMov(2) = FormattaStringaCPosizionali(PartitaIVADaEsportare, 11, "AN")
                        RecordIvaMov(3) = FormattaStringaCPosizionali(Denominazione, 50, "AN")
                        RecordIvaMov(4) = FormattaStringaCPosizionali(ContaDocumentiRegistro, 7, "NU")
                        RecordIvaMov(5) = FormattaStringaCPosizionali(ContaDocumentiScadenza, 2, "NU")
                        RecordIvaMov(6) = SegnoImporto
                        RecordIvaMov(7) = FormattaStringaCPosizionali(ConvertiSegnoMenoInPiu(rs1.Fields("Imponibile").Value * 100), 13, "NU")
                        RecordIvaMov(8) = SegnoImporto
                        RecordIvaMov(9) = FormattaStringaCPosizionali(ConvertiSegnoMenoInPiu(rs1.Fields("Imposta").Value * 100), 13, "NU")
                        RecordIvaMov(10) = CausaleAutomatica
                        RecordIvaMov(11) = FormattaStringaCPosizionali(rs1.Fields("CodiceIVA").Value, 3, "AN")
                        RecordIvaMov(12) = "00"
                        RecordIvaMov(13) = bollo
                        RecordIvaMov(14) = acquisti
                        ' The full layout leaves the revenue account field as six spaces; its
                        ' revenue accounts appear on the movim lines instead.
                        RecordIvaMov(15) = Space(6)
                        RecordIvaMov(16) = Space(1)
                        RecordIvaMov(17) = "10000" 'natura operazione SCARICO
                        RecordIvaMov(18) = codtri
                        RecordIvaMov(19) = cc
                        RecordIvaMov(20) = carfin
                        RecordIvaMov(21) = Space(2)
                        RecordIvaMov(22) = Space(22)

                        Dim Record As String = ""

                        For ix As Integer = 1 To 22
                            Record = Record & RecordIvaMov(ix)
                        Next

                        wFileivamov.WriteLine(Record)
                        ControllaLunghezzaRecord(Record, 169, "ivamov", CounterRecord(2))

                        CounterRecord(2) += 1

                    End If

                    rs1.MoveNext()

                Loop

                rs1.Close()

                'qui inserisce dettaglio cassa
                If Semplificata = False Then

                    ' Cash pass, full layout only. For each row, every non-zero ImportoCassa2..5
                    ' becomes its own two-line document between that slot's cash account and the
                    ' main cash account. For example, ImportoCassa2 = 50 and ImportoCassa4 = -10
                    ' add two documents, one signed P for 50 and one signed N for 10.
                    Dim rs2 As New ADODB.Recordset
                    rs2.Open("SELECT * FROM CORRISPETTIVO WHERE PartitaIVA='" & PartitaIVASql & "' AND IdDispositivo='" & IdDispositivoSql & "' AND Giorno>=" & DQ(DataIniDoc, "MM/dd/yyyy") & " AND Giorno<" & DQ(DataFineDoc, "MM/dd/yyyy") & "", Base, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)

                    Do Until rs2.EOF

                        If IsDBNull(rs2.Fields("CentroCosto").Value) = False Then
                            CentroCostoCorrispettivo = FormattaStringaCPosizionali(rs2.Fields("CentroCosto").Value, 3, "NU")
                        End If
                        If Trim(CentroCostoCorrispettivo) = "" Then
                            CentroCostoCorrispettivo = FormattaStringaCPosizionali(CentroCosto, 3, "NU")
                        End If
                        If Trim(CentroCostoCorrispettivo) = "000" Then
                            CentroCostoCorrispettivo = FormattaStringaCPosizionali(CentroCosto, 3, "NU")
                        End If

                        Dim ContoCassaRec(5) As String

                        Dim ic As Integer

                        ' Slot 1 is the main cash account and gets no transfer document.
                        For ic = 2 To 5

                            ContoCassaRec(ic) = ContoCassa(ic)

                            Dim NomeCampoCassa As String = "Cassa" & CStr(ic)
                            Dim NomeCampoImporto As String = "ImportoCassa" & CStr(ic)

                            ' Unlike in the revenue pass, a null amount is skipped explicitly
                            ' here.
                            If IsDBNull(rs2.Fields(NomeCampoImporto).Value) = False Then

                                If rs2.Fields(NomeCampoImporto).Value <> 0 Then

                                    If rs2.Fields(NomeCampoImporto).Value > 0 Then
                                        SegnoImporto = "P"
                                    ElseIf rs2.Fields(NomeCampoImporto).Value < 0 Then
                                        SegnoImporto = "N"
                                    End If

                                    ' Same account rule as the revenue pass. The row's CassaN is
                                    ' used if it is six numeric characters after removing dots;
                                    ' otherwise the company slot, or slot 1, is used.
                                    If IsDBNull(rs2.Fields(NomeCampoCassa).Value) = False Then
                                        If ContoCassa(ic) <> "" Then
                                            ContoCassaRec(ic) = FormattaContoWKI(rs2.Fields(NomeCampoCassa).Value, ContoCassa(ic))
                                        Else
                                            ContoCassaRec(ic) = FormattaContoWKI(rs2.Fields(NomeCampoCassa).Value, ContoCassa(1))
                                        End If

                                    Else
                                        If ContoCassaRec(ic) = "" Then
                                            ContoCassaRec(ic) = ContoCassa(1)
                                        End If
                                    End If

                                    Protocollo = "0"

                                    ContaDocumentiRegistro += 1
                                    ContaDocumentiScadenza = 1

                                    RecordMovim(1) = FormattaStringaCPosizionali(DivisioneClienti, 16, "AN")
                                    RecordMovim(2) = FormattaStringaCPosizionali(PartitaIVADaEsportare, 11, "AN")
                                    RecordMovim(3) = FormattaStringaCPosizionali(Denominazione, 50, "AN")
                                    RecordMovim(4) = FormattaStringaCPosizionali(Mid(Year(DataIniDoc), 3, 2), 2, "NU")
                                    RecordMovim(5) = FormattaStringaCPosizionali(Mid(Year(DataIniDoc), 3, 2) & Mid(Year(DataIniDoc), 3, 2), 4, "NU")
                                    ' Field 6 is "P" here, where the day's document lines use "S".
                                    RecordMovim(6) = "P"
                                    RecordMovim(7) = "N"
                                    RecordMovim(8) = FormattaStringaCPosizionali(ContaDocumentiRegistro, 7, "NU")
                                    RecordMovim(9) = FormattaStringaCPosizionali(ContaDocumentiScadenza, 3, "NU")
                                    RecordMovim(10) = Format(DataIniDoc, "yyMMdd")
                                    RecordMovim(11) = FormattaStringaCPosizionali(ContoCassaRec(ic), 12, "AN")
                                    RecordMovim(12) = "01"
                                    RecordMovim(13) = "01"
                                    RecordMovim(14) = "0000000"
                                    RecordMovim(15) = Protocollo
                                    RecordMovim(16) = "R"
                                    RecordMovim(17) = CentroCostoCorrispettivo
                                    ' Causale 00150 marks the D line on the slot's cash account.
                                    RecordMovim(18) = "00150"
                                    RecordMovim(19) = "0"
                                    RecordMovim(20) = SegnoImporto
                                    RecordMovim(21) = FormattaStringaCPosizionali(ConvertiSegnoMenoInPiu(rs2.Fields(NomeCampoImporto).Value) * 100, 13, "NU")
                                    RecordMovim(22) = "D"
                                    RecordMovim(23) = Causale
                                    RecordMovim(24) = DataRegistrazione
                                    RecordMovim(25) = "       "
                                    RecordMovim(26) = " "
                                    RecordMovim(27) = "N"
                                    RecordMovim(28) = Space(20)

                                    Dim Record As String = ""

                                    For ix As Integer = 1 To 28
                                        Record = Record & RecordMovim(ix)
                                    Next

                                    wFilemovim.WriteLine(Record)
                                    ControllaLunghezzaRecord(Record, 215, "movim", CounterRecord(1))

                                    CounterRecord(1) += 1

                                    ' Second line of the same document: the same amount on the A
                                    ' side of the main cash account, with causale 00160.
                                    ContaDocumentiScadenza = 2

                                    RecordMovim(1) = FormattaStringaCPosizionali(DivisioneClienti, 16, "AN")
                                    RecordMovim(2) = FormattaStringaCPosizionali(PartitaIVADaEsportare, 11, "AN")
                                    RecordMovim(3) = FormattaStringaCPosizionali(Denominazione, 50, "AN")
                                    RecordMovim(4) = FormattaStringaCPosizionali(Mid(Year(DataIniDoc), 3, 2), 2, "NU")
                                    RecordMovim(5) = FormattaStringaCPosizionali(Mid(Year(DataIniDoc), 3, 2) & Mid(Year(DataIniDoc), 3, 2), 4, "NU")
                                    RecordMovim(6) = "P"
                                    RecordMovim(7) = "N"
                                    RecordMovim(8) = FormattaStringaCPosizionali(ContaDocumentiRegistro, 7, "NU")
                                    RecordMovim(9) = FormattaStringaCPosizionali(ContaDocumentiScadenza, 3, "NU")
                                    RecordMovim(10) = Format(DataIniDoc, "yyMMdd")
                                    RecordMovim(11) = FormattaStringaCPosizionali(ContoCassa(1), 12, "AN")
                                    RecordMovim(12) = "01"
                                    RecordMovim(13) = "01"
                                    RecordMovim(14) = "0000000"
                                    RecordMovim(15) = Protocollo
                                    RecordMovim(16) = "R"
                                    RecordMovim(17) = CentroCostoCorrispettivo
                                    RecordMovim(18) = "00160"
                                    RecordMovim(19) = "0"
                                    RecordMovim(20) = SegnoImporto
                                    RecordMovim(21) = FormattaStringaCPosizionali(ConvertiSegnoMenoInPiu(rs2.Fields(NomeCampoImporto).Value) * 100, 13, "NU")
                                    RecordMovim(22) = "A"
                                    RecordMovim(23) = Causale
                                    RecordMovim(24) = DataRegistrazione
                                    RecordMovim(25) = "       "
                                    RecordMovim(26) = " "
                                    RecordMovim(27) = "N"
                                    RecordMovim(28) = Space(20)

                                    Record = ""

                                    For ix As Integer = 1 To 28
                                        Record = Record & RecordMovim(ix)
                                    Next

                                    wFilemovim.WriteLine(Record)
                                    ControllaLunghezzaRecord(Record, 215, "movim", CounterRecord(1))

                                    CounterRecord(1) += 1

                                End If

                            End If

                        Next

                        rs2.MoveNext()

                    Loop

                    rs2.Close()

                End If

                ' Next day. ContaDocumentiRegistro and CounterRecord carry over, while the per-day
                ' values are declared again inside the loop.
                RsData.MoveNext()

            Loop

            RsData.Close()

        End If

        ' Normal end: returns without entering the error handler.
        Exit Sub


MioErrore:

        ' Any result other than "N" from GestioneERRORE resumes at the statement after the failing
        ' one. "N" stops the export and clears ProcediConEsportazione, so CreaFile builds no zip.
        If GestioneERRORE(Err.Number, Err.Description, "basExportOsra - ExportOsraNew", False) <> "N" Then
            Resume Next
        End If

        ProcediConEsportazione = False

    End Sub

    ''' <summary>
    ''' Compares a finished record's length with the layout width, 215 for movim or 169 for ivamov.
    ''' On a mismatch it logs the file name and record number. It never changes or removes the
    ''' record.
    ''' </summary>
    Private Sub ControllaLunghezzaRecord(ByVal Stringa As String, ByVal Lunghezza As Long, ByVal NomeFile As String, ByVal NRecord As Long)
        If Len(Stringa) <> Lunghezza Then
            ScriviLogErrore("Nome file: " & NomeFile & " N. record: " & CStr(NRecord) & " Errore: lunghezza record non idonea. Lunghezza prevista: " & CStr(Lunghezza) & " Lunghezza record: " & CStr(Len(Stringa)))
            ScrittoFileDIlog = True
        End If
    End Sub

    ''' <summary>
    ''' Zips everything under the BridaVex folder in TEMP, subfolders included, into NomeFileZip
    ''' with Chilkat.Zip. Each failing step shows LastErrorText, clears ProcediConEsportazione and
    ''' returns, and CreaFile checks the flag right after the call.
    ''' </summary>
    Private Sub CreaFileZip(ByVal NomeFileZip As String)

        Dim CartellaTemp As String = System.Environment.GetEnvironmentVariable("TEMP") & "\BridaVex"

        Dim success As Boolean

        Dim zip As New Chilkat.Zip()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        zip.EnableEvents = True

        'Controlla se il componente interno è LOCKED
        success = zip.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
        ' The component must be unlocked before any other zip call. A failure stops here with an
        ' information box.
        If success = False Then
            MsgBox(zip.LastErrorText, vbInformation, "Controllo:")
            ProcediConEsportazione = False
            Exit Sub
        End If

        'Create a new ZipX file:
        zip.NewZip(NomeFileZip)

        'Add all the files in the directory tree
        success = zip.AppendFiles(CartellaTemp, True)
        ' AppendFiles with True recurses into subfolders. A failure stops before WriteZipAndClose
        ' is reached.
        If success = False Then
            MsgBox(zip.LastErrorText, vbCritical, "Controllo:")
            ProcediConEsportazione = False
            Exit Sub
        End If

        'Write the ZIP or ZIPX.
        success = zip.WriteZipAndClose()

        ' The cursor is restored before the result is checked, so a final failure box shows with
        ' the normal cursor.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        If success = False Then
            MsgBox(zip.LastErrorText, vbCritical, "Controllo:")
            ProcediConEsportazione = False
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Final step after the exports. It builds S2S.zip in Destinazione when the export may proceed,
    ''' then reports the outcome.
    ''' </summary>
    Public Sub CreaFile(ByVal Destinazione As String)


        ' The zip is built only when the export passed. A zip that is not written shows no outcome
        ' message; otherwise it depends only on ScrittoFileDIlog.
        If ProcediConEsportazione = True Then

            ' Adds a trailing backslash when it is missing, for example "C:\Out" becomes
            ' "C:\Out\", so the file name can be appended directly.
            If Mid(Destinazione, Len(Destinazione), 1) <> "\" Then
                Destinazione = Destinazione & "\"
            End If

            CreaFileZip(Destinazione & "S2S.zip")
            If ProcediConEsportazione = False Then Exit Sub

        End If

        'segnalazioni errata generazione files
        If ScrittoFileDIlog = True Then
            ' Answering Yes passes the path of ErroriDiFile.txt in CartellaLocale to ApriLink.
            ' Either answer then shows the completed-with-errors message.
            If MsgBox("Si sono verificati degli errori durante la creazione dei file. Ciò potrebbe causare un errore al programma che importerà questi dati. Vuoi visualizzare gli errori?", vbQuestion + vbYesNo, "Export") = vbYes Then
                ApriLink(CartellaLocale + "\" + "ErroriDiFile.txt")
            End If
            MsgBox("Esportazione files terminata con errori.", vbExclamation, "Export")
        Else
            MsgBox("Esportazione files terminata con successo.", vbInformation, "Export")
        End If

    End Sub


    'Crea un file di log relativo agli errori e passa la variabile 
    'booleana a True così da visualizzare un messaggio di errore

    Private Sub ScriviLogErrore(ByVal Testo As String)
        ' File.AppendText creates ErroriDiFile.txt in CartellaLocale when it is absent and
        ' otherwise adds to its end.
        Dim wf As System.IO.StreamWriter

        ' Appends and closes on each call, so each message is on disk before the next step. The
        ' export windows delete the file before each export.
        wf = System.IO.File.AppendText(CartellaLocale + "\" + "ErroriDiFile.txt")

        wf.WriteLine(Testo)
        wf.Flush()
        wf.Close()

    End Sub

    ''' <summary>
    ''' Pads or cuts a value to a fixed-width field according to Tipo. AN is left-aligned text, DT
    ''' is right-aligned date digits, DA is a four-digit number, and NU is a zero-padded number of
    ''' width Lung. Numbers passed to Stringa are converted to text by the call.
    ''' </summary>
    Private Function FormattaStringaCPosizionali(ByVal Stringa As String, ByVal Lung As Integer, ByVal Tipo As String) As String

        Dim ToRet As String
        Dim Spaziatura As Integer = 0

        ToRet = ""

        Select Case Tipo

            Case "AN"

                ' AN: cuts the text to Lung and pads it with spaces on the right, for example
                ' "ABC" with Lung 5 gives "ABC  ".
                If Len(Stringa) > Lung Then
                    Stringa = Mid(Stringa, 1, Lung)
                End If

                Spaziatura = Lung - Len(Stringa)
                ToRet = Stringa & Space(Spaziatura)

                If Len(ToRet) <> Lung And Len(ToRet) = 0 Then
                    ToRet = Space(Lung)
                End If

            Case "DT"

                ' DT: a value that is not a date becomes "00000000". Slashes and dots are removed,
                ' the result is cut to eight characters and padded with spaces on the left, for
                ' example "01/02/2023" gives "01022023".
                If IsDate(Stringa) = False Then
                    Stringa = "00000000"
                End If

                Stringa = Replace(Stringa, "/", "")
                Stringa = Replace(Stringa, ".", "")

                If Len(Stringa) > 8 Then
                    Stringa = Mid(Stringa, 1, 8)
                End If

                Spaziatura = Lung - Len(Stringa)
                ToRet = Space(Spaziatura) & Stringa

                If Len(ToRet) <> Lung And Len(ToRet) = 0 Then
                    ToRet = Space(Lung)
                End If

            Case "DA"

                ' DA: a blank value counts as zero, and the width is four digits whatever Lung is,
                ' for example "7" gives "0007".
                If Trim(Stringa) = "" Then
                    Stringa = "0"
                End If

                Dim Formato As String = ""

                Dim ix As Integer

                For ix = 1 To 4
                    Formato = Formato & "0"
                Next

                ToRet = Format(CLng(Stringa), Formato)

            Case "NU"  'importo e altro

                ' NU: blank or non-numeric text counts as zero. Longer text keeps its rightmost
                ' Lung characters, for example "12345" with Lung 3 gives "345". CLng then rounds
                ' any decimals, and Format pads with zeros, for example "5" with Lung 2 gives
                ' "05". A negative value gains a leading minus and is one character wider.
                If Trim(Stringa) = "" Then
                    Stringa = "0"
                End If

                If IsNumeric(Stringa) = False Then
                    Stringa = "0"
                End If

                If Len(Stringa) > Lung Then
                    Stringa = Mid(Stringa, Len(Stringa) - Lung + 1, Lung)
                End If

                Dim Formato As String = ""

                Dim ix As Integer

                For ix = 1 To Lung
                    Formato = Formato & "0"
                Next

                ToRet = Format(CLng(Stringa), Formato)

            Case Else

                ' An unknown Tipo shows a message and returns an empty string.
                MsgBox("Casistica non prevista")

        End Select

        Return ToRet

    End Function

    ''' <summary>
    ''' Absolute value: -12.5 gives 12.5, and other values pass unchanged. Callers carry the sign in
    ''' a separate P or N field.
    ''' </summary>
    Private Function ConvertiSegnoMenoInPiu(ByVal Importo As Double) As Double

        If Importo < 0 Then
            Return Importo * -1
        End If

        Return Importo

    End Function

    ''' <summary>
    ''' Removes dots from a row's account and keeps it only if it is then six characters and
    ''' numeric; otherwise it returns ContoAzienda unchanged. For example, "70.01.05" gives
    ''' "700105", while "7001" or "70A105" gives ContoAzienda.
    ''' </summary>
    Private Function FormattaContoWKI(ByVal Conto As String, ByVal ContoAzienda As String) As String

        Dim ToRet As String

        ToRet = Replace(Conto, ".", "")

        If Len(ToRet) <> 6 Then
            ToRet = ContoAzienda
        End If

        If IsNumeric(ToRet) = False Then
            ToRet = ContoAzienda
        End If

        Return ToRet

    End Function

End Module
