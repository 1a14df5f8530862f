' Lets the user pick a year and a month or quarter, filter the companies in AZIENDE, tick some of
' them in a grid and export their CORRISPETTIVO data, either as CSV files or as two text files
' handed to CreaFile. Changes to the year or period combos recompute the two private period
' bounds, and both export paths read them, so the bounds only hold once both combos have a value.
' Loading the form and each filter option change rebuild the grid through CaricaListaAziende,
' which also preselects the current month or quarter. Errors in the loader and exporters go to
' GestioneERRORE: unless it answers "N", execution resumes at the next statement; otherwise End
' stops the application.
Imports ADODB

Public Class frmEsportaCorrispettiviMassivo

    ''' <summary>
    ''' First and last day of the selected period. Only cmbPeriodo_SelectedValueChanged sets them,
    ''' and the export queries treat both as inclusive.
    ''' </summary>
    Private DataIPeriodo As DateTime
    Private DataFPeriodo As DateTime

    ''' <summary>
    ''' Fills the period combos right after InitializeComponent, so they already hold items when
    ''' Load sets the year and the loader picks the month.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere qualsiasi codice di inizializzazione dopo la chiamata a InitializeComponent().
        Call RiempiComboPeriodo()
    End Sub

    Private Sub RiempiComboPeriodo()

        Dim I As Integer

        'PERIODO
        'ANNO
        cmbPeriodoAnno.Items.Clear()
        ' The years offered are fixed at 2019 to 2030. The item value is the year itself, which
        ' the period handler concatenates into a date string.
        For I = 2019 To 2030
            cmbPeriodoAnno.Items.Add(I, I)
        Next

        'MESE
        cmbPeriodoMese.Items.Clear()
        cmbPeriodoMese.Items.Add("Gennaio", 1)
        cmbPeriodoMese.Items.Add("Febbraio", 2)
        cmbPeriodoMese.Items.Add("Marzo", 3)
        cmbPeriodoMese.Items.Add("Aprile", 4)
        cmbPeriodoMese.Items.Add("Maggio", 5)
        cmbPeriodoMese.Items.Add("Giugno", 6)
        cmbPeriodoMese.Items.Add("Luglio", 7)
        cmbPeriodoMese.Items.Add("Agosto", 8)
        cmbPeriodoMese.Items.Add("Settembre", 9)
        cmbPeriodoMese.Items.Add("Ottobre", 10)
        cmbPeriodoMese.Items.Add("Novembre", 11)
        cmbPeriodoMese.Items.Add("Dicembre", 12)
        ' Quarters use values above 12 so the period handler can tell them from months with a
        ' single <= 12 test. It then matches 13, 23, 33 and 43 case by case.
        cmbPeriodoMese.Items.Add("Primo Trimestre", 13)
        cmbPeriodoMese.Items.Add("Secondo Trimestre", 23)
        cmbPeriodoMese.Items.Add("Terzo Trimestre", 33)
        cmbPeriodoMese.Items.Add("Quarto Trimestre", 43)

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from AZIENDE using the current option filters. It then sets the period
    ''' month, which raises the period handler and refreshes DataIPeriodo and DataFPeriodo.
    ''' </summary>
    Private Sub CaricaListaAziende()

        On Error GoTo errCaricamento

        Dim Tbl1 As New ADODB.Recordset
        Dim liJRow As Janus.Windows.GridEX.GridEXRow
        ' By default only companies with Semplificata and Trimestrale set are kept. The options
        ' below replace or drop these fragments before they are appended to the query.
        Dim StringaFiltro As String = " AND Semplificata<>0"
        Dim StringaTrimestrale As String = " AND Trimestrale<>0"

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Enabled = False

        If optSemplificata1.Checked Then
            StringaFiltro = " AND Semplificata=0"
        End If

        If optLiquidazioneM.Checked Then
            StringaTrimestrale = " AND Trimestrale=0"
        End If

        ' With the 'Tutti' option the quarterly filter is dropped entirely, so this overrides the
        ' monthly choice above.
        If optLiquidazioneTutti.Checked Then
            StringaTrimestrale = ""
        End If

        rptcLista.ClearItems()

        ' Rows whose PartitaIVA equals the literal eleven-nines value are excluded. A
        ' forward-only, read-only cursor is enough because the recordset is read once from start
        ' to end.
        Call Tbl1.Open("SELECT * FROM AZIENDE WHERE  PartitaIVA<>'99999999999'" & StringaFiltro & StringaTrimestrale & " ORDER BY Denominazione", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Do While Not Tbl1.EOF
            liJRow = rptcLista.AddItem
            liJRow.BeginEdit()

            ' Each null text field becomes an empty string, so the exporters' CStr calls and
            ' string concatenation always receive a value.
            If IsDBNull(Tbl1.Fields("PartitaIVA").Value) = False Then
                liJRow.Cells("PartitaIVA").Value = Tbl1.Fields("PartitaIVA").Value
            Else
                liJRow.Cells("PartitaIVA").Value = ""
            End If

            If IsDBNull(Tbl1.Fields("Denominazione").Value) = False Then
                liJRow.Cells("Denominazione").Value = Tbl1.Fields("Denominazione").Value
            Else
                liJRow.Cells("Denominazione").Value = ""
            End If

            If IsDBNull(Tbl1.Fields("IdDispositivo").Value) = False Then
                liJRow.Cells("IdDispositivo").Value = Tbl1.Fields("IdDispositivo").Value
            Else
                liJRow.Cells("IdDispositivo").Value = ""
            End If

            If IsDBNull(Tbl1.Fields("LuogoDispositivo").Value) = False Then
                liJRow.Cells("LuogoDispositivo").Value = Tbl1.Fields("LuogoDispositivo").Value
            Else
                liJRow.Cells("LuogoDispositivo").Value = ""
            End If

            ' The ABACO field is shown in the JALVEVIO column. Flag fields go through DaBooleanAX,
            ' while nulls become empty strings.
            If IsDBNull(Tbl1.Fields("ABACO").Value) = False Then
                liJRow.Cells("JALVEVIO").Value = DaBooleanAX(Tbl1.Fields("ABACO").Value)
            Else
                liJRow.Cells("JALVEVIO").Value = ""
            End If

            If IsDBNull(Tbl1.Fields("GESTIONALE").Value) = False Then
                liJRow.Cells("GESTIONALE").Value = DaBooleanAX(Tbl1.Fields("GESTIONALE").Value)
            Else
                liJRow.Cells("GESTIONALE").Value = ""
            End If

            If IsDBNull(Tbl1.Fields("PARCELLAZIONE").Value) = False Then
                liJRow.Cells("PARCELLAZIONE").Value = DaBooleanAX(Tbl1.Fields("PARCELLAZIONE").Value)
            Else
                liJRow.Cells("PARCELLAZIONE").Value = ""
            End If

            If IsDBNull(Tbl1.Fields("BPOINT").Value) = False Then
                liJRow.Cells("BPOINT").Value = DaBooleanAX(Tbl1.Fields("BPOINT").Value)
            Else
                liJRow.Cells("BPOINT").Value = ""
            End If


            If IsDBNull(Tbl1.Fields("NRegistro").Value) = False Then
                liJRow.Cells("NRegistro").Value = Tbl1.Fields("NRegistro").Value
            Else
                ' When NRegistro is null the row uses "1", and the export then writes that
                ' register number.
                liJRow.Cells("NRegistro").Value = "1"
            End If

            liJRow.EndEdit()

            Tbl1.MoveNext()
        Loop
        Tbl1.Close()

        ' Clearing first makes the assignment below a real change, so the period handler runs even
        ' when the same value was already selected.
        cmbPeriodoMese.SelectedValue = Nothing
        If optLiquidazioneT.Checked = True Then
            'trimestrale
            Select Case Month(Now)
                Case 1, 2, 3
                    cmbPeriodoMese.SelectedValue = 13
                Case 4, 5, 6
                    cmbPeriodoMese.SelectedValue = 23
                Case 7, 8, 9
                    cmbPeriodoMese.SelectedValue = 33
                Case Else
                    cmbPeriodoMese.SelectedValue = 43
            End Select
        Else
            'mensile
            cmbPeriodoMese.SelectedValue = Month(Now)
        End If


        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Enabled = True
        Exit Sub

errCaricamento:
        ' Any answer other than "N" resumes after the failing statement. "N" ends the whole
        ' application through End.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - CaricaListaAziende", False) <> "N" Then
            Resume Next
        End If
        End
    End Sub

    ''' <summary>
    ''' Only the two export types are handled; with neither option checked the click does nothing.
    ''' </summary>
    Private Sub cmdEsporta_Click(sender As Object, e As EventArgs) Handles cmdEsporta.Click


        If optTipoEsportazioneBpoint.Checked = True Then
            EsportaPerBPoint()
        ElseIf optTipoEsportazioneExcel.Checked = True Then
            EsportaCSV()
        End If

    End Sub

    ''' <summary>
    ''' Writes CSV output per checked company through CreaCSVDaRecordset and reports success or "no
    ''' data" in a message box for each checked row. If no row is checked, nothing is shown.
    ''' </summary>
    Private Sub EsportaCSV()

        On Error GoTo errEsportaCSV

        Dim liJRow As Janus.Windows.GridEX.GridEXRow
        Dim I As Integer

        ' The progress value is the row index, measured against whatever maximum the status bar
        ' last received: 10000 from Load, or the row count after a BPoint export.
        For I = 0 To rptcLista.RowCount - 1
            UiStatusBar.Panels("pgbTempo").ProgressBarValue = I
            liJRow = rptcLista.GetRow(I)
            If liJRow.CheckState = Janus.Windows.GridEX.RowCheckState.Checked Then
                ' A new recordset is opened and closed for each checked row. It is filtered by
                ' PartitaIVA, IdDispositivo and the inclusive period bounds.
                Dim Tbl1 As New ADODB.Recordset
                ' The row's IdDispositivo is matched against
                ' CORRISPETTIVO.IdDispositivo. Quotes are doubled so the values fit inside SQL
                ' string literals. Dates are sent as month/day/year.
                Call Tbl1.Open("SELECT Giorno, Imponibile, Imposta, Aliquota, Natura, RiferimentoNormativo, CodiceIVA, Ricavo1, ImportoRicavo1, Cassa1, ImportoCassa1, Ricavo2, ImportoRicavo2, Cassa2, ImportoCassa2, Ricavo3, ImportoRicavo3, Cassa3, ImportoCassa3, Ricavo4, ImportoRicavo4, Cassa4, ImportoCassa4, Ricavo5, ImportoRicavo5, Cassa5, ImportoCassa5 FROM CORRISPETTIVO WHERE PartitaIVA='" & Replace(CStr(liJRow.Cells("PartitaIVA").Value), "'", "''") & "' AND IdDispositivo='" & Replace(CStr(liJRow.Cells("IdDispositivo").Value), "'", "''") & "' AND Giorno>=" & DQ(DataIPeriodo, "MM/dd/yyyy") & " AND Giorno<=" & DQ(DataFPeriodo, "MM/dd/yyyy") & "", Base, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)

                If Tbl1.EOF = False Then
                    CreaCSVDaRecordset(Tbl1)
                    MsgBox("Creazione files CSV terminata con successo.", MsgBoxStyle.Information, "Export")
                Else
                    MsgBox("Nessun dato da esportare.", MsgBoxStyle.Information, "Export")
                End If
                Tbl1.Close()

            End If
        Next

        Exit Sub

