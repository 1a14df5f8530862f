' Bulk-edits the account fields of CORRISPETTIVO rows for one VAT number, device and date range.
' RichiamaVariazioneMassivaConti must run first: it stores the period, pre-fills the fields with
' the main accounts, and loads the filter combo. The button handler then uses ControlloDati to
' check the input. If the input passes, it walks every row in the stored period and overwrites
' only the fields whose checkbox is ticked. PartitaIVA, IdDispositivo and the connection Base are
' shared values used by both queries.
Imports System.Diagnostics.EventLog
Imports Janus.Windows.GridEX
Imports ADODB
Public Class frmVariazioneMassivaContiPeriodo
    ''' <summary>
    ''' The period bounds are set by RichiamaVariazioneMassivaConti and read again by the update
    ''' query, so both queries cover the same days.
    ''' </summary>
    Private PeriodoDa As Date
    Private PeriodoA As Date
    Sub RichiamaVariazioneMassivaConti(ByVal rPeriodoDa As Date, ByVal rPeriodoA As Date, ByVal CassaPrincipale As String, ByVal RicavoPrincipale As String, ByVal CentroCosto As String)
        PeriodoDa = rPeriodoDa
        PeriodoA = rPeriodoA
        stbModello.Panels("lblAzienda").Visible = True
        ' Status bar shows the VAT number and device the edit will apply to.
        stbModello.Panels("lblAzienda").Text = PartitaIVA & " - Dispositivo: " & IdDispositivo
        stbModello.Panels("pgbTempo").Visible = False
        txtCassa1.Text = CassaPrincipale
        txtRicavo1.Text = RicavoPrincipale
        txtCentroCosto.Text = CentroCosto
        cmbNatura.Items.Clear()
        ' "*" is the sentinel value meaning no filter; the update handler checks for it
        ' explicitly.
        cmbNatura.Items.Add("Tutto", "*")
        Dim RsTmp As New Recordset
        ' Doubling single quotes keeps the values inside the SQL string literal. The #MM/dd/yyyy#
        ' literals fix month-first order regardless of the machine's locale.
        RsTmp.Open("SELECT Aliquota" & " FROM CORRISPETTIVO" &
            " WHERE PartitaIVA='" & Replace(PartitaIVA, "'", "''") & "'" &
            " AND IdDispositivo='" & Replace(IdDispositivo, "'", "''") & "'" &
            " AND Giorno>=#" & Format(PeriodoDa, "MM/dd/yyyy") & "#" &
            " AND Giorno<=#" & Format(PeriodoA, "MM/dd/yyyy") & "#" &
            " AND Aliquota<>0 GROUP BY Aliquota",
        Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
        Do Until RsTmp.EOF
            If IsDBNull(RsTmp("Aliquota").Value) = False Then
                ' Each distinct non-zero rate found in the period becomes a filter entry, using
                ' its CStr text as both caption and value.
                cmbNatura.Items.Add(CStr(RsTmp("Aliquota").Value), CStr(RsTmp("Aliquota").Value))
            End If
            RsTmp.MoveNext()
        Loop
        RsTmp.Close()
        ' The N1–N6 entries match the Natura column rather than Aliquota.
        cmbNatura.Items.Add("N1 escluse ex art.15", "N1")
        cmbNatura.Items.Add("N2 non soggette", "N2")
        cmbNatura.Items.Add("N3 non imponibili", "N3")
        cmbNatura.Items.Add("N4 esenti", "N4")
        cmbNatura.Items.Add("N5 regime del margine", "N5")
        cmbNatura.Items.Add("N6 altro non IVA", "N6")
        cmbNatura.SelectedValue = "*"
    End Sub

    Private Sub cmdEsportaMassivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsportaMassivo.Click
        If ControlloDati() = True Then
            Dim RsTmp As New Recordset
            ' Opened with optimistic locking so each row can be edited and written back in place.
            RsTmp.Open("SELECT *" & " FROM CORRISPETTIVO" &
                " WHERE PartitaIVA='" & Replace(PartitaIVA, "'", "''") & "'" &
                " AND IdDispositivo='" & Replace(IdDispositivo, "'", "''") & "'" &
                " AND Giorno>=#" & Format(PeriodoDa, "MM/dd/yyyy") & "#" &
                " AND Giorno<=#" & Format(PeriodoA, "MM/dd/yyyy") & "#",
            Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
            Do Until RsTmp.EOF
                If chkCassa.Checked = True Then
                    RsTmp("Cassa1").Value = txtCassa1.Text
                End If
                If chkCentroCosto.Checked = True Then
                    RsTmp("CentroCosto").Value = txtCentroCosto.Text
                End If
                If chkCodiceIVA.Checked = True Then
                    ' With "replace all" chosen, every row gets the new code. Otherwise only rows
                    ' whose code equals txtCodiceIVAOrig are changed, plus rows with a null code.
                    If optSostituisciTutti.Checked = True Then
                        RsTmp("CodiceIVA").Value = txtCodiceIVA.Text
                    Else
                        If IsDBNull(RsTmp("CodiceIVA").Value) = False Then
                            If RsTmp("CodiceIVA").Value = txtCodiceIVAOrig.Text Then RsTmp("CodiceIVA").Value = txtCodiceIVA.Text
                        Else
                            RsTmp("CodiceIVA").Value = txtCodiceIVA.Text
                        End If

                    End If

                End If
                If chkRicavo.Checked = True Then
                    ' A filter value is compared with both Aliquota (as CStr text) and Natura. For
                    ' example, "N2" changes rows with Natura N2, while a rate value such as "10"
                    ' changes rows whose Aliquota converts to "10".
                    If cmbNatura.SelectedValue = "*" Then
                        RsTmp("Ricavo1").Value = txtRicavo1.Text
                    Else
                        If IsDBNull(RsTmp("Aliquota").Value) = False Then
                            If CStr(RsTmp("Aliquota").Value) = cmbNatura.SelectedValue Then RsTmp("Ricavo1").Value = txtRicavo1.Text
                        End If
                        If IsDBNull(RsTmp("Natura").Value) = False Then
                            If RsTmp("Natura").Value = cmbNatura.SelectedValue Then RsTmp("Ricavo1").Value = txtRicavo1.Text
                        End If
                    End If
                End If
                ' Each row is written before moving on, so a failure partway leaves earlier rows
                ' already changed.
                RsTmp.Update()
                RsTmp.MoveNext()
            Loop
            RsTmp.Close()
            ' The form closes only after the whole loop. If validation fails, it stays open.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Checks only the ticked options and stops at the first empty field, focusing it. Returns True
    ''' when nothing fails.
    ''' </summary>
    Private Function ControlloDati() As Boolean
        ControlloDati = True
        If chkCassa.Checked = True Then
            If Trim(txtCassa1.Text) = "" Then
                MsgBox("Indicare il conto cassa da sostituire.", MsgBoxStyle.Exclamation, "Controllo")
                txtCassa1.Focus()
                ControlloDati = False
                Exit Function
            End If
        End If
        If chkCentroCosto.Checked = True Then
            If Trim(txtCentroCosto.Text) = "" Then
                MsgBox("Indicare il centro di costo da sostituire.", MsgBoxStyle.Exclamation, "Controllo")
                txtCentroCosto.Focus()
                ControlloDati = False
                Exit Function

            End If
        End If
        If chkRicavo.Checked = True Then
            If Trim(txtRicavo1.Text) = "" Then
                MsgBox("Indicare il ricavo da sostituire.", MsgBoxStyle.Exclamation, "Controllo")
                txtRicavo1.Focus()
                ControlloDati = False
                Exit Function
            End If
        End If
    End Function

    Private Sub optSostituisciSeUguale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSostituisciSeUguale.CheckedChanged
        ' The original-code box is editable only in "replace if equal" mode, the only mode that
        ' reads it.
        txtCodiceIVAOrig.Enabled = optSostituisciSeUguale.Checked
    End Sub
End Class
