' Keeps the shared state and helpers for importing daily fiscal receipt totals (corrispettivi)
' into an ADODB database, and for launching an external update program.
' CaricaCorrispettivoGiornalieroDaFileXML is the core path. It finds or creates the AZIENDE row
' for a VAT number and device through SalvaAZIENDE, optionally clears that day's earlier rows,
' then appends one CORRISPETTIVO row whose VAT code comes from RestituisciCodiceIVABpoint. Every
' query goes through the module-wide connection Base, which must be open first. Each import leaves
' the last company and device in the public PartitaIVA and IdDispositivo. Text passed to
' ScriviLogImport is appended to CartellaLocale\NfileLOG, which ApriLog later shows.
Imports ADODB
Imports System.IO

Module basModulo
    Public AmbienteDITest As Boolean = False
    Public NfileLOG As String
    Public NomeFileXmlAnt As String
    Public CartellaLocale As String
    ''' <summary>
    ''' Shared connection used by every query in this module. It is only reopened here after a
    ''' delete, so the first open must happen before any database method runs.
    ''' </summary>
    Public Base As New ADODB.Connection
    Public PartitaIVA As String
    Public PartitaIVADenominazione As String
    Public IdDispositivo As String
    Public IdDispositivoDenominazione As String
    ''' <summary>
    ''' Declared without a type, so each element is an Object. The bound 36 gives 37 slots, indexes
    ''' 0 to 36.
    ''' </summary>
    Public Dato(36)
    Public Periodo As String = ""
    ''' <summary>
    ''' Application folder with a trailing backslash, ready for file names to be appended.
    ''' </summary>
    Public strAppPath As String = My.Application.Info.DirectoryPath & "\"
    Public RisultatoRicerca As String
    Public RisultatoRicerca1 As String
    Public RisultatoRicerca2 As String
    Public RisultatoRicerca3 As String
    Public RisultatoRicerca4 As String
    Public RisultatoRicerca5 As String
    Public RisultatoRicerca6 As String
    Public RisultatoRicerca7 As String
    Public RisultatoRicerca8 As String
    Public RisultatoRicerca9 As String
    Public CartellaDtb As String
    Public ConnessioneBase As String
    ''' <summary>
    ''' Stores in the per-user VB settings (SaveSetting) where the update program lives and which
    ''' program and release is running, unless the "Priorità" setting is "0". An empty or missing
    ''' setting still writes. Nothing is launched here.
    ''' </summary>
    Public Sub LanciaLogDiAccesso()
        Dim Priorita As String
        Dim Percorso As String
        Dim CollocazioneFile As String
        Priorita = GetSetting("MondoAbacoLiveUpdate", "IMPCORXML", "Priorità", "")
        'Verifica Path
        If Priorita <> "0" Then
            CollocazioneFile = System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            ' A path already stored wins. The Program Files default is used only when none exists,
            ' and it is saved back so later reads find it.
            Percorso = GetSetting("MondoAbacoLiveUpdate", "Costanti", "PathLiveUpdate", CollocazioneFile & "\WelvaNor\MondoAbacoLiveUpdate\")
            SaveSetting("MondoAbacoLiveUpdate", "Costanti", "PathLiveUpdate", Percorso)
            SaveSetting("MondoAbacoLiveUpdate", "InfoProgramma", "NomeProgramma", "IMPCORXML")
            Dim Release As String = My.Application.Info.Version.Major & Format(My.Application.Info.Version.Minor, "000") & Format(My.Application.Info.Version.Revision, "000")
            SaveSetting("MondoAbacoLiveUpdate", "InfoProgramma", "RelProgramma", Release)
        End If
    End Sub
    ''' <summary>
    ''' Opens a file, program or URL with whatever the operating system associates with it.
    ''' </summary>
    Public Sub ApriLink(ILink As String)
        Dim myprog As New System.Diagnostics.Process
        Dim NomeFileHelp As String

        NomeFileHelp = System.Environment.GetFolderPath(Environment.SpecialFolder.System)

        ' utilizzo il metodo generale ma specifico per ogni link il path
        Try
            myprog.StartInfo.FileName = ILink '<metodo nuovo (più elegante tutto affidato a OS)
            myprog.StartInfo.Arguments = ""
            ' Shell execution is what lets a non-executable path, such as a text log, open in its
            ' associated program.
            myprog.StartInfo.UseShellExecute = True
            myprog.Start()
        Catch ex As Exception
            ' On failure the system "Open with" dialog is shown for the same path (on Linux, where
            ' Mono cannot shell-execute a file, the desktop's opener). An exception there is not
            ' caught here.
            myprog.StartInfo.FileName = If(Environment.OSVersion.Platform = PlatformID.Unix, "xdg-open", "rundll32.exe")
            ' For xdg-open the path gets forward slashes and surrounding quotes, so spaces
            ' survive. For rundll32 it is appended unquoted after the OpenAs_RunDLL entry point.
            myprog.StartInfo.Arguments = If(Environment.OSVersion.Platform = PlatformID.Unix, """" & Replace(ILink, "\", "/") & """", "shell32.dll,OpenAs_RunDLL " & ILink)
            myprog.Start()
        End Try
    End Sub
    ''' <summary>
    ''' Launches the update program when due, then stamps today's date in the _COSTANTI row with
    ''' code AGGIORNAMENTO. With Automatico True it runs at most once per calendar day; with
    ''' Automatico False, or when "Priorità" is "0", it runs every time. Any exception is shown in a
    ''' message box and not rethrown.
    ''' </summary>
    Public Sub ControlloAggiornamentoSito(ByVal Automatico As Boolean)
        Dim TabellaCostanti As New ADODB.Recordset
        Dim DaFare As Boolean = False
        Dim Priorita As String

        Priorita = GetSetting("MondoAbacoLiveUpdate", "IMPCORXML", "Priorità", "")

        Try
            'verifica automatica aggiornamento una volta al giorno--------------------------
            If Priorita = "0" Then Automatico = False
            If Automatico = True Then
                Call TabellaCostanti.Open("SELECT * FROM _COSTANTI WHERE CODICE='AGGIORNAMENTO'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                ' First ever check: the row is created with today's date and the update still
                ' runs.
                If TabellaCostanti.EOF Then
                    Call TabellaCostanti.AddNew()
                    TabellaCostanti.Fields("Codice").Value = "AGGIORNAMENTO"
                    TabellaCostanti.Fields("descrizione").Value = CStr(CDate(FormatDateTime(Now, DateFormat.ShortDate)))
                    Call TabellaCostanti.Update()
                    DaFare = True
                Else
                    'solo se ha data valida
                    If IsDate(TabellaCostanti.Fields("descrizione").Value) Then
                        If CDate(FormatDateTime(Now, DateFormat.ShortDate)) > CDate(FormatDateTime(CDate(TabellaCostanti.Fields("descrizione").Value), DateFormat.ShortDate)) Then DaFare = True
                    End If
                End If
                Call TabellaCostanti.Close()
            Else
                DaFare = True
            End If
            '------------------------------------------------------------------------
            If DaFare = True Then
                Dim Percorso As String

                Percorso = GetSetting("MondoAbacoLiveUpdate", "Costanti", "PathLiveUpdate", System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\WelvaNor\MondoAbacoLiveUpdate\")
                SaveSetting("MondoAbacoLiveUpdate", "Costanti", "PathLiveUpdate", Percorso)
                SaveSetting("MondoAbacoLiveUpdate", "InfoProgramma", "NomeProgramma", "IMPCORXML")
                Dim Release As String = My.Application.Info.Version.Major & Format(My.Application.Info.Version.Minor, "000") & Format(My.Application.Info.Version.Revision, "000")
                SaveSetting("MondoAbacoLiveUpdate", "InfoProgramma", "RelProgramma", Release)

                ' The updater is started only if the executable exists. A missing file skips it
                ' without error, and the date is still stamped below.
                If IO.File.Exists(Percorso & "MondoAbacoLiveUpdate.exe") Then ApriLink(Percorso & "MondoAbacoLiveUpdate.exe")

                Call TabellaCostanti.Open("SELECT * FROM _COSTANTI WHERE CODICE='AGGIORNAMENTO'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                ' Only an existing row is updated, so in forced mode with no row yet, no date is
                ' stored.
                If Not TabellaCostanti.EOF Then
                    TabellaCostanti.Fields("Codice").Value = "AGGIORNAMENTO"
                    TabellaCostanti.Fields("descrizione").Value = CStr(CDate(FormatDateTime(Now, DateFormat.ShortDate)))
                    Call TabellaCostanti.Update()
                End If
                Call TabellaCostanti.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Controllo:")
        End Try
    End Sub
    ''' <summary>
    ''' "X" for True and an empty string for False, the pair that DaXABoolean reads back.
    ''' </summary>
    Function DaBooleanAX(ByVal Valore As Boolean) As String
        If Valore = True Then
            DaBooleanAX = "X"
        Else
            DaBooleanAX = ""
        End If
    End Function
    ''' <summary>
    ''' Only an exact uppercase "X" is True; "x", " X" or any other text gives False.
    ''' </summary>
    Function DaXABoolean(ByVal Valore As String) As Boolean
        If Valore = "X" Then
            DaXABoolean = True
        Else
            DaXABoolean = False
        End If
    End Function
    ''' <summary>
    ''' Wraps a formatted date in # delimiters, the date literal form of the Jet SQL used by the
    ''' queries here. The default month-first pattern is the order in which Jet reads such literals.
    ''' </summary>
    Public Function DQ(ByVal DataVB As Date, Optional ByVal Formato As String = "MM/dd/yyyy") As String
        DQ = "#" & Format(DataVB, Formato) & "#"
    End Function
    Public Function VersioneDemo() As Boolean
        ' FUNZIONE CHE IMPOSTA IL DEMO O MENO DEL SOFTWARE
        VersioneDemo = True
    End Function
    ''' <summary>
    ''' Inserts or overwrites the AZIENDE row keyed by PartitaIVA plus IdDispositivo, setting every
    ''' column from the arguments. When AziendaTipo is True, the row also becomes the flagged
    ''' template that CaricaCorrispettivoGiornalieroDaFileXML copies accounts from.
    ''' </summary>
    Public Sub SalvaAZIENDE(ByVal CodiceFiscale As String, ByVal PartitaIVA As String, ByVal IdDispositivo As String, ByVal Denominazione As String, ByVal LuogoDispositivo As String, ByVal CentroCosto As String, ByVal NRegistro As Integer, ByVal ABACO As Boolean, ByVal GESTIONALE As Boolean, ByVal PARCELLAZIONE As Boolean, ByVal BPOINT As Boolean, ByVal ContoIVA As String, ByVal ContoRicavo1 As String, ByVal ContoCassa1 As String, ByVal ContoRicavo2 As String, ByVal ContoCassa2 As String, ByVal ContoRicavo3 As String, ByVal ContoCassa3 As String, ByVal ContoRicavo4 As String, ByVal ContoCassa4 As String, ByVal ContoRicavo5 As String, ByVal ContoCassa5 As String, ByVal AziendaTipo As Boolean, Semplificata As Boolean, Trimestrale As Boolean)
        On Error GoTo Errore

        Dim Tabella As ADODB.Recordset
        Dim Tabella1 As ADODB.Recordset
        ' Clears the flag on the first row that already has it before the new one is saved; only
        ' that first row is changed.
        If AziendaTipo = True Then
            Tabella1 = New ADODB.Recordset
            Call Tabella1.Open("SELECT * FROM AZIENDE WHERE AziendaTipo<>0", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If Not Tabella1.EOF Then
                Tabella1.Fields("AziendaTipo").Value = False
                Tabella1.Update()
            End If
            Call Tabella1.Close()
        End If
        Tabella = New ADODB.Recordset
        ' Single quotes are doubled so names with apostrophes stay inside the SQL string literal.
        Call Tabella.Open("SELECT * FROM AZIENDE WHERE PartitaIVA= '" & Replace(PartitaIVA, "'", "''") & "' AND IdDispositivo='" & Replace(IdDispositivo, "'", "''") & "'", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        ' No match means a new record; otherwise the first match is overwritten in place.
        If Tabella.EOF Then
            Call Tabella.AddNew()
        End If
        Tabella.Fields("CodiceFiscale").Value = CodiceFiscale
        Tabella.Fields("PartitaIVA").Value = PartitaIVA
        Tabella.Fields("IdDispositivo").Value = IdDispositivo
        Tabella.Fields("LuogoDispositivo").Value = LuogoDispositivo
        Tabella.Fields("Denominazione").Value = Denominazione
        Tabella.Fields("CentroCosto").Value = CentroCosto
        Tabella.Fields("NRegistro").Value = NRegistro
        Tabella.Fields("ABACO").Value = ABACO
        Tabella.Fields("GESTIONALE").Value = GESTIONALE
        Tabella.Fields("PARCELLAZIONE").Value = PARCELLAZIONE
        Tabella.Fields("BPOINT").Value = BPOINT
        Tabella.Fields("ContoIVA").Value = ContoIVA
        Tabella.Fields("ContoRicavo1").Value = ContoRicavo1
        Tabella.Fields("ContoCassa1").Value = ContoCassa1
        Tabella.Fields("ContoRicavo2").Value = ContoRicavo2
        Tabella.Fields("ContoCassa2").Value = ContoCassa2
        Tabella.Fields("ContoRicavo3").Value = ContoRicavo3
        Tabella.Fields("ContoCassa3").Value = ContoCassa3
        Tabella.Fields("ContoRicavo4").Value = ContoRicavo4
        Tabella.Fields("ContoCassa4").Value = ContoCassa4
        Tabella.Fields("ContoRicavo5").Value = ContoRicavo5
        Tabella.Fields("ContoCassa5").Value = ContoCassa5
        Tabella.Fields("AziendaTipo").Value = AziendaTipo
        Tabella.Fields("Semplificata").Value = Semplificata
        Tabella.Fields("Trimestrale").Value = Trimestrale

        Tabella.Update()
        Tabella.Close()
        Exit Sub
Errore:
        ' GestioneERRORE decides what happens next. Any answer other than "N" resumes at the
        ' statement after the failing one, while "N" reaches End and terminates the whole program.
        If GestioneERRORE(Err.Number, Err.Description, "SalvaAZIENDE", False) <> "N" Then Resume Next
        End
    End Sub
    ''' <summary>
    ''' Shows the log if its file exists and otherwise reports success. Only existence is checked,
    ''' so a file left from an earlier run also counts as errors.
    ''' </summary>
    Public Sub ApriLog()
        Dim NFile As String
        Dim NomeFile As String
        Try
            'apre e stampa il file log
            NomeFile = CartellaLocale & "\" & NfileLOG
            If File.Exists(NomeFile) Then
                MsgBox("Attenzione, verrà visualizzato un file di log con l'elenco degli errori riscontrati", MsgBoxStyle.Information, "Controllo:")
                ApriLink(NomeFile)
            Else
                MsgBox("Controllo superato", MsgBoxStyle.Information, "Controllo:")
            End If
        Catch ex As Exception
            GestioneERRORE(0, ex.Message, "ApriLog", False)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Appends SS as one line; AppendText creates the file when it is missing. The writer is
    ''' flushed and closed on every call so each line is on disk before returning, and a write
    ''' failure goes to GestioneERRORE instead of the caller.
    ''' </summary>
    Public Sub ScriviLogImport(SS As String)
        Try
            'scrive Errori in LOG
            Dim objWriterT As StreamWriter
            Dim NomeFile As String
            NomeFile = CartellaLocale & "\" & NfileLOG
            objWriterT = File.AppendText(NomeFile)
            objWriterT.WriteLine(SS)
            objWriterT.Flush()
            objWriterT.Close()
        Catch ex As Exception
            GestioneERRORE(0, ex.Message, "ScriviLogImport", False)
            Exit Sub
        End Try
    End Sub
    Public Function FmtSQLPar(ByVal Par As String) As String
        Dim I As Integer

        ' The bound is taken once: twice the length still reaches the last quote once all are doubled.
        For I = 1 To Len(Par) * 2
            If Mid(Par, I, 1) = "'" Then
                Par = Left(Par, I) & "'" & Mid(Par, I + 1)
                I = I + 1
            End If
        Next
        FmtSQLPar = Par
    End Function
    ''' <summary>
    ''' Stores one VAT-rate line of a day's receipts for a company and device. An unknown company
    ''' and device pair is first created in AZIENDE with placeholder names, taking accounts and
    ''' regime flags from the template row (AziendaTipo set) when one exists. The whole taxable
    ''' amount goes to revenue slot 1, cash to cash slot 1 and electronic payments to cash slot 2.
    ''' </summary>
    Public Sub CaricaCorrispettivoGiornalieroDaFileXML(ByVal PartitaIVAAzienda As String, ByVal IdDispositivoAzienda As String, ByVal IDFile As String, ByVal DataGiorno As Date, ByVal Imponibile As Decimal, ByVal Imposta As Decimal, ByVal Aliquota As Decimal, ByVal Natura As String, ByVal RiferimentoNormativo As String, ByVal PagatoContanti As Decimal, ByVal PagatoElettronico As Decimal)
        On Error GoTo Errore

        ' With a zero total, no AZIENDE row is created and nothing is written.
        If Imponibile + Imposta <> 0 Then
            Dim RsAziende As ADODB.Recordset
            Dim ContoCassa(5) As String
            Dim ContoRicavo(5) As String
            Dim CentroCosto As String = ""
            Dim DataGiornoDB As Date
            Dim DataSuccessivoDB As Date
            Dim Cont As Integer
            For Cont = 1 To 5
                ContoCassa(Cont) = ""
                ContoRicavo(Cont) = ""
            Next

            RsAziende = New ADODB.Recordset
            Call RsAziende.Open("SELECT * FROM AZIENDE WHERE PartitaIVA='" & Replace(PartitaIVAAzienda, "'", "''") & "' AND IdDispositivo='" & Replace(IdDispositivoAzienda, "'", "''") & "'", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
            If RsAziende.EOF Then
                Dim Rsx As ADODB.Recordset
                Dim ContoIva As String
                Dim ABACO1 As Boolean
                Dim GESTIONALE1 As Boolean
                Dim PARCELLAZIONE1 As Boolean
                Dim BPOINT1 As Boolean
                Dim Semplificata1 As Boolean
                Dim Trimestrale1 As Boolean

                Rsx = New ADODB.Recordset
                ' The flagged template row supplies default accounts for a company seen for the
                ' first time.
                Call Rsx.Open("SELECT * FROM AZIENDE WHERE AziendaTipo<>0", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
                'completa tabella azienda
                If Rsx.EOF Then
                    Semplificata1 = True
                    Trimestrale1 = False
                    ' With no template, accounts stay blank, the regime defaults to Semplificata
                    ' True and Trimestrale False, and BPOINT is set True.
                    Call SalvaAZIENDE("", PartitaIVAAzienda, IdDispositivoAzienda, "*** NUOVA AZIENDA IMPORTATA ***", "*** NUOVO DISPOSITIVO IMPORTATO ***", "", 1, False, False, False, True, "", "", "", "", "", "", "", "", "", "", "", False, Semplificata1, Trimestrale1)
                Else
                    ContoIva = ""

                    ABACO1 = True
                    GESTIONALE1 = False
                    PARCELLAZIONE1 = False
                    BPOINT1 = False
                    Semplificata1 = True
                    Trimestrale1 = False
                    If Not IsDBNull(Rsx.Fields("ContoIVA").Value) Then ContoIva = Rsx.Fields("ContoIVA").Value
                    If Not IsDBNull(Rsx.Fields("ContoRicavo1").Value) Then ContoRicavo(1) = Rsx.Fields("ContoRicavo1").Value
                    If Not IsDBNull(Rsx.Fields("ContoCassa1").Value) Then ContoCassa(1) = Rsx.Fields("ContoCassa1").Value
                    If Not IsDBNull(Rsx.Fields("ContoRicavo2").Value) Then ContoRicavo(2) = Rsx.Fields("ContoRicavo2").Value
                    If Not IsDBNull(Rsx.Fields("ContoCassa2").Value) Then ContoCassa(2) = Rsx.Fields("ContoCassa2").Value
                    If Not IsDBNull(Rsx.Fields("ContoRicavo3").Value) Then ContoRicavo(3) = Rsx.Fields("ContoRicavo3").Value
                    If Not IsDBNull(Rsx.Fields("ContoCassa3").Value) Then ContoCassa(3) = Rsx.Fields("ContoCassa3").Value
                    If Not IsDBNull(Rsx.Fields("ContoRicavo4").Value) Then ContoRicavo(4) = Rsx.Fields("ContoRicavo4").Value
                    If Not IsDBNull(Rsx.Fields("ContoCassa4").Value) Then ContoCassa(4) = Rsx.Fields("ContoCassa4").Value
                    If Not IsDBNull(Rsx.Fields("ContoRicavo5").Value) Then ContoRicavo(5) = Rsx.Fields("ContoRicavo5").Value
                    If Not IsDBNull(Rsx.Fields("ContoCassa5").Value) Then ContoCassa(5) = Rsx.Fields("ContoCassa5").Value

                    'SEMPLIFICATA
                    If Not IsDBNull(Rsx.Fields("Semplificata").Value) Then Semplificata1 = Rsx.Fields("Semplificata").Value
                    'TRIMESRE-MESE
                    If Not IsDBNull(Rsx.Fields("Trimestrale").Value) Then Trimestrale1 = Rsx.Fields("Trimestrale").Value

                    ' The same template values fill ContoRicavo and ContoCassa, so the receipt row
                    ' below uses them too. CentroCosto stays empty for a new company.
                    Call SalvaAZIENDE("", PartitaIVAAzienda, IdDispositivoAzienda, "*** NUOVA AZIENDA IMPORTATA ***", "*** NUOVO DISPOSITIVO IMPORTATO ***", "", 1, False, False, False, True, ContoIva, ContoRicavo(1), ContoCassa(1), ContoRicavo(2), ContoCassa(2), ContoRicavo(3), ContoCassa(3), ContoRicavo(4), ContoCassa(4), ContoRicavo(5), ContoCassa(5), False, Semplificata1, Trimestrale1)
                End If
                Rsx.Close()
                ' Both branches set the public PartitaIVA and IdDispositivo, which the delete and
                ' insert below read instead of the parameters.
                PartitaIVA = PartitaIVAAzienda
                IdDispositivo = IdDispositivoAzienda
            Else
                PartitaIVA = PartitaIVAAzienda
                IdDispositivo = IdDispositivoAzienda
                If Not IsDBNull(RsAziende.Fields("ContoRicavo1").Value) Then ContoRicavo(1) = RsAziende.Fields("ContoRicavo1").Value
                If Not IsDBNull(RsAziende.Fields("ContoCassa1").Value) Then ContoCassa(1) = RsAziende.Fields("ContoCassa1").Value
                If Not IsDBNull(RsAziende.Fields("ContoRicavo2").Value) Then ContoRicavo(2) = RsAziende.Fields("ContoRicavo2").Value
                If Not IsDBNull(RsAziende.Fields("ContoCassa2").Value) Then ContoCassa(2) = RsAziende.Fields("ContoCassa2").Value
                If Not IsDBNull(RsAziende.Fields("ContoRicavo3").Value) Then ContoRicavo(3) = RsAziende.Fields("ContoRicavo3").Value
                If Not IsDBNull(RsAziende.Fields("ContoCassa3").Value) Then ContoCassa(3) = RsAziende.Fields("ContoCassa3").Value
                If Not IsDBNull(RsAziende.Fields("ContoRicavo4").Value) Then ContoRicavo(4) = RsAziende.Fields("ContoRicavo4").Value
                If Not IsDBNull(RsAziende.Fields("ContoCassa4").Value) Then ContoCassa(4) = RsAziende.Fields("ContoCassa4").Value
                If Not IsDBNull(RsAziende.Fields("ContoRicavo5").Value) Then ContoRicavo(5) = RsAziende.Fields("ContoRicavo5").Value
                If Not IsDBNull(RsAziende.Fields("ContoCassa5").Value) Then ContoCassa(5) = RsAziende.Fields("ContoCassa5").Value
                If Not IsDBNull(RsAziende.Fields("CentroCosto").Value) Then CentroCosto = RsAziende.Fields("CentroCosto").Value
            End If
            Call RsAziende.Close()

            ' Going through the short-date text drops the time, so DataGiorno is midnight and
            ' DataSuccessivoDB is midnight of the next day. The delete then covers the half-open
            ' range from the day up to the next day.
            DataGiorno = CDate(FormatDateTime(DataGiorno, DateFormat.ShortDate))
            DataGiornoDB = CDate(FormatDateTime(DataGiorno, DateFormat.ShortDate))
            DataSuccessivoDB = CDate(FormatDateTime(DateAdd("d", 1, DataGiorno), DateFormat.ShortDate))


            ' CancellaGiorno is a shared flag. When it is True, rows already stored for this
            ' company, device, day and IDFile are deleted once. Resetting it keeps later lines of
            ' the same import from deleting the ones just added. Base is then closed and reopened
            ' with its stored connection string.
            If CancellaGiorno = True Then
                Call Base.Execute("DELETE * FROM CORRISPETTIVO WHERE PartitaIVA='" & Replace(PartitaIVA, "'", "''") & "' AND IdDispositivo='" & Replace(IdDispositivo, "'", "''") & "' AND Giorno>=" & DQ(DataGiornoDB, "MM/dd/yyyy") & " AND Giorno<" & DQ(DataSuccessivoDB, "MM/dd/yyyy") & " AND IDFile='" & Replace(IDFile, "'", "''") & "'")
                CancellaGiorno = False
                Base.Close()
                Base.Open()
            End If

            'Carica Riga Corrispettivo
            Dim RsCorrisp As ADODB.Recordset

            ' Cash absorbs any difference and the electronic amount is kept as given. Imponibile
            ' 100, imposta 22, electronic 50 and cash 60 give cash 122 − 50 = 72.
            If PagatoContanti + PagatoElettronico <> Imponibile + Imposta Then
                PagatoContanti = (Imponibile + Imposta) - PagatoElettronico
            End If

            RsCorrisp = New ADODB.Recordset
            ' The recordset is opened only to append a row; the WHERE clause limits what is
            ' loaded.
            Call RsCorrisp.Open("SELECT * FROM CORRISPETTIVO WHERE PartitaIVA='" & Replace(PartitaIVA, "'", "''") & "' AND IdDispositivo='" & Replace(IdDispositivo, "'", "''") & "'", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
            Call RsCorrisp.AddNew()
            RsCorrisp.Fields("PartitaIVA").Value = PartitaIVA
            RsCorrisp.Fields("IdDispositivo").Value = IdDispositivo
            RsCorrisp.Fields("IDFile").Value = IDFile
            RsCorrisp.Fields("CentroCosto").Value = CentroCosto
            RsCorrisp.Fields("Giorno").Value = DataGiorno
            RsCorrisp.Fields("Imponibile").Value = Imponibile
            RsCorrisp.Fields("Imposta").Value = Imposta
            RsCorrisp.Fields("Totale").Value = Imponibile + Imposta
            RsCorrisp.Fields("Aliquota").Value = Aliquota
            RsCorrisp.Fields("Natura").Value = Natura
            RsCorrisp.Fields("RiferimentoNormativo").Value = RiferimentoNormativo
            ' CodiceIVA comes from the rate-and-nature lookup, not directly from the input.
            RsCorrisp.Fields("CodiceIVA").Value = RestituisciCodiceIVABpoint(Aliquota, Natura)

            ' Slots 3 to 5 get their account codes but always zero amounts; the slot 2 revenue is
            ' also zero.
            RsCorrisp.Fields("Ricavo1").Value = ContoRicavo(1)
            RsCorrisp.Fields("ImportoRicavo1").Value = Imponibile
            RsCorrisp.Fields("Cassa1").Value = ContoCassa(1)
            RsCorrisp.Fields("ImportoCassa1").Value = PagatoContanti

            RsCorrisp.Fields("Ricavo2").Value = ContoRicavo(2)
            RsCorrisp.Fields("ImportoRicavo2").Value = 0
            RsCorrisp.Fields("Cassa2").Value = ContoCassa(2)
            RsCorrisp.Fields("ImportoCassa2").Value = PagatoElettronico

            RsCorrisp.Fields("Ricavo3").Value = ContoRicavo(3)
            RsCorrisp.Fields("ImportoRicavo3").Value = 0
            RsCorrisp.Fields("Cassa3").Value = ContoCassa(3)
            RsCorrisp.Fields("ImportoCassa3").Value = 0

            RsCorrisp.Fields("Ricavo4").Value = ContoRicavo(4)
            RsCorrisp.Fields("ImportoRicavo4").Value = 0
            RsCorrisp.Fields("Cassa4").Value = ContoCassa(4)
            RsCorrisp.Fields("ImportoCassa4").Value = 0

            RsCorrisp.Fields("Ricavo5").Value = ContoRicavo(5)
            RsCorrisp.Fields("ImportoRicavo5").Value = 0
            RsCorrisp.Fields("Cassa5").Value = ContoCassa(5)
            RsCorrisp.Fields("ImportoCassa5").Value = 0
            RsCorrisp.Fields("Modificato").Value = False
            Call RsCorrisp.Update()
            RsCorrisp.Close()

        End If

        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, "CaricaCorrispettivoGiornalieroDaFileXML", False) <> "N" Then Resume Next
        End
    End Sub
    ''' <summary>
    ''' Returns the Codice of the CODICIIVABPOINT row marked Prevalente for this rate and nature.
    ''' Without a match it returns the rate as text, or an empty string when the rate is zero. Rate
    ''' 22 with no row gives "22"; rate 0 with no row gives "".
    ''' </summary>
    Function RestituisciCodiceIVABpoint(ByVal Aliquota As Decimal, ByVal Natura As String) As String
        Dim RsCodiciIVA As ADODB.Recordset
        Dim Percentuale As String

        Percentuale = ""
        If Aliquota <> 0 Then
            ' The Decimal becomes text in the current culture, so 22.5 may read "22,5" here.
            Percentuale = Aliquota
        End If

        RsCodiciIVA = New ADODB.Recordset
        ' ItaToAng turns a comma decimal into a period so the rate is a valid SQL number, and
        ' Natura is quote-escaped.
        Call RsCodiciIVA.Open("SELECT * FROM CODICIIVABPOINT WHERE P=" & ItaToAng(Aliquota) & " AND Natura='" & Replace(Natura, "'", "''") & "' AND Prevalente<>0", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
        If Not RsCodiciIVA.EOF Then
            If Not IsDBNull(RsCodiciIVA.Fields("Codice").Value) Then
                Percentuale = RsCodiciIVA.Fields("Codice").Value
            End If
        End If
        Call RsCodiciIVA.Close()
        RestituisciCodiceIVABpoint = Percentuale
    End Function
    ''' <summary>
    ''' Runs one of two imports named by Caso while the form is disabled. The form is re-enabled
    ''' after success or a caught error, and any other Caso does nothing.
    ''' </summary>
    Public Sub ImportDaXmlForm(ByVal Caso As String, ByVal FormP As Form)
        Try
            FormP.Enabled = False
            Select Case Caso
                Case "Importa cartella"
                    Try
                        ' An empty path is passed for a folder import.
                        Call ImportazioneFatture(FormP, "")
                    Catch ex As Exception
                        GestioneERRORE(0, ex.Message, "ImportDaXml", False)
                    End Try
                Case "Importa singolo file"
                    Dim Esito As Boolean = False
                    Dim PathXML As String
                    ' Starts the dialog in the last folder saved under "UltimaPath"; this method
                    ' only reads that setting.
                    PathXML = GetSetting("IMPCORXML", "Costanti", "UltimaPath", "")
                    Dim VBSelectFile As New OpenFileDialog
                    If Len(PathXML) > 0 Then VBSelectFile.InitialDirectory = PathXML
                    VBSelectFile.Filter = "File xml|*.xml|File zip|*.zip"
                    ' A cancelled dialog imports nothing.
                    If VBSelectFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim estensionefile As String = Path.GetExtension(VBSelectFile.FileName)
                        ' The extension test ignores case. A .zip file is extracted and its folder
                        ' imported as in a folder import; any other file goes to ImportaFileXml
                        ' and the outcome is shown.
                        If LCase(estensionefile) = ".zip" Then
                            Dim pathDEDO As String = EstraiFileZIP(FormP, VBSelectFile.FileName)
                            ImportazioneFatture(FormP, pathDEDO)
                        Else
                            Esito = ImportaFileXml(VBSelectFile.FileName)
                            If Esito = True Then
                                MsgBox("Importazione terminata", MsgBoxStyle.Information, "Controllo:")
                            Else
                                MsgBox("Importazione terminata con errori", MsgBoxStyle.Information, "Controllo:")
                            End If
                        End If

                    End If
            End Select
            FormP.Enabled = True
        Catch ex As Exception
            GestioneERRORE(0, ex.Message, "import da xml", False)
            FormP.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Replaces every comma with a period, so "22,5" becomes "22.5"; text without commas comes back
    ''' unchanged.
    ''' </summary>
    Function ItaToAng(Val As String) As String

        If InStr(1, Val, ",") <> 0 Then
            Val = Replace(Val, ",", ".")
        End If

        ItaToAng = Val

    End Function
End Module
