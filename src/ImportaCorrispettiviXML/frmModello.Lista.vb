' Lists the CORRISPETTIVO records of one VAT number and device for a chosen month or quarter, and
' lets the user edit, delete, print, export or mass-change them. Picking a year and a period
' computes the shared bounds DataIPeriodo and DataFPeriodo, and RiempiLista reloads the grid from
' the Base connection within those bounds. Toolbar commands and grid double-clicks lead to
' ModificaRigo, which moves the selected row's values into the editing controls. Every routine
' sends errors to GestioneERRORE, whose one-letter answer picks retry, exit, close, end or
' continue.
Imports ADODB

Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

#End Region

    ''' <summary>
    ''' Both combos share this handler, so it runs when either changes, but it acts only once both
    ''' have a value. Values 1 to 12 are calendar months; 13, 23, 33 and 43 are the four quarters.
    ''' </summary>
    Private Sub cmbPeriodo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPeriodoMese.SelectedValueChanged, _
                                                                                                             cmbPeriodoAnno.SelectedValueChanged
        If Not cmbPeriodoAnno.SelectedValue = Nothing Then
            If Not cmbPeriodoMese.SelectedValue = Nothing Then
                If cmbPeriodoMese.SelectedValue <= 12 Then
                    ' The string is built day-first, so CDate relies on the current culture
                    ' reading day/month/year order.
                    DataIPeriodo = FormatDateTime(CDate("01/" & Format(cmbPeriodoMese.SelectedValue, "00") & "/" & cmbPeriodoAnno.SelectedValue), DateFormat.ShortDate)
                    ' The month end is the next month's first day minus one, so month lengths and
                    ' leap years need no table: month 4 starts on April 1, one month later is May
                    ' 1, minus one day gives April 30.
                    DataFPeriodo = FormatDateTime(DateAdd("d", -1, DateAdd("M", 1, DataIPeriodo)), DateFormat.ShortDate)
                Else
                    ' A value that is above 12 but not one of the four quarter codes leaves both
                    ' bounds as they were, yet the date is still reset and the list still reloads
                    ' below.
                    Select Case cmbPeriodoMese.SelectedValue
                        Case 13
                            DataIPeriodo = FormatDateTime(CDate("01/01/" & cmbPeriodoAnno.SelectedValue), DateFormat.ShortDate)
                            DataFPeriodo = FormatDateTime(CDate("31/03/" & cmbPeriodoAnno.SelectedValue), DateFormat.ShortDate)
                        Case 23
                            DataIPeriodo = FormatDateTime(CDate("01/04/" & cmbPeriodoAnno.SelectedValue), DateFormat.ShortDate)
                            DataFPeriodo = FormatDateTime(CDate("30/06/" & cmbPeriodoAnno.SelectedValue), DateFormat.ShortDate)
                        Case 33
                            DataIPeriodo = FormatDateTime(CDate("01/07/" & cmbPeriodoAnno.SelectedValue), DateFormat.ShortDate)
                            DataFPeriodo = FormatDateTime(CDate("30/09/" & cmbPeriodoAnno.SelectedValue), DateFormat.ShortDate)
                        Case 43
                            DataIPeriodo = FormatDateTime(CDate("01/10/" & cmbPeriodoAnno.SelectedValue), DateFormat.ShortDate)
                            DataFPeriodo = FormatDateTime(CDate("31/12/" & cmbPeriodoAnno.SelectedValue), DateFormat.ShortDate)
                    End Select
                End If

                ' The editing date starts at the first day of the new period.
                dtpGiorno.Value = FormatDateTime(DataIPeriodo, DateFormat.ShortDate)

                RiempiLista()

            End If
        End If
    End Sub