errEsportaCSV:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - EsportaCSV", False) <> "N" Then
            Resume Next
        End If
        End

    End Sub

    ''' <summary>
    ''' Writes all checked companies into two shared files, movim and ivamov, in a temporary folder.
    ''' When ProcediConEsportazione is still True afterwards, it lets CreaFile build the output in
    ''' the chosen folder.
    ''' </summary>
    Private Sub EsportaPerBPoint()

        On Error GoTo errEsportaPerBPoint

        Dim ScriviMovim As System.IO.StreamWriter
        Dim ScriviIvaMov As System.IO.StreamWriter
        Dim liJRow As Janus.Windows.GridEX.GridEXRow
        Dim I As Integer
        Dim SelezionatoAlmenoUno As Boolean
        Dim ZipDestinazione As String
        Dim CartellaLocaleTemporanea As String


        SelezionatoAlmenoUno = False
        ' This first pass only checks that some row is ticked, so the user is warned before any
        ' dialog opens or any file is deleted.
        For I = 0 To rptcLista.RowCount - 1
            liJRow = rptcLista.GetRow(I)
            If liJRow.CheckState = Janus.Windows.GridEX.RowCheckState.Checked Then
                SelezionatoAlmenoUno = True
            End If
        Next

        If SelezionatoAlmenoUno = False Then
            MsgBox("Selezionare almeno un'azienda da esportare.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If FolderBrowserDialogS2S.ShowDialog() = DialogResult.OK Then

            ZipDestinazione = FolderBrowserDialogS2S.SelectedPath

            If ZipDestinazione <> "" Then

                ' Declining the overwrite returns before anything is deleted. Accepting lets the
                ' next line remove the old s2s.zip.
                If System.IO.File.Exists(ZipDestinazione & "\s2s.zip") Then
                    If MsgBox("Nella destinazione indicata esiste già un precedente esportazione. Sovrascrivere?", MsgBoxStyle.Question + vbYesNo, "Destinazione esportazione") = vbNo Then
                        Exit Sub
                    End If
                End If

                If System.IO.File.Exists(ZipDestinazione & "\s2s.zip") Then Kill(ZipDestinazione & "\s2s.zip")

                'cancello la cartella temp
                CartellaLocaleTemporanea = Environment.GetEnvironmentVariable("TEMP") & "\BridaVex"
                ' The temporary folder under TEMP is deleted with its contents and recreated, so
                ' movim and ivamov from an earlier run cannot mix into this one.
                If System.IO.Directory.Exists(CartellaLocaleTemporanea) Then
                    System.IO.Directory.Delete(CartellaLocaleTemporanea, True)
                End If
                System.IO.Directory.CreateDirectory(CartellaLocaleTemporanea)

                If System.IO.File.Exists(CartellaLocale & "\ErroriDiFile.txt") Then Kill(CartellaLocale & "\ErroriDiFile.txt")

                If System.IO.File.Exists(CartellaLocaleTemporanea & "\movim") Then Kill(CartellaLocaleTemporanea & "\movim")
                If System.IO.File.Exists(CartellaLocaleTemporanea & "\ivamov") Then Kill(CartellaLocaleTemporanea & "\ivamov")

                Me.Enabled = False

                ' Ensures a trailing backslash, e.g. C:\Export becomes C:\Export\, before the path
                ' is passed to CreaFile.
                If Mid(ZipDestinazione, Len(ZipDestinazione), 1) <> "\" Then
                    ZipDestinazione = ZipDestinazione & "\"
                End If

                UiStatusBar.Panels("pgbTempo").ProgressBarValue = 0
                ' The maximum is the row count, so the bar reaches its end on the last row however
                ' many rows are checked.
                UiStatusBar.Panels("pgbTempo").ProgressBarMaxValue = (rptcLista.RowCount)
                ' Both writers are opened once, without appending, with ASCII encoding. Every
                ' ExportOsraNew call shares them, so each company's records follow the previous
                ' one in the same files. They are closed after the loop, before CreaFile is
                ' called.
                ScriviMovim = My.Computer.FileSystem.OpenTextFileWriter(CartellaLocaleTemporanea & "\movim", False, System.Text.Encoding.ASCII)  'StreamWriter
                ScriviIvaMov = My.Computer.FileSystem.OpenTextFileWriter(CartellaLocaleTemporanea & "\ivamov", False, System.Text.Encoding.ASCII)   'StreamWriter
                For I = 0 To rptcLista.RowCount - 1
                    UiStatusBar.Panels("pgbTempo").ProgressBarValue = I
                    liJRow = rptcLista.GetRow(I)
                    If liJRow.CheckState = Janus.Windows.GridEX.RowCheckState.Checked Then
                        ' Passes whether optSemplificata0 is checked. NRegistro is the grid value,
                        ' which the loader defaults when the field is null.
                        ExportOsraNew(liJRow.Cells("PartitaIVA").Value, liJRow.Cells("IdDispositivo").Value, liJRow.Cells("NRegistro").Value, DataIPeriodo, DataFPeriodo, optSemplificata0.Checked, ScriviMovim, ScriviIvaMov)
                    End If
                Next
                ScriviMovim.Close()
                ScriviIvaMov.Close()

                ' ProcediConEsportazione is read only after all rows are written. When it is
                ' False, nothing is built and the user gets the interruption message.
                If ProcediConEsportazione = True Then Call CreaFile(ZipDestinazione)

                If ProcediConEsportazione = False Then
                    MsgBox("Si è verificato un errore in fase di esportazione dati. La procedura è stata interrotta.", MsgBoxStyle.Exclamation, "Controllo")
                End If
            End If

            ' Reached only after the folder dialog returns OK. Cancelling leaves the form as it
            ' was, since it was never disabled.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Me.Enabled = True
        End If

        Exit Sub
errEsportaPerBPoint:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - EsportaPerBPoint", False) <> "N" Then
            Resume Next
        End If
        End
    End Sub

    ''' <summary>
    ''' The status bar is reset and the current year selected before the company list loads, so that
    ''' when the loader picks the month the year is set and the period bounds can be computed.
    ''' </summary>
    Private Sub frmEsportaCorrispettiviMassivo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UiStatusBar.Panels("lblAzienda").Text = ""
        UiStatusBar.Panels("pgbTempo").Visible = False
        UiStatusBar.Panels("pgbTempo").ProgressBarMaxValue = 10000
        UiStatusBar.Panels("pgbTempo").ProgressBarMinValue = 0
        UiStatusBar.Panels("pgbTempo").ProgressBarValue = 0

        cmbPeriodoAnno.SelectedValue = Year(Now)

        CaricaListaAziende()
    End Sub

    ''' <summary>
    ''' Both combos share this handler. The bounds are recomputed only when both have a value;
    ''' otherwise the previous bounds stay.
    ''' </summary>
    Private Sub cmbPeriodo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbPeriodoAnno.SelectedValueChanged,
     cmbPeriodoMese.SelectedValueChanged

        If Not cmbPeriodoAnno.SelectedValue = Nothing Then
            If Not cmbPeriodoMese.SelectedValue = Nothing Then
                ' Month example: February with year 2024 builds 01/02/2024, adds one month to get
                ' 01/03/2024 and subtracts a day, giving 29/02/2024. These day/month/year strings
                ' rely on a culture that reads dates in that order.
                If cmbPeriodoMese.SelectedValue <= 12 Then
                    'mese
                    DataIPeriodo = FormatDateTime(CDate("01/" & Format(cmbPeriodoMese.SelectedValue, "00") & "/" & cmbPeriodoAnno.SelectedValue), vbShortDate)
                    DataFPeriodo = FormatDateTime(DateAdd("d", -1, DateAdd("M", 1, DataIPeriodo)), vbShortDate)
                Else
                    'trimestre
                    Select Case cmbPeriodoMese.SelectedValue
                        ' Quarter bounds are fixed dates, so leap years need no handling here.
                        Case 13
                            'primo trimestre
                            DataIPeriodo = FormatDateTime(CDate("01/01/" & cmbPeriodoAnno.SelectedValue), vbShortDate)
                            DataFPeriodo = FormatDateTime(CDate("31/03/" & cmbPeriodoAnno.SelectedValue), vbShortDate)
                        Case 23
                            'secondo trimestre
                            DataIPeriodo = FormatDateTime(CDate("01/04/" & cmbPeriodoAnno.SelectedValue), vbShortDate)
                            DataFPeriodo = FormatDateTime(CDate("30/06/" & cmbPeriodoAnno.SelectedValue), vbShortDate)
                        Case 33
                            'terzo trimestre
                            DataIPeriodo = FormatDateTime(CDate("01/07/" & cmbPeriodoAnno.SelectedValue), vbShortDate)
                            DataFPeriodo = FormatDateTime(CDate("30/09/" & cmbPeriodoAnno.SelectedValue), vbShortDate)
                        Case 43
                            'quarto trimestre
                            DataIPeriodo = FormatDateTime(CDate("01/10/" & cmbPeriodoAnno.SelectedValue), vbShortDate)
                            DataFPeriodo = FormatDateTime(CDate("31/12/" & cmbPeriodoAnno.SelectedValue), vbShortDate)
                    End Select

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each change event reloads the list whenever either option is checked.
    ''' </summary>
    Private Sub optSemplificata_CheckedChanged(sender As Object, e As EventArgs) Handles optSemplificata0.CheckedChanged,
    optSemplificata1.CheckedChanged

        If optSemplificata0.Checked = True Then
            Call CaricaListaAziende()
        End If

        If optSemplificata1.Checked = True Then
            Call CaricaListaAziende()
        End If

    End Sub

    ''' <summary>
    ''' Any checked liquidation option reloads the list, which also resets the period to the current
    ''' month or quarter.
    ''' </summary>
    Private Sub optLiquidazione_CheckedChanged(sender As Object, e As EventArgs) Handles optLiquidazioneT.CheckedChanged,
    optLiquidazioneM.CheckedChanged, optLiquidazioneTutti.CheckedChanged
        If optLiquidazioneM.Checked = True Then
            Call CaricaListaAziende()
        End If

        If optLiquidazioneT.Checked = True Then
            Call CaricaListaAziende()
        End If

        If optLiquidazioneTutti.Checked = True Then
            Call CaricaListaAziende()
        End If
    End Sub
End Class
