' Imports daily receipt XML files from a folder. ImportazioneFatture walks the folder's top-level
' files and passes each .xml to ImportaFileXml, either directly or after a .zip is extracted into
' %TEMP%\IMPCORXML; it counts the successes and collects the failing names, which are then written
' with ScriviLogImport. ImportaFileXml checks that the file deserializes, reads header values
' through the Trova functions and hands one row per Riepilogo to
' CaricaCorrispettivoGiornalieroDaFileXML. The shared zip object raises OnPercentDone, which
' advances the shared frmA, so frmA must be created before each unzip. EstraiFileZIP extracts one
' archive into a new temp folder and returns its path.
Imports System.IO
Imports Chilkat
Imports System.Xml
Imports System.Xml.Xsl
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports ADODB
Imports System.Data
Imports System.Data.SqlClient

Module basImportatore
    ''' <summary>
    ''' Progress form shared by the .zip branch, EstraiFileZIP and zip_OnPercentDone; a new one is
    ''' created for each archive.
    ''' </summary>
    Private frmA As frmImportZip
    ''' <summary>
    ''' A single Chilkat.Zip serves the whole module, so settings such as OverwriteExisting stay on
    ''' it between calls.
    ''' </summary>
    Private WithEvents zip As New Chilkat.Zip
    ''' <summary>
    ''' Number of XML files imported by the current ImportazioneFatture run; it is reset at the
    ''' start of each run and shown in the final message.
    ''' </summary>
    Dim ContaFatture As Long = 0
    ''' <summary>
    ''' ImportaFileXml sets it back to True before loading each file's rows.
    ''' </summary>
    Public CancellaGiorno As Boolean = True

    ''' <summary>
    ''' Imports every .xml and .zip file in CartellaDaImportare. When that argument is empty the
    ''' folder is asked for, and cancelling the dialog ends the run with no message.
    ''' </summary>
    Public Sub ImportazioneFatture(ByVal FormPadre As Object, ByVal CartellaDaImportare As String)
        Try
            ContaFatture = 0
            'CARICO L'ULTIMO PERCORSO DI IMPORTAZIONE UTILIZZATO X PROPONELO ALL'UTNETE
            Dim RegPath As String = GetSetting("IMPCORXML", "Costanti", "UltimaPath", "")
            '
            Dim CartellaDestinazione As FolderBrowserDialog
            ' Prendo il nome della Directory TEMP di Windows
            Dim TempProgramma As String = Environment.GetEnvironmentVariable("TEMP")
            Dim Cartella As String = TempProgramma & "\IMPCORXML\"
            'PRELEVO ZIP
            Dim risposta As Boolean
            Dim success As Boolean
            Dim NV As Integer 'INDICE X EVENTUALE NUOVA VERSIONE
            Dim ImportOK As Boolean = True
            Dim UsaTemp As Boolean = False
            Dim ub As SqlBulkCopy
            ' The log name is built from unpadded time parts: millisecond 5, second 7, minute 3
            ' and hour 14 start the name with "57314", followed by year, month and day. An older
            ' file with the same name is deleted, and a failure to delete it is ignored.
            NfileLOG = Now.Millisecond & Now.Second & Now.Minute & Now.Hour & Now.Year & Now.Month & Now.Day & ".txt"
            If File.Exists(CartellaLocale & NfileLOG) Then
                Try
                    File.Delete(CartellaLocale & NfileLOG)
                Catch ex As Exception
                End Try
            End If
            CartellaDestinazione = New FolderBrowserDialog
            CartellaDestinazione.ShowNewFolderButton = False
            CartellaDestinazione.Description = "Selezionare cartella"
            ' A stored path that the dialog rejects is ignored, so the import can still start.
            If Len(RegPath) > 0 Then
                Try
                    CartellaDestinazione.SelectedPath = RegPath
                Catch ex As Exception

                End Try
            End If
            If Len(CartellaDaImportare) = 0 Then
                If CartellaDestinazione.ShowDialog = DialogResult.OK Then
                    CartellaDaImportare = CartellaDestinazione.SelectedPath
                Else
                    Exit Sub
                End If
            End If
            Dim DT As New DataTable
            DT.Columns.Add("NomeFile", Type.GetType("System.String"))

            ' The maximum is five above the file count, because only .xml and .zip files advance
            ' the bar, one step each.
            Dim NumeroFilesDaImportare As Long = My.Computer.FileSystem.GetFiles(CartellaDaImportare).Count + 5
            Dim EsitoImportaFileXml As Boolean
            Dim frmI As New frmImportBS
            frmI.Pbar.Maximum = NumeroFilesDaImportare
            frmI.Show(FormPadre)
            ' Setting TopMost and then clearing it brings the form to the front without keeping it
            ' above other windows.
            frmI.TopMost = True
            frmI.TopMost = False
            ' GetFiles is not recursive; files with other extensions are skipped and are not
            ' reported.
            For Each NomeFileDaImportare As String In My.Computer.FileSystem.GetFiles(CartellaDaImportare)
                Select Case LCase(Path.GetExtension(NomeFileDaImportare))
                    Case ".xml" 'FILE XML INVIATO DAL PRODUTTORE
                        EsitoImportaFileXml = ImportaFileXml(NomeFileDaImportare)
                        If EsitoImportaFileXml Then
                            ContaFatture += 1
                        Else
                            ' A failed file is listed by name only, for the log written after the
                            ' loop.
                            Dim RwT As DataRow = DT.Rows.Add
                            RwT.BeginEdit()
                            RwT(0) = Path.GetFileName(NomeFileDaImportare)
                            RwT.EndEdit()
                        End If
                        ' Going past Maximum throws; the error is swallowed, so the bar simply
                        ' stops growing.
                        Try
                            frmI.Pbar.Value = frmI.Pbar.Value + 1
                        Catch ex As Exception
                        End Try
                    Case ".zip" 'FILE ZIP CON DENTRO FILE XML. ESTRAGGO ED IMPORTO.
                        Try
                            frmI.Pbar.Value = frmI.Pbar.Value + 1
                        Catch ex As Exception
                        End Try
                        frmA = New frmImportZip
                        frmA.Pbar.Maximum = 100
                        frmA.Show(FormPadre)
                        frmA.TopMost = True
                        frmA.TopMost = False
                        ' The temp folder is fixed, so it is emptied before each archive;
                        ' otherwise XML files from the previous archive would be imported again.
                        If Directory.Exists(Cartella) Then
                            My.Computer.FileSystem.DeleteDirectory(Cartella, FileIO.DeleteDirectoryOption.DeleteAllContents)
                        End If
                        If Directory.Exists(Cartella) = False Then
                            System.IO.Directory.CreateDirectory(Cartella)
                        End If
                        Dim Filesdacancellare As String()
                        If Directory.Exists(Cartella) Then
                            Filesdacancellare = System.IO.Directory.GetFiles(Cartella)
                            frmA.Pbar.Maximum = Filesdacancellare.Count + 2
                            For a As Integer = 0 To Filesdacancellare.Count - 1
                                If Path.GetExtension(Filesdacancellare(a)) = ".xml" Then
                                    File.Delete(Filesdacancellare(a))
                                End If
                                Try
                                    frmA.Pbar.Value = frmA.Pbar.Value + 1
                                    frmA.Pbar.Refresh()
                                    frmA.Refresh()
                                Catch ex As Exception
                                End Try
                            Next
                        End If

                        ' Leaves room for the OnPercentDone steps raised while unzipping.
                        frmA.Pbar.Maximum = 100

                        'ESTRAGGO ZIP
                        Directory.CreateDirectory(Cartella)
                        'IMPOSTO IL COMPONENT DELLO ZIP
                        zip.EnableEvents = True
                        ' Any failure in unlocking, opening or unzipping is shown and the import
                        ' goes on with the next file.
                        success = zip.UnlockComponent("CHILKAT-UNLOCK-CODE")
                        ' The unlock is repeated for every archive. Continue For moves on to the
                        ' next file of the folder, and this archive is not added to the list of
                        ' failed files.
                        If success <> True Then
                            MsgBox(zip.LastErrorText, MsgBoxStyle.Information, "Controllo:")
                            frmA.Close()
                            Continue For
                        End If
                        'Hai verificato dov'è lo zip?
                        risposta = zip.OpenZip(NomeFileDaImportare)
                        If risposta <> True Then
                            MsgBox(zip.LastErrorText, MsgBoxStyle.Critical, "Controllo:")
                            frmA.Close()
                            Continue For
                        End If
                        Dim numFilesUnzipped As Integer
                        ' Unzip returns the number of extracted files, or -1 on failure.
                        numFilesUnzipped = zip.Unzip(Cartella)
                        If numFilesUnzipped = -1 Then
                            MsgBox(zip.LastErrorText, MsgBoxStyle.Information, "Controllo:")
                            frmA.Close()
                            Continue For
                        End If
                        ' The list is read again after extraction, so it now holds the archive's
                        ' files.
                        Filesdacancellare = System.IO.Directory.GetFiles(Cartella)
                        frmA.Pbar.Maximum = Filesdacancellare.Count + 2

                        Try
                            frmA.Pbar.Value = frmA.Pbar.Minimum
                            frmA.Pbar.Refresh()
                        Catch ex As Exception
                        End Try

                        ' GetFiles is not recursive, so only .xml files at the top level of the
                        ' archive are imported. The extension is lowercased, so ".XML" counts too.
                        For a As Integer = 0 To Filesdacancellare.Count - 1
                            If LCase(Path.GetExtension(Filesdacancellare(a))) = ".xml" Then
                                EsitoImportaFileXml = ImportaFileXml(Filesdacancellare(a))
                                If EsitoImportaFileXml Then
                                    ContaFatture += 1
                                Else
                                    Dim RwT As DataRow = DT.Rows.Add
                                    RwT.BeginEdit()
                                    ' The name recorded is the archive's, not the inner XML
                                    ' file's, so an archive with two failing files is listed
                                    ' twice.
                                    RwT(0) = Path.GetFileName(NomeFileDaImportare)
                                    RwT.EndEdit()
                                End If

                                Try
                                    frmA.Pbar.Value = frmA.Pbar.Value + 1
                                    frmA.Pbar.Refresh()
                                    frmA.Refresh()
                                Catch ex As Exception
                                End Try

                            End If
                        Next
                        Try
                            frmA.Close()
                            frmA.Dispose()
                        Catch ex As Exception
                        End Try
                End Select
            Next

            Try
                frmI.Close()
                frmI.Dispose()
            Catch ex As Exception

            End Try
            ' When the folder came in as an argument, SelectedPath still holds the preloaded
            ' RegPath, which is saved back.
            If Len(CartellaDestinazione.SelectedPath) > 0 Then
                SaveSetting("IMPCORXML", "Costanti", "UltimaPath", CartellaDestinazione.SelectedPath)
            End If
            ' ContaFatture counts files, not the rows each file may produce.
            MsgBox("Import terminato. Sono stati importati nr. " & ContaFatture & " documenti.", MsgBoxStyle.Information, "Controllo:")
            Base.Close()
            Base.Open()
            ' Failed names are written and ApriLog is called only when at least one file failed.
            If DT.Rows.Count > 0 Then
                ScriviLogImport("Elenco file non importati:")
                For I As Integer = 0 To DT.Rows.Count - 1
                    ScriviLogImport(DT.Rows(I)(0))
                Next
                ApriLog()
            End If
        Catch ex As Exception
            ' Any unhandled exception ends the whole run here, with no summary message and no log
            ' of failed files.
            Call GestioneERRORE(0, ex.Message, "ImportazioneFatture")
        End Try

        ' Runs on both the normal and the error path. frmA is Nothing when no archive was handled,
        ' or is already disposed, and the Try absorbs the resulting error.
        Try
            frmA.Close()
            frmA.Dispose()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Advances the bar one step per event, whatever percent is reported; at Maximum the Catch sets
    ''' it back to zero, so the bar wraps.
    ''' </summary>
    Private Sub zip_OnPercentDone(sender As Object, args As Chilkat.PercentDoneEventArgs) Handles zip.OnPercentDone
        Try
            frmA.Pbar.Value = frmA.Pbar.Value + 1
        Catch ex As Exception
            frmA.Pbar.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Extracts one archive and returns the folder path, ending in a backslash. It returns an empty
    ''' string when unlocking, opening or unzipping fails or when an error is raised.
    ''' </summary>
    Public Function EstraiFileZIP(ByVal FormPadre As Object, ByVal NomeFileZip As String) As String
        EstraiFileZIP = ""
        ' Prendo il nome della Directory TEMP di Windows
        Dim TempProgramma As String = Environment.GetEnvironmentVariable("TEMP")
        ' The folder name carries the first 14 characters of the same unpadded time string used
        ' for the log name, so each call normally gets a new folder.
        Dim Cartella As String = TempProgramma & "\IMPCORXMLSINGOLO" & Mid(Now.Millisecond & Now.Second & Now.Minute & Now.Hour & Now.Year & Now.Month & Now.Day, 1, 14) & "\"
        'PRELEVO ZIP
        Dim risposta As Boolean
        Dim success As Boolean
        Dim NumeroFiles As Integer
        Dim NV As String = ""
        Try
            frmA = New frmImportZip
            frmA.Pbar.Maximum = 100
            frmA.Show(FormPadre)
            frmA.TopMost = True
            frmA.TopMost = False
            If Directory.Exists(Cartella) Then
                My.Computer.FileSystem.DeleteDirectory(Cartella, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            If Directory.Exists(Cartella) = False Then
                System.IO.Directory.CreateDirectory(Cartella)
            End If
            Dim Filesdacancellare As String()
            If Directory.Exists(Cartella) Then
                Filesdacancellare = System.IO.Directory.GetFiles(Cartella)
                frmA.Pbar.Maximum = Filesdacancellare.Count + 2
                ' An empty folder gives -1 here, so the loop does not run.
                NumeroFiles = Filesdacancellare.Count - 1
                For a As Integer = 0 To NumeroFiles
                    If Path.GetExtension(Filesdacancellare(a)) = ".xml" Then
                        File.Delete(Filesdacancellare(a))
                    End If
                    Try
                        frmA.Pbar.Value = frmA.Pbar.Value + 1
                        frmA.Pbar.Refresh()
                        frmA.Refresh()
                    Catch ex As Exception
                    End Try
                Next
            End If
            frmA.Pbar.Maximum = 100

            'ESTRAGGO ZIP
            Directory.CreateDirectory(Cartella)
            'IMPOSTO IL COMPONENT DELLO ZIP
            zip.EnableEvents = True
            success = zip.UnlockComponent("CHILKAT-UNLOCK-CODE")
            If success <> True Then
                MsgBox(zip.LastErrorText, MsgBoxStyle.Information, "Controllo:")
                frmA.Close()
                Exit Function
            End If
            'Hai verificato dov'è lo zip?
            risposta = zip.OpenZip(NomeFileZip)
            If risposta <> True Then
                MsgBox(zip.LastErrorText, MsgBoxStyle.Critical, "Controllo:")
                frmA.Close()
                Exit Function
            End If
            ' This is set on the shared zip object, so later imports through ImportazioneFatture
            ' overwrite existing files too.
            zip.OverwriteExisting = True
            Dim NF As Integer = zip.Unzip(Cartella)
            If NF = -1 Then
                MsgBox(zip.LastErrorText, MsgBoxStyle.Information, "Controllo:")
                frmA.Close()
                Exit Function
            End If
            Try
                frmA.Close()
                frmA.Dispose()
            Catch ex As Exception
            End Try
            EstraiFileZIP = Cartella
        Catch ex As Exception
            ' On an error the progress form may stay open, and the empty string is returned.
            Call GestioneERRORE(Err.Number, Err.Description, "EstraiFileZIP")
        End Try
    End Function

    ''' <summary>
    ''' Returns False when the file does not deserialize, has no PIVAEsercente or fails while it is
    ''' read; otherwise it returns True. It stores one row per Riepilogo, that is per tax rate or
    ''' nature. The file is parsed once more per Trova function.
    ''' </summary>
    Public Function ImportaFileXml(ByVal NomeFileXML As String) As Boolean
        Dim success As Boolean = False
        Dim PIVAEsercente As String = ""
        Dim IdDispositivo As String = ""
        Dim IDFile As String = ""
        ' ValidaFileXml deserializes the whole file. A file that fails there returns False before
        ' On Error is active, and the failure is not logged.
        If ValidaFileXml(NomeFileXML) = False Then Return success  'se il file xml non è valido esco
        ' From here on, error 13 (a nature in place of the tax block) is cleared and execution
        ' resumes at the next statement. Any other error stops the file with False; errors other
        ' than 5 and 91 are logged first.
        On Error GoTo Errore_ImportaFileXml

        'Veifico la versione del FileXml
        Dim DCT As DatiCorrispettiviType
        Dim serialization As New System.Xml.Serialization.XmlSerializer(GetType(DatiCorrispettiviType))
        Dim reader As New System.IO.StreamReader(NomeFileXML)
        Dim DatiCorrispettivi As DatiCorrispettiviType
        ' The file is deserialized a second time; an exception here jumps to the handler, where
        ' its number decides the result.
        DatiCorrispettivi = DirectCast(serialization.Deserialize(reader), DatiCorrispettiviType)
        reader.Close()
        If Err.Number Then
            Err.Number = 0
            GoTo Errore_ImportaFileXml
        End If

        Dim DataOraRilevazione As DateTime
        Dim Corrispettivi As ElencoCorrispettiviType
        Dim riepilogo As DatiRegistratoriTelematiciType()
        Dim Riepilogo1 As DatiRegistratoriTelematiciType
        Dim NaturaOper As String = ""
        Dim Iva As IVAType
        Dim Natura As NaturaType

        Dim AliquotaIva As Decimal
        Dim ImpostaIVa As Decimal
        Dim RIFNormativo As String = ""
        Dim TotaleAmmontareAnnulli As Decimal
        Dim TotaleAmmontareResi As Decimal

        ' Each Trova call reads the whole file into a DataSet. A failure there is passed to
        ' GestioneERRORE, which may show a dialog or end the program, and yields "". Only an empty
        ' PIVAEsercente discards the file.
        PIVAEsercente = TrovaPartitaIvaEsercente(NomeFileXML)
        IdDispositivo = TrovaIdDispositivo(NomeFileXML)
        IDFile = TrovaIDFile(NomeFileXML)
        If Len(PIVAEsercente) = 0 Then
            Return success 'XML NON VALIDO DA SCARTARE !!!!!!!!!!
        End If
        DataOraRilevazione = DatiCorrispettivi.DataOraRilevazione
        ' A missing Item or Riepilogo makes a later statement fail with error 91 or 5, which
        ' returns False without a log line.
        Corrispettivi = DatiCorrispettivi.Item
        riepilogo = Corrispettivi.Riepilogo
        CancellaGiorno = True
        Dim TotaleAmmontare As Decimal
        Dim TotaleAmmontareCappelli As Decimal
        Dim PagatoContanti As Decimal
        Dim PagatoElettronico As Decimal
        ' An empty Riepilogo array loads nothing, and the file still counts as imported.
        For I As Integer = 0 To riepilogo.Count - 1
            Riepilogo1 = riepilogo(I)
            ' Iva is cleared first because, when Item holds a nature, the cast on the next line
            ' fails with error 13 and Resume Next skips it. Iva then stays Nothing instead of
            ' keeping the previous Riepilogo's rate.
            Iva = Nothing
            Iva = Riepilogo1.Item
            AliquotaIva = 0
            ImpostaIVa = 0
            TotaleAmmontare = 0
            NaturaOper = ""
            RIFNormativo = ""
            If Iva Is Nothing Then
                ' NaturaOper gets the enum member name of the nature.
                Natura = Riepilogo1.Item
                NaturaOper = Natura.ToString
                AliquotaIva = 0
                ImpostaIVa = 0
            Else
                AliquotaIva = Iva.AliquotaIVA
                ImpostaIVa = Iva.Imposta
            End If
            RIFNormativo = Riepilogo1.RifNormativo
            ' RifNormativo is optional in the file; an absent value is passed on as "".
            If RIFNormativo Is Nothing Then RIFNormativo = ""
            TotaleAmmontare = Riepilogo1.Ammontare
            TotaleAmmontareAnnulli = Riepilogo1.TotaleAmmontareAnnulli
            TotaleAmmontareResi = Riepilogo1.TotaleAmmontareResi
            ' Net amount: Ammontare 100.00 with 5.00 cancelled and 10.00 returned gives 85.00.
            TotaleAmmontare = TotaleAmmontare - TotaleAmmontareAnnulli - TotaleAmmontareResi
            ' The payment totals come from the file-level Totali, so every Riepilogo row carries
            ' the same cash and electronic amounts.
            TotaleAmmontareCappelli = Corrispettivi.Totali.PagatoContanti
            PagatoContanti = Corrispettivi.Totali.PagatoContanti
            PagatoElettronico = Corrispettivi.Totali.PagatoElettronico
            ' One call is made per Riepilogo: a file with rates 22 and 10 and one nature makes
            ' three calls.
            CaricaCorrispettivoGiornalieroDaFileXML(PIVAEsercente, IdDispositivo, IDFile,
                       DataOraRilevazione, TotaleAmmontare, ImpostaIVa, AliquotaIva, NaturaOper, RIFNormativo,
                       PagatoContanti, PagatoElettronico)
        Next
        ' Returning here keeps the normal path out of the error handler below.
        Return True