#Region "Lista"

    ''' <summary>
    ''' Rebuilds the grid's data source from the database for the current PartitaIVA, IdDispositivo
    ''' and period bounds.
    ''' </summary>
    Private Sub RiempiLista()
        On Error GoTo errori
        'riempio la lista dei corrispettivi
        Dim rstRiempiLista As New ADODB.Recordset

        ' The wait cursor is shown while the query runs.
        Cursor.Current = Cursors.WaitCursor

        ' Inserting a row is enabled once a period has been loaded.
        cmdInsRigo.Enabled = True

        ' The table is emptied first so that the fill does not add the new period's rows to the
        ' old ones.
        dtsCorrispettivi.Tables("CORRISPETTIVO").Clear()

        ' Single quotes are doubled so the text values stay inside their SQL literals. The dates
        ' go between # signs in month/day/year order, as Access SQL expects whatever the locale.
        ' Both bounds are inclusive and rows come back in day order.
        rstRiempiLista.Open("SELECT * FROM CORRISPETTIVO WHERE PartitaIVA='" & Replace(PartitaIVA, "'", "''") & "' AND IdDispositivo='" & Replace(IdDispositivo, "'", "''") & "' AND Giorno>=#" & Format(DataIPeriodo, "MM/dd/yyyy") & "# AND Giorno<=#" & Format(DataFPeriodo, "MM/dd/yyyy") & "# ORDER BY Giorno", Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
        ' The recordset's rows are loaded into the CORRISPETTIVO table of dtsCorrispettivi, which
        ' the grid is then bound to and redrawn from.
        rstRiempiLista.Fill(dtsCorrispettivi, "CORRISPETTIVO")
        rptcListaCorrispettivi.SetDataBinding(dtsCorrispettivi, "CORRISPETTIVO")
        rptcListaCorrispettivi.Refresh()

        Exit Sub
errori:
        ' "A" runs the failing statement again, "B" leaves the method, "S" closes the form, "X"
        ' ends the application and "N" goes on with the statement after the failure.
        Select Case GestioneERRORE(Err.Number, Err.Description, Me.Text & " RiempiLista", False)
            Case "A" : Resume
            Case "B" : Exit Sub
            Case "S" : Close()
            Case "X" : End
            Case "N" : Resume Next
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Dispatches the toolbar commands by key; unknown keys do nothing.
    ''' </summary>
    Private Sub uiCommandManagerStandard_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles uiCommandManagerStandard.CommandClick
        On Error GoTo errori

        Select Case e.Command.Key

            Case "cmdCambiaModello"
                ' Errors raised while closing are ignored. Closing also fires FormClosing, which
                ' shows frmGestioneModello again. After On Error GoTo 0 the errori handler is off
                ' for the rest of this call.
                On Error Resume Next
                Me.Close()
                On Error GoTo 0

            Case "cmdInformazioniSu"
                Dim frmAbout As New frmAbout
                frmAbout.ShowDialog()

            Case "cmdModificaGiorno"
                ModificaRigo()

            Case "cmdEliminaGiorno"
                ' Delete asks only when the grid has rows, and No is the default button.
                If Not rptcListaCorrispettivi.RecordCount = 0 Then
                    If MsgBox("Confermi la cancellazione del rigo?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Elimina corrispettivo") = MsgBoxResult.Yes Then
                        EliminaRigo()
                    End If
                End If

            Case "cmdStampaElenco"
                ' The grid itself is printed in landscape, titled "Corrispettivi" and footed with
                ' today's date, through a preview form given this form as owner.
                If Not rptcListaCorrispettivi.RecordCount = 0 Then
                    Dim strTitoloStampa As String
                    strTitoloStampa = "Corrispettivi"
                    printDocument.GridEX = rptcListaCorrispettivi
                    printDocument.DocumentName = strTitoloStampa
                    printDocument.PageHeaderCenter = strTitoloStampa
                    printDocument.PageFooterCenter = FormatDateTime(Now, DateFormat.ShortDate)
                    printDocument.DefaultPageSettings.Landscape = True
                    Dim frmPrintPreview As New frmPrintPreview
                    frmPrintPreview.Show(printDocument, Me, Me.Text)
                End If

            Case "cmdEsporta"
                ' The export dialog gets the company register number, the period shown in its
                ' title, the period bounds and the simplified-company flag split over two opposite
                ' options.
                Dim frmEsporta As New frmEsportaCorrispettivi
                frmEsporta.txtNRegCorrispettivi.Value = NRegistroAzienda
                frmEsporta.Text += " " & cmbPeriodoMese.Text & " " & cmbPeriodoAnno.Text
                frmEsporta.PeriodoEsportazioneDa = DataIPeriodo
                frmEsporta.PeriodoEsportazioneA = DataFPeriodo
                frmEsporta.optSemplificata0.Checked = AziendaSemplificata
                frmEsporta.optSemplificata1.Checked = Not AziendaSemplificata
                frmEsporta.ShowDialog()

            Case "cmdCodiciIVA"
                Dim frmTabelleCodiciIVA As New frmTabelleCodiciIVA
                frmTabelleCodiciIVA.Show()

            Case "cmdVariazioneMassiva"
                ' The mass-change form is set up with the period bounds and the current Cassa1,
                ' Ricavo1 and cost-centre entries before it is shown modally.
                frmVariazioneMassivaContiPeriodo.RichiamaVariazioneMassivaConti(DataIPeriodo, _
                                                                                DataFPeriodo, _
                                                                                txtCassa1.Text, _
                                                                                txtRicavo1.Text, _
                                                                                txtCentroCosto.Text)
                frmVariazioneMassivaContiPeriodo.ShowDialog()

                ' The list is reloaded afterwards so that the grid shows any records the mass
                ' change altered.
                RiempiLista()

            Case "cmdAddColonne"
                ' Opens the grid's column chooser, owned by this form's owner.
                rptcListaCorrispettivi.ShowFieldChooser(Me.Owner, "Lista Corrispettivi")

        End Select

        Exit Sub
errori:
        Select Case GestioneERRORE(Err.Number, Err.Description, Me.Text & " - uiCommandManagerStandard_CommandClick " & e.Command.Key, False)
            Case "A" : Resume
            Case "B" : Exit Sub
            Case "S" : Me.Close()
            Case "X" : End
            Case "N" : Resume Next
        End Select
    End Sub

    ''' <summary>
    ''' Whatever closes this form, the model-management form is shown again.
    ''' </summary>
    Private Sub frmModello_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmGestioneModello.Show()
    End Sub

#Region "Modifica e Aggiungi"

    ''' <summary>
    ''' Only real record rows open for editing; other row types of the grid are ignored. The first
    ''' selected item is used as the clicked row.
    ''' </summary>
    Private Sub rptcListaCorrispettivi_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles rptcListaCorrispettivi.RowDoubleClick
        On Error GoTo errori
        If Not rptcListaCorrispettivi.RowCount = 0 Then
            Dim Row As Janus.Windows.GridEX.GridEXRow
            Row = rptcListaCorrispettivi.SelectedItems(0).GetRow
            If Row.RowType = Janus.Windows.GridEX.RowType.Record Then
                ModificaRigo()
            End If
        End If
        Exit Sub
errori:
        Select Case GestioneERRORE(Err.Number, Err.Description, Me.Text & " rptcListaCorrispettivi_RowDoubleClick", False)
            Case "A" : Resume
            Case "B" : Exit Sub
            Case "S" : Me.Close()
            Case "X" : End
            Case "N" : Resume Next
        End Select
    End Sub

    ''' <summary>
    ''' Copies the selected grid row into the editing controls and removes it from the grid. A
    ''' nonzero txtImponibile is taken to mean a day is still in the editor; the user must confirm
    ''' before it is overwritten, and No is the default.
    ''' </summary>
    Private Sub ModificaRigo()
        On Error GoTo errori
        Dim RowGrid As Janus.Windows.GridEX.GridEXRow

        If Not rptcListaCorrispettivi.RowCount = 0 Then
            If Not txtImponibile.Value = 0 Then
                If MsgBox("Il giorno " & dtpGiorno.Text & " non è stato salvato. Continuare?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Controllo") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' Every cell is read before RowGrid.Delete at the end, so that order must be kept.
            RowGrid = rptcListaCorrispettivi.SelectedItems(0).GetRow
            If RowGrid.RowType = Janus.Windows.GridEX.RowType.Record Then
                'i dati trovati li carico in alcuni controlli
                lblID.Text = RowGrid.Cells.Item("ID").Value
                lblIDFile.Text = RowGrid.Cells.Item("IDFile").Value

                dtpGiorno.Value = FormatDateTime(CDate(RowGrid.Cells.Item("Giorno").Value), DateFormat.ShortDate)
                txtImponibile.Value = RowGrid.Cells.Item("Imponibile").Value
                txtImposta.Value = RowGrid.Cells.Item("Imposta").Value
                txtAliquota.Value = RowGrid.Cells.Item("Aliquota").Value
                cmbNatura.SelectedValue = RowGrid.Cells.Item("Natura").Value
                txtRiferimentoNormativo.Text = RowGrid.Cells.Item("RiferimentoNormativo").Value
                txtCodiceIVA.Text = RowGrid.Cells.Item("CodiceIVA").Value

                'Carico i controlli dei conti e degli importi
                txtRicavo1.Text = RowGrid.Cells.Item("Ricavo1").Value
                txtRicavo2.Text = RowGrid.Cells.Item("Ricavo2").Value
                txtRicavo3.Text = RowGrid.Cells.Item("Ricavo3").Value
                txtRicavo4.Text = RowGrid.Cells.Item("Ricavo4").Value
                txtRicavo5.Text = RowGrid.Cells.Item("Ricavo5").Value

                txtCassa1.Text = RowGrid.Cells.Item("Cassa1").Value
                txtCassa2.Text = RowGrid.Cells.Item("Cassa2").Value
                txtCassa3.Text = RowGrid.Cells.Item("Cassa3").Value
                txtCassa4.Text = RowGrid.Cells.Item("Cassa4").Value
                txtCassa5.Text = RowGrid.Cells.Item("Cassa5").Value

                ' The first cash and revenue amounts go into labels, formatted to two decimals;
                ' slots 2 to 5 use numeric boxes.
                lblImportoCassa1.Text = FormatNumber(RowGrid.Cells.Item("ImportoCassa1").Value, 2)
                lblImportoRicavo1.Text = FormatNumber(RowGrid.Cells.Item("ImportoRicavo1").Value, 2)

                txtImportoCassa2.Value = RowGrid.Cells.Item("ImportoCassa2").Value
                txtImportoCassa3.Value = RowGrid.Cells.Item("ImportoCassa3").Value
                txtImportoCassa4.Value = RowGrid.Cells.Item("ImportoCassa4").Value
                txtImportoCassa5.Value = RowGrid.Cells.Item("ImportoCassa5").Value

                txtImportoRicavo2.Value = RowGrid.Cells.Item("ImportoRicavo2").Value
                txtImportoRicavo3.Value = RowGrid.Cells.Item("ImportoRicavo3").Value
                txtImportoRicavo4.Value = RowGrid.Cells.Item("ImportoRicavo4").Value
                txtImportoRicavo5.Value = RowGrid.Cells.Item("ImportoRicavo5").Value

                txtCentroCosto.Text = RowGrid.Cells.Item("CentroCosto").Value

                ' A blank cost centre falls back to the company default CentroCostoAzienda.
                If Trim(txtCentroCosto.Text) = "" Then
                    txtCentroCosto.Text = CentroCostoAzienda
                End If
                ' Each account code left empty gets the company default for its slot, and only
                ' when that slot's amount is nonzero. For slot 1 the amount is read back from the
                ' formatted label with CDec.
                If CDec(lblImportoCassa1.Text) <> 0 Then
                    If txtCassa1.Text = "" Then
                        txtCassa1.Text = CassaAzienda(1)
                    End If
                End If
                If txtImportoCassa2.Value <> 0 Then
                    If txtCassa2.Text = "" Then
                        txtCassa2.Text = CassaAzienda(2)
                    End If
                End If
                If txtImportoCassa3.Value <> 0 Then
                    If txtCassa3.Text = "" Then
                        txtCassa3.Text = CassaAzienda(3)
                    End If
                End If
                If txtImportoCassa4.Value <> 0 Then
                    If txtCassa4.Text = "" Then
                        txtCassa4.Text = CassaAzienda(4)
                    End If
                End If
                If txtImportoCassa5.Value <> 0 Then
                    If txtCassa5.Text = "" Then
                        txtCassa5.Text = CassaAzienda(5)
                    End If
                End If
                If CDec(lblImportoRicavo1.Text) <> 0 Then
                    If txtRicavo1.Text = "" Then
                        txtRicavo1.Text = RicavoAzienda(1)
                    End If
                End If
                If txtImportoRicavo2.Value <> 0 Then
                    If txtRicavo2.Text = "" Then
                        txtRicavo2.Text = RicavoAzienda(2)
                    End If
                End If
                If txtImportoRicavo3.Value <> 0 Then
                    If txtRicavo3.Text = "" Then
                        txtRicavo3.Text = RicavoAzienda(3)
                    End If
                End If
                If txtImportoRicavo4.Value <> 0 Then
                    If txtRicavo4.Text = "" Then
                        txtRicavo4.Text = RicavoAzienda(4)
                    End If
                End If
                If txtImportoRicavo5.Value <> 0 Then
                    If txtRicavo5.Text = "" Then
                        txtRicavo5.Text = RicavoAzienda(5)
                    End If
                End If

                ' The row leaves the grid's list once its values are in the controls, so the
                ' record remains only in the editor.
                RowGrid.Delete()
            End If
        End If
        Exit Sub
errori:
        Select Case GestioneERRORE(Err.Number, Err.Description, Me.Text & " ModificaRigo", False)
            Case "A" : Resume
            Case "B" : Exit Sub
            Case "S" : Me.Close()
            Case "X" : End
            Case "N" : Resume Next
        End Select
    End Sub

#End Region

End Class
