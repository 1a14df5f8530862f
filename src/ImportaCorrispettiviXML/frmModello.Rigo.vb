' Edits corrispettivo rows for the current PartitaIVA and IdDispositivo in the CORRISPETTIVO table
' through ADODB. Input moves from the form fields through ControlloFormaleRigo, then into
' InserisciRigo, which deletes any row with the same ID and appends a new one. Every statement is
' scoped by ComandoCorrispettivo, which supplies the first two positional parameters. Value-change
' handlers call QuadraImporti, so the first cassa and ricavo labels hold whatever the other
' entries leave over. On an error, GestioneERRORE returning "N" resumes at the next statement; any
' other answer runs End, which stops the program.
Imports System.ComponentModel
Imports System.Runtime.InteropServices.Marshal
Imports ADODB
Imports Janus.Windows.GridEX
Imports ImportaCorrispettiviXML.basModulo

Partial Public Class frmModello
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Stores an edit as a delete followed by an insert. The ID field is never written on the new
    ''' record, so ID only decides which old row is removed.
    ''' </summary>
    Private Sub InserisciRigo(ID As Integer, IDFile As String, Giorno As Date, Imponibile As Decimal, Imposta As Decimal, Aliquota As Decimal, Natura As String, RiferimentoNormativo As String, CodiceIVA As String, CentroCosto As String, Ricavo1 As String, ImportoRicavo1 As Decimal, Cassa1 As String, ImportoCassa1 As Decimal, Ricavo2 As String, ImportoRicavo2 As Decimal, Cassa2 As String, ImportoCassa2 As Decimal, Ricavo3 As String, ImportoRicavo3 As Decimal, Cassa3 As String, ImportoCassa3 As Decimal, Ricavo4 As String, ImportoRicavo4 As Decimal, Cassa4 As String, ImportoCassa4 As Decimal, Ricavo5 As String, ImportoRicavo5 As Decimal, Cassa5 As String, ImportoCassa5 As Decimal)

        Dim Rs As Recordset
        Dim Modificato As Boolean
        Dim Cmd As Command



        On Error GoTo ErroreGestito

        Cmd = ComandoCorrispettivo("DELETE * FROM CORRISPETTIVO WHERE PartitaIVA=? AND IdDispositivo=? AND ID=?")
        ' Appended after the two parameters from ComandoCorrispettivo, so it binds to the third
        ' "?". ADO parameters are positional, so this order must match the SQL.
        Cmd.Parameters.Append(Cmd.CreateParameter("ID", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , ID))
        Cmd.Execute()

        Base.Close()
        Base.Open()

        Modificato = False
        ' Flags the row when the summed amounts of entries 2–5 are nonzero. Example: ImportoCassa3
        ' = 10 gives True. Because the amounts are added, values that cancel out, such as 5 and
        ' −5, leave it False.
        If ImportoRicavo2 + ImportoRicavo3 + ImportoRicavo4 + ImportoRicavo5 + ImportoCassa2 + ImportoCassa3 + ImportoCassa4 + ImportoCassa5 <> 0 Then Modificato = True


        Rs = New Recordset

        ' Opens a keyset, optimistic-lock recordset over this company's and device's rows only to
        ' call AddNew on it. PartitaIVA and IdDispositivo come from ComandoCorrispettivo.
        Cmd = ComandoCorrispettivo("SELECT * FROM CORRISPETTIVO WHERE PartitaIVA=? AND IdDispositivo=?")
        Rs.Open(Cmd, , CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)

        Rs.AddNew()
        Rs.Fields("PartitaIVA").Value = PartitaIVA
        Rs.Fields("IdDispositivo").Value = IdDispositivo
        Rs.Fields("CentroCosto").Value = CentroCosto
        Rs.Fields("Giorno").Value = Giorno
        Rs.Fields("Imponibile").Value = Imponibile
        Rs.Fields("Imposta").Value = Imposta
        ' The total is derived here and is not taken from the form. Example: 100 + 22 gives 122.
        Rs.Fields("Totale").Value = Imponibile + Imposta
        Rs.Fields("Aliquota").Value = Aliquota
        Rs.Fields("Natura").Value = Natura
        Rs.Fields("RiferimentoNormativo").Value = RiferimentoNormativo
        Rs.Fields("CodiceIVA").Value = CodiceIVA

        Rs.Fields("Ricavo1").Value = Ricavo1
        Rs.Fields("ImportoRicavo1").Value = ImportoRicavo1
        Rs.Fields("Cassa1").Value = Cassa1
        Rs.Fields("ImportoCassa1").Value = ImportoCassa1

        Rs.Fields("Ricavo2").Value = Ricavo2
        Rs.Fields("ImportoRicavo2").Value = ImportoRicavo2
        Rs.Fields("Cassa2").Value = Cassa2
        Rs.Fields("ImportoCassa2").Value = ImportoCassa2

        Rs.Fields("Ricavo3").Value = Ricavo3
        Rs.Fields("ImportoRicavo3").Value = ImportoRicavo3
        Rs.Fields("Cassa3").Value = Cassa3
        Rs.Fields("ImportoCassa3").Value = ImportoCassa3

        Rs.Fields("Ricavo4").Value = Ricavo4
        Rs.Fields("ImportoRicavo4").Value = ImportoRicavo4
        Rs.Fields("Cassa4").Value = Cassa4
        Rs.Fields("ImportoCassa4").Value = ImportoCassa4

        Rs.Fields("Ricavo5").Value = Ricavo5
        Rs.Fields("ImportoRicavo5").Value = ImportoRicavo5
        Rs.Fields("Cassa5").Value = Cassa5
        Rs.Fields("ImportoCassa5").Value = ImportoCassa5

        Rs.Fields("Modificato").Value = Modificato

        Rs.Fields("IDFile").Value = IDFile

        Rs.Update()

        Rs.Close()


        Exit Sub
