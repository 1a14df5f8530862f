' Maintains the CODICIIVABPOINT table of VAT codes through a grid listing every row and an edit
' panel holding one code's description, rate, nature and preferred flag. Double-clicking a grid
' row or leaving the code field loads that record into the panel. The save command validates the
' panel, writes the row keyed by Codice and reloads the grid, while delete removes the row with
' the typed code. Every database call goes through the shared connection Base, and after each
' save, delete or discard SvuotaCampi clears the panel before RiempiLista rebinds the grid.
Imports System.Globalization
Public Class frmTabelleCodiciIVA

#Region "Dichiarazioni UI"


#End Region

    Public Sub New()
        InitializeComponent()
        ' The combo is filled in the constructor, before Load runs SvuotaCampi, so that setting
        ' its SelectedValue to an empty string finds a matching entry.
        RiempiComboNatura()
    End Sub
    Private Sub RiempiComboNatura()

        cmbNatura.Items.Clear()
        ' The blank first entry stands for "no nature"; SvuotaCampi and the record loader select
        ' it through an empty SelectedValue, and SelectedIndex 0 picks it here.
        cmbNatura.Items.Add("", "")
        cmbNatura.Items.Add("N1 escluse ex art.15", "N1")
        cmbNatura.Items.Add("N2 non soggette", "N2")
        cmbNatura.Items.Add("N2.1 non soggette ad IVA ai sensi degli artt. da 7 a 7-septies del DPR 633/72", "N2.1")
        cmbNatura.Items.Add("N2.2  non soggette - altri casi", "N2.2")
        cmbNatura.Items.Add("N3 non imponibili", "N3")
        cmbNatura.Items.Add("N3.1 non imponibili - esportazioni", "N3.1")
        cmbNatura.Items.Add("N3.2 non imponibili - cessioni intracomunitarie", "N3.2")
        cmbNatura.Items.Add("N3.3 non imponibili - cessioni verso San Marino", "N3.3")
        cmbNatura.Items.Add("N3.4 non imponibili - operazioni assimilate alle cessioni all'esportazione", "N3.4")
        cmbNatura.Items.Add("N3.5 non imponibili - a seguito di dichiarazioni d'intento", "N3.5")
        cmbNatura.Items.Add("N3.6 non imponibili - altre operazioni che non concorrono alla formazione del plafond", "N3.6")
        cmbNatura.Items.Add("N4 esenti", "N4")
        cmbNatura.Items.Add("N5 regime del margine / IVA non esposta in fattura", "N5")
        cmbNatura.Items.Add("N6 inversione contabile (reverse charge)", "N6")
        cmbNatura.Items.Add("N6.1 inversione contabile - cessione di rottami e altri materiali di recupero", "N6.1")
        cmbNatura.Items.Add("N6.2 inversione contabile - cessione di oro e argento puro", "N6.2")
        cmbNatura.Items.Add("N6.3 inversione contabile - subappalto nel settore edile", "N6.3")
        cmbNatura.Items.Add("N6.4 inversione contabile - cessione di fabbricati", "N6.4")
        cmbNatura.Items.Add("N6.5 inversione contabile - cessione di telefoni cellulari", "N6.5")
        cmbNatura.Items.Add("N6.6 inversione contabile - cessione di prodotti elettronici", "N6.6")
        cmbNatura.Items.Add("N6.7 inversione contabile - prestazioni comparto edile e settori connessi", "N6.7")
        cmbNatura.Items.Add("N6.8 inversione contabile - operazioni settore energetico", "N6.8")
        cmbNatura.Items.Add("N6.9 inversione contabile - altri casi", "N6.9")
        cmbNatura.Items.Add("N7 IVA assolta in altro stato UE", "N7")
        cmbNatura.SelectedIndex = 0
    End Sub

    Private Sub frmTabelleCodiciIVA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Replaces the grid's built-in group-by prompt and empty-grid message with Italian texts.
        rptcListaTabella.BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.DropZoneForGroupByBox) = "Trascina qui la colonna per raggruppare"
        rptcListaTabella.BuiltInTexts(Janus.Windows.GridEX.GridEXBuiltInText.NoDataToDisplay) = "Nessun dato da visualizzare"
        RiempiLista()
        SvuotaCampi()
    End Sub

    Private Sub RiempiLista()
        'ListaTabella
        'On Error GoTo L0
        Dim objDatiEsistenti As New ADODB.Recordset
        Dim dsDatiEsistenti As DataSet
        ' The form is disabled and a wait cursor shown while the whole table is read, then both
        ' are restored once the grid is bound.
        Enabled = False
        Cursor.Current = Cursors.WaitCursor

        'carico la tabella dal recordset objDatiEsistenti (Fill)
        dsDatiEsistenti = New DataSet

        ' Reads every row ordered by Codice. The table name given to Fill must match the data
        ' member passed to SetDataBinding, or the grid binds to nothing.
        objDatiEsistenti.Open("SELECT * FROM CODICIIVABPOINT ORDER BY Codice", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        objDatiEsistenti.Fill(dsDatiEsistenti, "CODICIIVABPOINT")
        rptcListaTabella.SetDataBinding(dsDatiEsistenti, "CODICIIVABPOINT")
        rptcListaTabella.Refetch()

        Cursor.Current = Cursors.Default
        Enabled = True

        Exit Sub
L0:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - RiempiLista", False) = "N" Then
            Exit Sub
        Else
            Resume Next
        End If
    End Sub
    Private Sub Salva()
        'On Error GoTo L0
        Dim ObjGesTabella As New ADODB.Recordset

        If ControllaDati() = False Then Exit Sub

        If chkPrevalente.Checked Then
            ' When this code is marked preferred, clear the flag on every row with the same rate
            ' and nature first, so each rate/nature pair keeps only one preferred code. This row
            ' is cleared too and set again below from chkPrevalente.
            Base.Execute("UPDATE CODICIIVABPOINT SET Prevalente=0 WHERE P=" & ItaToAng(txtP.Value) & " AND Natura='" & cmbNatura.SelectedValue & "'")
        End If

        ObjGesTabella.Open("SELECT * FROM CODICIIVABPOINT WHERE Codice='" & Replace(txtCodice.Text, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        ' Acts as an upsert keyed by Codice: with no match a new row is added, otherwise the found
        ' row is overwritten field by field.
        If ObjGesTabella.EOF Then
            ObjGesTabella.AddNew()
        End If
        ObjGesTabella.Fields("Codice").Value = txtCodice.Text
        ObjGesTabella.Fields("Descrizione").Value = txtDescrizione.Text
        ObjGesTabella.Fields("P").Value = txtP.Value
        ObjGesTabella.Fields("Natura").Value = cmbNatura.SelectedValue
        ' Written after the bulk reset above, so this row ends up as the only preferred code for
        ' its rate and nature when the box is checked.
        ObjGesTabella.Fields("Prevalente").Value = chkPrevalente.Checked


        ' After the write, the panel is cleared and the grid reloaded, so it also shows the flags
        ' that the earlier UPDATE reset on other rows.
        ObjGesTabella.Update()
        ObjGesTabella.Close()
        SvuotaCampi()
        RiempiLista()

        Exit Sub
L0:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - Salva", False) = "N" Then
            Exit Sub
        Else
            Resume Next
        End If
    End Sub
    Private Sub uiCommandManagerStandard_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles _
        UiCommandBarBottoni.CommandClick, UiCommandBarMenu.CommandClick
        Select Case e.Command.Key
            Case "cmdSalva"
                Salva()
            Case "cmdAnnulla"
                ' Discarding asks for confirmation only while cmdSalva is enabled, with No as the
                ' default button. Yes runs Salva, which clears and reloads by itself, and No
                ' clears and reloads without writing.
                If uiCommandManagerStandard.Commands("cmdSalva").IsEnabled Then
                    If MsgBox("Salvo le modifiche?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                        Salva()
                    Else
                        SvuotaCampi()
                        RiempiLista()
                    End If
                Else
                    SvuotaCampi()
                    RiempiLista()
                End If
            Case "cmdElimina"
                ' Delete needs a non-blank code and confirmation. The key is the text as typed, so
                ' a code that is not in the table deletes nothing.
                If Trim(txtCodice.Text) <> "" Then
                    If MsgBox("Confermi eliminazione?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                        Base.Execute("DELETE * FROM CODICIIVABPOINT WHERE Codice='" & Replace(txtCodice.Text, "'", "''") & "'")
                        SvuotaCampi()
                        RiempiLista()
                    End If
                End If
            Case "cmdStampa"
                ' The caption becomes the print job name and page header, and the footer shows the
                ' current short date, before the preview form opens.
                printDocument.DocumentName = Me.Text
                printDocument.PageHeaderCenter = Me.Text
                printDocument.PageFooterCenter = FormatDateTime(Now, DateFormat.ShortDate)
                Dim frmPrintPreview As New frmPrintPreview
                frmPrintPreview.Show(printDocument, Me, Me.Text)
        End Select
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and, except for the
    ''' nature cutoff, moves focus to the field; True survives only if every check passes. For
    ''' example, rate 22 with N4 fails at the nature check, rate 22 with N6.1 passes because only
    ''' the undivided codes N1, N2, N3, N4, N5 and N7 demand a zero rate, and rate 0 with N3 gets
    ''' past that check but fails the cutoff below.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        ControllaDati = True
        If Trim(txtCodice.Text) = "" Then
            MsgBox("Campo Codice obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            ControllaDati = False
            txtCodice.Focus()
            Exit Function
        Else
            ' The literal "***" is reserved. It is compared untrimmed and exactly, so surrounding
            ' spaces let it through.
            If txtCodice.Text = "***" Then
                MsgBox("Codice non utilizzabile.", MsgBoxStyle.Exclamation, "Controllo Dati")
                ControllaDati = False
                txtCodice.Focus()
                Exit Function
            End If
        End If
        If Trim(txtDescrizione.Text) = "" Then
            MsgBox("Campo Descrizione obbligatorio.", MsgBoxStyle.Exclamation, "Controllo")
            ControllaDati = False
            txtDescrizione.Focus()
            Exit Function
        End If

        If txtP.Value > 100 Then
            MsgBox("Aliquota iva superiore a 100.", MsgBoxStyle.Exclamation, "Controllo")
            ControllaDati = False
            txtP.Focus()
            Exit Function
        End If

        If txtP.Value > 0 Then
            Select Case cmbNatura.SelectedValue
                Case "N1", "N2", "N3", "N4", "N5", "N7"
                    MsgBox("Per la Natura scelta l'aliquota iva deve essere 0.", MsgBoxStyle.Exclamation, "Controllo")
                    ControllaDati = False
                    txtP.Focus()
                    Exit Function
            End Select
        End If

        Select Case cmbNatura.SelectedValue
            Case "N2", "N3", "N6"
                'nature non più valide dal 2021
                If CDate(FormatDateTime(Now, DateFormat.ShortDate)) >= CDate(FormatDateTime(CDate("01/01/2021"), DateFormat.ShortDate)) Then
                    MsgBox("Natura non valida dal 01/01/2021", MsgBoxStyle.Information, "Controllo:")
                    Return False
                End If
        End Select
    End Function

    Private Sub rptcListaTabella_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles rptcListaTabella.RowDoubleClick
        ' A double-click on an empty grid is ignored. Otherwise the row's second cell is taken as
        ' the code, and the lost-focus handler is reused to fill the panel from the table.
        If rptcListaTabella.RowCount = 0 Then Exit Sub
        txtCodice.Text = e.Row.Cells(1).Value
        txtCodice_LostFocus(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Resets the panel to a blank new record: empty texts, rate 0, the blank nature entry and the
    ''' preferred flag off.
    ''' </summary>
    Private Sub SvuotaCampi()
        txtCodice.Text = ""
        txtDescrizione.Text = ""
        txtP.Value = 0
        cmbNatura.SelectedValue = ""
        chkPrevalente.Checked = False
    End Sub

    Private Sub txtCodice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodice.KeyPress
        ' A typed apostrophe is swapped out instead of being entered in the code. Every query
        ' built from the code still doubles apostrophes, which also handles pasted text.
        If e.KeyChar = "'" Then e.KeyChar = ""
    End Sub

    Private Sub txtCodice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodice.LostFocus
        Dim ObjGestTabella As New ADODB.Recordset

        ' Read-only, forward-only lookup of the typed code. When it is found, DBNull in the
        ' description, nature or flag becomes an empty or false value.
        ObjGestTabella.Open("SELECT * FROM CODICIIVABPOINT WHERE Codice='" & Replace(txtCodice.Text, "'", "''") & "'", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not ObjGestTabella.EOF Then
            If Not IsDBNull(ObjGestTabella.Fields("Descrizione").Value) Then txtDescrizione.Text = ObjGestTabella.Fields("Descrizione").Value Else txtDescrizione.Text = ""
            txtP.Value = ObjGestTabella.Fields("P").Value

            If Not IsDBNull(ObjGestTabella.Fields("Natura").Value) Then cmbNatura.SelectedValue = ObjGestTabella.Fields("Natura").Value Else cmbNatura.SelectedValue = ""

            If Not IsDBNull(ObjGestTabella.Fields("Prevalente").Value) Then chkPrevalente.Checked = ObjGestTabella.Fields("Prevalente").Value Else chkPrevalente.Checked = False

        Else
            ' For an unknown code only the other fields are reset and the code text stays, so
            ' typing a new code and tabbing away starts a new record.
            txtDescrizione.Text = ""
            txtP.Value = 0
            cmbNatura.SelectedValue = ""
            chkPrevalente.Checked = False
        End If

        ObjGestTabella.Close()


    End Sub


End Class