Errore_ImportaFileXml:
        Select Case Err.Number
            Case 13
                Err.Number = 0
                Resume Next
            ' Errors 5 and 91 discard the file without a log line.
            Case 5, 91
                Err.Number = 0
                Return success
            Case Else
                Call GestioneERRORE(Err.Number, Err.Description, "ImportaFileXml")
                Err.Number = 0
                Return success
        End Select
        Exit Function
    End Function

    ''' <summary>
    ''' ReadXml infers one table per repeated element, and the first Trasmissione row gives
    ''' PIVAEsercente. A missing table or column raises an error that is logged, and "" is returned.
    ''' </summary>
    Private Function TrovaPartitaIvaEsercente(ByVal NomeFilexml As String) As String
        TrovaPartitaIvaEsercente = ""
        Try
            Dim objTable As DataTable
            Dim objRow As DataRow
            Dim objDataSet As DataSet
            objDataSet = New DataSet
            objDataSet.ReadXml(NomeFilexml)
            objTable = objDataSet.Tables("Trasmissione")

            If objTable.Rows.Count > 0 Then
                objRow = objTable.Rows(0)
                TrovaPartitaIvaEsercente = objRow.Item("PIVAEsercente")
            End If
        Catch ex As Exception
            Call GestioneERRORE(0, ex.Message, "TrovaPartitaIvaEsercente")
        End Try
    End Function

    ''' <summary>
    ''' Uses the same lookup as TrovaPartitaIvaEsercente, reading IdDispositivo from the first
    ''' Dispositivo row.
    ''' </summary>
    Private Function TrovaIdDispositivo(ByVal NomeFilexml As String) As String
        TrovaIdDispositivo = ""
        Try
            Dim objTable As DataTable
            Dim objRow As DataRow
            Dim objDataSet As DataSet
            objDataSet = New DataSet
            objDataSet.ReadXml(NomeFilexml)
            objTable = objDataSet.Tables("Dispositivo")

            If objTable.Rows.Count > 0 Then
                objRow = objTable.Rows(0)
                TrovaIdDispositivo = objRow.Item("IdDispositivo")
            End If
        Catch ex As Exception
            Call GestioneERRORE(0, ex.Message, "TrovaIdDispositivo")
        End Try
    End Function

    ''' <summary>
    ''' Reads Progressivo from the first Trasmissione row, parsing the file again.
    ''' </summary>
    Private Function TrovaIDFile(ByVal NomeFilexml As String) As String
        TrovaIDFile = ""
        Try
            Dim objTable As DataTable
            Dim objRow As DataRow
            Dim objDataSet As DataSet
            objDataSet = New DataSet
            objDataSet.ReadXml(NomeFilexml)
            objTable = objDataSet.Tables("Trasmissione")

            If objTable.Rows.Count > 0 Then
                objRow = objTable.Rows(0)
                TrovaIDFile = objRow.Item("Progressivo")
            End If
        Catch ex As Exception
            Call GestioneERRORE(0, ex.Message, "TrovaIDFile")
        End Try
    End Function

    ''' <summary>
    ''' Checks only that the file deserializes into DatiCorrispettiviType; no value is examined.
    ''' Using closes the reader even when deserialization throws.
    ''' </summary>
    Public Function ValidaFileXml(ByVal NomeFileXML As String) As Boolean
        ValidaFileXml = True
        Dim DCT As DatiCorrispettiviType
        Try
            Dim serialization As New System.Xml.Serialization.XmlSerializer(GetType(DatiCorrispettiviType))
            Using reader As New System.IO.StreamReader(NomeFileXML)
                Dim DatiCorrispettivi As DatiCorrispettiviType
                DatiCorrispettivi = DirectCast(serialization.Deserialize(reader), DatiCorrispettiviType)
            End Using
        Catch ex As Exception
            ValidaFileXml = False
        End Try
    End Function

End Module