ErroreGestito:
        ' With "N", Resume Next continues at the statement after the one that failed. Any other
        ' result reaches End and terminates the application.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " InserisciRigo", False) = "N" Then Resume Next
        End

    End Sub

    ''' <summary>
    ''' Builds a text command on Base whose first two positional parameters are PartitaIVA and
    ''' IdDispositivo. Callers append any further parameters in SQL order.
    ''' </summary>
    Private Function ComandoCorrispettivo(Sql As String) As Command
        Dim Cmd As New Command
        ' Concatenating with "" turns a Nothing value into an empty string, so Len and
        ' CreateParameter receive a string.
        Dim strPartitaIVA As String = "" & PartitaIVA
        Dim strIdDispositivo As String = "" & IdDispositivo

        Cmd.ActiveConnection = Base
        Cmd.CommandType = CommandTypeEnum.adCmdText
        Cmd.CommandText = Sql
        ' Math.Max keeps the declared size at least 1, so an empty value still gets a positive
        ' size for the variable-length parameter.
        Cmd.Parameters.Append(Cmd.CreateParameter("PartitaIVA", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(strPartitaIVA)), strPartitaIVA))
        Cmd.Parameters.Append(Cmd.CreateParameter("IdDispositivo", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(strIdDispositivo)), strIdDispositivo))
        Return Cmd
    End Function

    Private Sub EliminaRigo()

        Dim Rigo As GridEXRow
        Dim Cmd As Command
        On Error GoTo ErroreGestito


        ' Returns early when the grid is empty, before any selected item is read.
        If rptcListaCorrispettivi.RowCount = 0 Then Exit Sub

        Rigo = rptcListaCorrispettivi.SelectedItems.Item(0).GetRow

        ' Only record rows carry an ID cell. Group or other row types are ignored.
        If Rigo.RowType = RowType.Record Then
            Cmd = ComandoCorrispettivo("DELETE * FROM CORRISPETTIVO WHERE PartitaIVA=? AND IdDispositivo=? AND ID=?")
            Cmd.Parameters.Append(Cmd.CreateParameter("ID", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , Rigo.Cells("ID").Value))
            Cmd.Execute()
            Base.Close()
            Base.Open()
            ' Reloads the grid so the deleted row disappears.
            RiempiLista()
        End If
        Exit Sub

