' Exports the stored corrispettivi records for the current PartitaIVA and IdDispositivo over the
' date range held in the two public fields, and the checked option button picks one of two export
' paths. The CSV path loads the matching CORRISPETTIVO rows into a static, read-only recordset and
' passes them to CreaCSVDaRecordset. The BPoint path has ExportOsraNew write two ASCII files,
' movim and ivamov, into a freshly recreated temp folder. It then calls CreaFile with the chosen
' destination only when ProcediConEsportazione is true. Both routines send runtime errors to
' GestioneERRORE.
Imports ADODB
Imports System.IO


Public Class frmEsportaCorrispettivi
    ''' <summary>
    ''' The two dates are inclusive bounds: the CSV query uses Giorno &gt;= and &lt;= with them, and
    ''' both dates are also passed to ExportOsraNew.
    ''' </summary>
    Public PeriodoEsportazioneDa As Date
    Public PeriodoEsportazioneA As Date

    ''' <summary>
    ''' If neither option button is checked, the click does nothing.
    ''' </summary>
    Private Sub cmdEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsporta.Click
        If optTipoEsportazioneBpoint.Checked = True Then
            Call EsportaPerBPoint()
        ElseIf optTipoEsportazioneExcel.Checked = True Then
            Call EsportaCSV()
        End If
    End Sub

    Private Sub EsportaCSV()
        On Error GoTo gestioneErrori

        Dim rsSelezioneCorrispettivi As New Recordset
        '--------------------------------------------------------------------------------------------------------------------------------------------------------------
        'Seleziona corrispettivi
        '--------------------------------------------------------------------------------------------------------------------------------------------------------------
        rsSelezioneCorrispettivi.Open("SELECT Giorno, Imponibile, Imposta, Aliquota, Natura, RiferimentoNormativo, CodiceIVA, " & _
                               "Ricavo1, ImportoRicavo1, Cassa1, ImportoCassa1, " & _
                               "Ricavo2, ImportoRicavo2, Cassa2, ImportoCassa2, " & _
                               "Ricavo3, ImportoRicavo3, Cassa3, ImportoCassa3, " & _
                               "Ricavo4, ImportoRicavo4, Cassa4, ImportoCassa4, " & _
                               "Ricavo5, ImportoRicavo5, Cassa5, ImportoCassa5 " & _
                               "FROM CORRISPETTIVO WHERE " & _
                               "PartitaIVA='" & Replace(PartitaIVA, "'", "''") & "' AND " & _
                               "IdDispositivo='" & Replace(IdDispositivo, "'", "''") & "' AND " & _
                               "Giorno>=" & DQ(PeriodoEsportazioneDa, "MM/dd/yyyy") & " AND " & _
                               "Giorno<=" & DQ(PeriodoEsportazioneA, "MM/dd/yyyy") _
                               , Base, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)

        ' EOF straight after Open means no row matched the filter, so no CSV writing is attempted.
        If rsSelezioneCorrispettivi.EOF = False Then
            Call basCreaCSVDaRecordset.CreaCSVDaRecordset(rsSelezioneCorrispettivi)
            MsgBox("Creazione files CSV terminata con successo.", MsgBoxStyle.Information, "Export")
        Else
            MsgBox("Nessun dato da esportare.", MsgBoxStyle.Information, "Export")
        End If
        rsSelezioneCorrispettivi.Close()

Uscita:
        On Error GoTo 0
        Exit Sub

gestioneErrori:
        ' When GestioneERRORE answers "N", execution resumes at the statement after the one that
        ' failed; any other answer ends the whole application through End.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - EsportaCSV", False) = "N" Then
            Resume Next
        Else
            End
        End If
    End Sub


    Private Sub EsportaPerBPoint()
        On Error GoTo gestioneErrori

        Dim CartellaDestinazione As String

        If FolderBrowserDialogS2S.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        Else
            CartellaDestinazione = FolderBrowserDialogS2S.SelectedPath
        End If

        If CartellaDestinazione = "" Then
            Exit Sub
        End If

        ' Answering No leaves the existing s2s.zip untouched and stops the export; answering Yes
        ' lets the next check delete it.
        If File.Exists(CartellaDestinazione & "\s2s.zip") Then
            If MsgBox("Nella destinazione indicata esiste già un precedente esportazione. Sovrascrivere?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Destinazione esportazione") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        If File.Exists(CartellaDestinazione & "\s2s.zip") = True Then
            Kill(CartellaDestinazione & "\s2s.zip")
        End If

        'Cartella temporanea locale
        Dim CartellaLocaleTemporanea As String = Environment.GetEnvironmentVariable("TEMP") & "\BridaVex"

        ' The whole BridaVex temp folder is wiped on every run, so nothing may be kept there
        ' between exports.
        If Directory.Exists(CartellaLocaleTemporanea) = True Then
            ' Directory.Delete with True removes the folder together with all its contents.
            Directory.Delete(CartellaLocaleTemporanea, True)
        End If
        Directory.CreateDirectory(CartellaLocaleTemporanea)


        ' ErroriDiFile.txt is cleared from CartellaLocale, which is a separate folder from the
        ' temporary one.
        If File.Exists(CartellaLocale & "\ErroriDiFile.txt") = True Then
            Kill(CartellaLocale & "\ErroriDiFile.txt")
        End If

        If File.Exists(CartellaLocaleTemporanea & "\movim") Then
            Kill(CartellaLocaleTemporanea & "\movim")
        End If

        If File.Exists(CartellaLocaleTemporanea & "\ivamov") Then
            Kill(CartellaLocaleTemporanea & "\ivamov")
        End If

        ' The form stays disabled while the files are written and is re-enabled only at the end of
        ' the routine.
        Me.Enabled = False

        'verifica il back-slash finale
        If Mid(CartellaDestinazione, Len(CartellaDestinazione), 1) <> "\" Then CartellaDestinazione = CartellaDestinazione & "\"

        ' Both writers use ASCII encoding, and the False argument overwrites any existing content
        ' instead of appending to it.
        Dim tsMovim As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(CartellaLocaleTemporanea & "\movim", False, System.Text.Encoding.ASCII)
        Dim tsIvaMov As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(CartellaLocaleTemporanea & "\ivamov", False, System.Text.Encoding.ASCII)

        ' The register number is converted with CInt, and optSemplificata0's checked state is
        ' passed as a flag.
        Call ExportOsraNew(PartitaIVA, IdDispositivo, CInt(txtNRegCorrispettivi.Value), PeriodoEsportazioneDa, PeriodoEsportazioneA, optSemplificata0.Checked, tsMovim, tsIvaMov)

        ' Both writers are closed before CreaFile runs, so all their output is flushed to disk
        ' first.
        tsMovim.Close()
        tsIvaMov.Close()


        ' ProcediConEsportazione is read only after ExportOsraNew has returned.
        If ProcediConEsportazione Then
            Call CreaFile(CartellaDestinazione)
        End If

        If Not ProcediConEsportazione Then
            MsgBox("Si è verificato un errore in fase di esportazione dati. La procedura è stata interrotta.", MsgBoxStyle.Exclamation, "Controllo")
        End If

        Cursor.Current = Cursors.Default
        Me.Enabled = True

Uscita:
        On Error GoTo 0
        Exit Sub

gestioneErrori:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - EsportaPerBPoint", False) = "N" Then
            Resume Next
        Else
            End
        End If
    End Sub


    ''' <summary>
    ''' The status bar shows the current PartitaIVA, and the progress panel starts hidden with a
    ''' range of 0 to 10000 and a value of 0.
    ''' </summary>
    Private Sub frmEsportaCorrispettivi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UiStatusBar.Panels("lblAzienda").Text = PartitaIVA
        UiStatusBar.Panels("pgbTempo").Visible = False

        UiStatusBar.Panels("pgbTempo").ProgressBarMaxValue = 10000
        UiStatusBar.Panels("pgbTempo").ProgressBarMinValue = 0
        UiStatusBar.Panels("pgbTempo").ProgressBarValue = 0
    End Sub


End Class