ErroreGestito:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - EliminaRiga", False) = "N" Then Resume Next
        End
    End Sub

    ''' <summary>
    ''' Treats the current imponibile value as VAT-inclusive and splits it. Example: 122 at aliquota
    ''' 22 gives 122 / 1.22 = 100.00. Imposta is taken as the difference, 22.00, so the two parts
    ''' add back exactly to the gross amount even after rounding. Another example: 10 at 22% gives
    ''' 8.20 and 1.80.
    ''' </summary>
    Private Sub txtImponibile_ButtonClick(sender As Object, e As EventArgs) Handles txtImponibile.ButtonClick
        Dim importoA As Decimal


        On Error GoTo ErroreGestito

        importoA = CDec(txtImponibile.Value)
        txtImponibile.Value = Math.Round(importoA / ((CDec(txtAliquota.Value) + 100) / 100), 2)

        txtImposta.Value = Math.Round(importoA - CDec(txtImponibile.Value), 2)

        Exit Sub
ErroreGestito:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " txtImponibile_ButtonClick", False) = "N" Then Resume Next
        End
    End Sub

    Private Sub txtImponibile_LostFocus(sender As Object, e As EventArgs) Handles txtImponibile.LostFocus
        ' CALCOLO IMPOSTA SE LO IMPONIBILE CAMBIA
        On Error GoTo ErroreGestito

        ' Forward calculation. Example: 100 at aliquota 22 gives 22.00.
        txtImposta.Value = Math.Round((CDec(txtImponibile.Value) * CDec(txtAliquota.Value) / 100), 2)

        Exit Sub

ErroreGestito:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " txtImponibile_LostFocus", False) = "N" Then Resume Next
        End

    End Sub

    ''' <summary>
    ''' One handler serves all three insert buttons.
    ''' </summary>
    Private Sub CmdInsRigo_Click(sender As Object, e As EventArgs) Handles cmdInsRigo.Click, cmdInsRigoCassa.Click, cmdInsRigoRicavo.Click
        If ControlloFormaleRigo() = True Then
            ' The date goes through a short-date string and back, which drops its time part.
            ' lblID.Text is converted implicitly to the Integer parameter.
            InserisciRigo(lblID.Text, lblIDFile.Text, CDate(FormatDateTime(dtpGiorno.Value, DateFormat.ShortDate)), CDec(txtImponibile.Value), CDec(txtImposta.Value), CDec(txtAliquota.Value), cmbNatura.SelectedValue, txtRiferimentoNormativo.Text, txtCodiceIVA.Text, txtCentroCosto.Text, txtRicavo1.Text, CDec(lblImportoRicavo1.Text), txtCassa1.Text, CDec(lblImportoCassa1.Text), txtRicavo2.Text, CDec(txtImportoRicavo2.Value), txtCassa2.Text, CDec(txtImportoCassa2.Value), txtRicavo3.Text, CDec(txtImportoRicavo3.Value), txtCassa3.Text, CDec(txtImportoCassa3.Value), txtRicavo4.Text, CDec(txtImportoRicavo4.Value), txtCassa4.Text, CDec(txtImportoCassa4.Value), txtRicavo5.Text, CDec(txtImportoRicavo5.Value), txtCassa5.Text, CDec(txtImportoCassa5.Value))

            ' Resets the form for the next entry. ID goes back to "0", and centro costo, ricavi
            ' and casse return to the company defaults. The amount resets raise ValueChanged,
            ' which makes QuadraImporti recompute the labels.
            lblID.Text = "0"
            lblIDFile.Text = "0"
            txtImponibile.Value = 0
            txtImposta.Value = 0
            txtAliquota.Value = 0
            cmbNatura.SelectedValue = ""
            txtRiferimentoNormativo.Text = ""
            txtCodiceIVA.Text = ""
            txtCentroCosto.Text = CentroCostoAzienda
            txtRicavo1.Text = RicavoAzienda(1)
            txtRicavo2.Text = RicavoAzienda(2)
            txtRicavo3.Text = RicavoAzienda(3)
            txtRicavo4.Text = RicavoAzienda(4)
            txtRicavo5.Text = RicavoAzienda(5)
            txtCassa1.Text = CassaAzienda(1)
            txtCassa2.Text = CassaAzienda(2)
            txtCassa3.Text = CassaAzienda(3)
            txtCassa4.Text = CassaAzienda(4)
            txtCassa5.Text = CassaAzienda(5)
            ' Uses a comma decimal separator, the format CDec must parse back from these labels on
            ' the next insert.
            lblImportoCassa1.Text = "0,00"
            lblImportoRicavo1.Text = "0,00"
            txtImportoCassa2.Value = 0
            txtImportoCassa3.Value = 0
            txtImportoCassa4.Value = 0
            txtImportoCassa5.Value = 0
            txtImportoRicavo2.Value = 0
            txtImportoRicavo3.Value = 0
            txtImportoRicavo4.Value = 0
            txtImportoRicavo5.Value = 0
            dtpGiorno.Focus()
            RiempiLista()

        End If
    End Sub

    Private Function ControlloFormaleRigo() As Boolean


        ControlloFormaleRigo = True
        Try
            ' The True set just above is overwritten at once, so the effective starting value is
            ' False until the date check passes.
            ControlloFormaleRigo = False
            ' 1) CONTROLLO SUL GIORNO 
            If CDate(FormatDateTime(dtpGiorno.Value, DateFormat.ShortDate)) < CDate(FormatDateTime(DataIPeriodo, DateFormat.ShortDate)) Then
            ElseIf CDate(FormatDateTime(dtpGiorno.Value, DateFormat.ShortDate)) > CDate(FormatDateTime(DataFPeriodo, DateFormat.ShortDate)) Then
            Else
                ' Passes only when the day falls within DataIPeriodo and DataFPeriodo inclusive,
                ' comparing dates without their time.
                ControlloFormaleRigo = True
            End If

            ' A date failure returns at once. The later checks all run in turn, so several
            ' messages can appear and any of them can set False.
            If ControlloFormaleRigo = False Then
                MsgBox("Data corrispettivo non compresa nel periodo: " & cmbPeriodoMese.Text & " " & cmbPeriodoAnno.Text, MsgBoxStyle.Exclamation, "Controllo")
                Exit Function
            End If


            ' 2) controllo coerenza dell'imposta in base all'aliquota applicata
            If txtImponibile.Value <> 0 Or txtImposta.Value <> 0 Or txtAliquota.Value <> 0 Then

                ' Controllo 00434
                If Controllo00434(txtAliquota.Value, txtImposta.Value, txtImponibile.Value) = False Then
                    MsgBox("Codice errore 00434 imposta e aliquota non coerenti. ", MsgBoxStyle.Critical, "Controllo formale rigo")
                    ControlloFormaleRigo = False
                End If

                ' An empty selection skips the natura check. Otherwise only N1 to N6 are accepted.
                If Len(cmbNatura.SelectedValue) > 0 Then

                    Select Case cmbNatura.SelectedValue
                        Case "", "N1", "N2", "N3", "N4", "N5", "N6"
                        Case Else
                            MsgBox("Natura non valida, valori ammessi N1 N2 N3 N4 N5 N6. ")
                            ControlloFormaleRigo = False
                    End Select
                End If

            Else
                ' Rejects a row whose imponibile, imposta and aliquota are all zero.
                MsgBox("Inserire almeno un importo. ", MsgBoxStyle.Critical, "Controllo formale rigo")
                ControlloFormaleRigo = False
            End If


            ' Controllo quadratura importo principale ricavo e cassa
            If CDec(lblImportoCassa1.Text) < 0 Then
                ' A negative remainder in the first cassa needs explicit confirmation.
                ' DefaultButton2 makes No the default choice.
                If MsgBox("L'importo del conto cassa principale è negativo. Continuare?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Controllo formale rigo") = MsgBoxResult.No Then ControlloFormaleRigo = False
            End If

            If CDec(lblImportoRicavo1.Text) < 0 Then
                If MsgBox("L'importo del conto ricavo principale è negativo. Continuare?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Controllo formale rigo") = MsgBoxResult.No Then ControlloFormaleRigo = False
            End If

        Catch ex As Exception
            ' Any exception is reported and the row is treated as invalid.
            GestioneERRORE(0, ex.Message, "ControlloFormaleRigo", False)
            ControlloFormaleRigo = False
            'Errore Gestito
        End Try

    End Function

    ''' <summary>
    ''' Fails in two cases: the aliquota is zero but the imposta is not, or the aliquota is nonzero
    ''' with zero imposta while the computed imposta rounds above zero. Example: 100 at 22% with
    ''' imposta 0 computes 22 and fails. 0.02 at 22% computes 0.0044, which rounds to 0.00 and
    ''' passes. The size of a nonzero imposta is not compared.
    ''' </summary>
    Private Function Controllo00434(Aliquota As Decimal, Imposta As Decimal, Imponibile As Decimal) As Boolean
        Dim ImpostaDaCalcolare As Decimal

        ImpostaDaCalcolare = (Imponibile * Aliquota) / 100

        Controllo00434 = True

        If Aliquota = 0 Then
            If Imposta <> 0 Then Controllo00434 = False
        Else
            If Imposta = 0 Then
                If Math.Round(ImpostaDaCalcolare, 2) > 0 Then Controllo00434 = False
            End If
        End If


    End Function

    Private Sub txtAliquota_LostFocus(sender As Object, e As EventArgs) Handles txtAliquota.LostFocus

        Dim strNatura As String

        ' Codice IVA is filled only while it is empty. Once set, later changes to aliquota or
        ' natura leave it unchanged until it is cleared.
        If txtCodiceIVA.Text = "" Then
            strNatura = ""
            If Not cmbNatura.SelectedValue = Nothing Then
                strNatura = cmbNatura.SelectedValue
            End If

            txtCodiceIVA.Text = RestituisciCodiceIVABpoint(txtAliquota.Value, strNatura)

        End If

    End Sub

    ''' <summary>
    ''' Same fill rule as for aliquota, so the first of the two fields to lose focus supplies the
    ''' code.
    ''' </summary>
    Private Sub cmbNatura_LostFocus(sender As Object, e As EventArgs) Handles cmbNatura.LostFocus
        Dim strNatura As String

        If txtCodiceIVA.Text = "" Then
            strNatura = ""
            If Not cmbNatura.SelectedValue = Nothing Then
                strNatura = cmbNatura.SelectedValue
            End If

            txtCodiceIVA.Text = RestituisciCodiceIVABpoint(txtAliquota.Value, strNatura)

        End If
    End Sub

    ''' <summary>
    ''' The first cassa takes the gross amount minus cassa entries 2–5. The first ricavo takes the
    ''' imponibile alone minus ricavo entries 2–5. Example: 100 + 22 with cassa2 = 50 gives 72.00.
    ''' Imponibile 100 with ricavo2 = 30 gives 70.00.
    ''' </summary>
    Private Sub QuadraImporti()


        lblImportoCassa1.Text = FormatNumber(txtImponibile.Value + txtImposta.Value - txtImportoCassa2.Value - txtImportoCassa3.Value - txtImportoCassa4.Value - txtImportoCassa5.Value, 2)
        lblImportoRicavo1.Text = FormatNumber(txtImponibile.Value - txtImportoRicavo2.Value - txtImportoRicavo3.Value - txtImportoRicavo4.Value - txtImportoRicavo5.Value, 2)

    End Sub

    ''' <summary>
    ''' Runs on every value change, including the programmatic resets after an insert.
    ''' </summary>
    Private Sub txtImporti_ValueChanged(sender As Object, e As EventArgs) Handles txtImponibile.ValueChanged, txtImposta.ValueChanged, txtImportoCassa2.ValueChanged, txtImportoCassa5.ValueChanged, txtImportoCassa4.ValueChanged, txtImportoCassa3.ValueChanged, txtImportoRicavo2.ValueChanged, txtImportoRicavo4.ValueChanged, txtImportoRicavo3.ValueChanged, txtImportoRicavo5.ValueChanged
        QuadraImporti()
    End Sub

    Private Sub rptcListaCorrispettivi_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles rptcListaCorrispettivi.FormattingRow

    End Sub

    Private Sub UiCommandBarBottoni_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles UiCommandBarBottoni.CommandClick

    End Sub
End Class
