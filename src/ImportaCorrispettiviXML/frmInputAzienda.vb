' Lists the companies stored in the database, filtered by settlement period, and acts as the
' starting point for the other screens. The grid is refilled from the shared `Base` connection by
' `CaricaListaAziende` on load, after an import, after a deletion and whenever the period option
' changes. Opening or creating a company writes the shared `PartitaIVA` and `IdDispositivo` values
' before showing `frmGestioneModello` and closing this form. Errors in the `On Error` handlers go
' to `GestioneERRORE`: any answer but "N" resumes at the next statement, and "N" ends the whole
' application.
Imports System.IO
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Security.Cryptography.X509Certificates
Imports ImportaCorrispettiviXML.basModulo
Imports System.Security.Cryptography.Xml
Imports System.Security.Cryptography
Imports Chilkat
Imports RegistrazioneImportaCorrispettiviXML
Imports ZallaFenGestioneErrore.basGestioneErrore
Public Class frmInputAzienda

    ''' <summary>
    ''' Never assigned in the code shown, yet `zip_OnPercentDone` reads its progress bar.
    ''' </summary>
    Private frmA As frmImportZip
    ''' <summary>
    ''' Declared `WithEvents` so that `zip_OnPercentDone` can handle its progress events.
    ''' </summary>
    Private WithEvents zip As New Chilkat.Zip

    Private Sub frmInputAzienda_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errProcedura

        ' Runs before the grid is filled. The `True` argument is passed as given.
        ControlloAggiornamentoSito(True)
        Me.CaricaListaAziende()

        Exit Sub
errProcedura:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - frmInputAzienda_Load", False) <> "N" Then Resume Next
        End
    End Sub

    Private Sub CaricaListaAziende()
        On Error GoTo errProcedura
        Dim Rs As New ADODB.Recordset
        Dim rowLista As Janus.Windows.GridEX.GridEXRow
        ' The default filter keeps rows with `Trimestrale` non-zero. `optLiquidazioneM` switches
        ' it to `Trimestrale=0`, and `optLiquidazioneTutti` drops it. If `optLiquidazioneT` or no
        ' option is checked, the default stays.
        Dim strContinua As String = " WHERE Trimestrale<>0"
        If optLiquidazioneM.Checked Then strContinua = " WHERE Trimestrale=0"
        If optLiquidazioneTutti.Checked Then strContinua = ""
        Cursor.Current = Cursors.WaitCursor
        ' The form stays disabled with a wait cursor while the recordset is read. It is re-enabled
        ' at the end, including after an error that is resumed.
        Me.Enabled = False
        ' Clears the grid first so repeated calls never duplicate rows.
        rptcLista.ClearItems()
        Rs.Open("SELECT * FROM AZIENDE " & strContinua & " ORDER BY Denominazione", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' The manage, delete and bulk-export buttons are usable only when the query returned at
        ' least one company. This keeps them off for an empty list.
        If Not Rs.EOF Then
            cmdGestioneModello.Enabled = True
            cmdEliminaAzienda.Enabled = True
            cmdEsportaMassivo.Enabled = True
        Else
            cmdGestioneModello.Enabled = False
            cmdEliminaAzienda.Enabled = False
            cmdEsportaMassivo.Enabled = False
        End If
        While Not Rs.EOF
            rowLista = rptcLista.AddItem
            rowLista.BeginEdit()
            ' Each NULL column becomes an empty string, so every grid cell holds a value.
            If Not IsDBNull(Rs.Fields("PartitaIVA").Value) Then
                rowLista.Cells("PartitaIVA").Value = Rs.Fields("PartitaIVA").Value
            Else
                rowLista.Cells("PartitaIVA").Value = ""
            End If
            If Not IsDBNull(Rs.Fields("Denominazione").Value) Then
                rowLista.Cells("Denominazione").Value = Rs.Fields("Denominazione").Value
            Else
                rowLista.Cells("Denominazione").Value = ""
            End If
            If Not IsDBNull(Rs.Fields("IdDispositivo").Value) Then
                rowLista.Cells("IdDispositivo").Value = Rs.Fields("IdDispositivo").Value
            Else
                rowLista.Cells("IdDispositivo").Value = ""
            End If
            If Not IsDBNull(Rs.Fields("LuogoDispositivo").Value) Then
                rowLista.Cells("LuogoDispositivo").Value = Rs.Fields("LuogoDispositivo").Value
            Else
                rowLista.Cells("LuogoDispositivo").Value = ""
            End If
            If Not IsDBNull(Rs.Fields("ABACO").Value) Then
                ' The four flag columns go through `DaBooleanAX` before display. The other columns
                ' are copied as they are.
                rowLista.Cells("ABACO").Value = DaBooleanAX(Rs.Fields("ABACO").Value)
            Else
                rowLista.Cells("ABACO").Value = ""
            End If
            If Not IsDBNull(Rs.Fields("GESTIONALE").Value) Then
                rowLista.Cells("GESTIONALE").Value = DaBooleanAX(Rs.Fields("GESTIONALE").Value)
            Else
                rowLista.Cells("GESTIONALE").Value = ""
            End If
            If Not IsDBNull(Rs.Fields("PARCELLAZIONE").Value) Then
                rowLista.Cells("PARCELLAZIONE").Value = DaBooleanAX(Rs.Fields("PARCELLAZIONE").Value)
            Else
                rowLista.Cells("PARCELLAZIONE").Value = ""
            End If
            If Not IsDBNull(Rs.Fields("BPOINT").Value) Then
                rowLista.Cells("BPOINT").Value = DaBooleanAX(Rs.Fields("BPOINT").Value)
            Else
                rowLista.Cells("BPOINT").Value = ""
            End If
            rowLista.EndEdit()
            Rs.MoveNext()
        End While
        Rs.Close()
        ' Selects the first row when there is one, so the selection-based buttons have a current
        ' row.
        If rptcLista.RowCount > 0 Then rptcLista.Row = 0
        Cursor.Current = Cursors.Default
        Me.Enabled = True
        Exit Sub
errProcedura:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - CaricaListaAziende", False) <> "N" Then Resume Next
        End
    End Sub

    Private Sub rptcLista_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles rptcLista.RowDoubleClick
        ' The double-clicked row's keys are copied into shared variables, which the management
        ' form opened next can read.
        PartitaIVA = e.Row.Cells("PartitaIVA").Value
        IdDispositivo = e.Row.Cells("IdDispositivo").Value
        frmGestioneModello.Show()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdCreaNuova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreaNuova.Click
        On Error GoTo errProcedura
        ' An empty `PartitaIVA` is what separates this path from opening an existing company.
        ' `IdDispositivo` keeps whatever value it last had.
        PartitaIVA = ""
        frmGestioneModello.Show()
        Me.Close()
        Me.Dispose()
        Exit Sub
errProcedura:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - cmdCreaNuova_Click", False) <> "N" Then Resume Next
        End
    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            Base.Close()
            Base = Nothing
            Me.Close()
            Me.Dispose()
        Catch ex As Exception

        End Try
        End
    End Sub

    Private Sub cmdGestioneModello_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGestioneModello.Click
        ' Uses the first selected row. Unlike the other handlers here, this one has no error
        ' handler.
        Dim rowLista As Janus.Windows.GridEX.GridEXRow = rptcLista.SelectedItems(0).GetRow()
        PartitaIVA = rowLista.Cells("PartitaIVA").Value
        IdDispositivo = rowLista.Cells("IdDispositivo").Value
        frmGestioneModello.Show()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdEliminaAzienda_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEliminaAzienda.Click
        On Error GoTo errProcedura
        ' Does nothing when the grid has no rows.
        If rptcLista.RecordCount > 0 Then
            Dim strPariva As String = ""
            Dim strDenominazione As String = ""
            Dim strDispositivo As String = ""
            Dim rowLista As Janus.Windows.GridEX.GridEXRow
            rowLista = rptcLista.SelectedItems(0).GetRow()
            strPariva = rowLista.Cells("PartitaIVA").Value
            strDenominazione = rowLista.Cells("Denominazione").Value
            strDispositivo = rowLista.Cells("IdDispositivo").Value
            If MsgBox("Attenzione! Eliminando l'azienda " & strDenominazione & " verranno eliminati anche tutti i suoi corrispettivi importati dal dispositivo " & strDispositivo & ". Confermi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Eliminazione archivio azienda") = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                Dim cmdElimina As New ADODB.Command
                cmdElimina.ActiveConnection = Base
                ' The company row is deleted first, then its receipts. Both statements use
                ' positional `?` parameters bound to VAT number and device.
                cmdElimina.CommandText = "DELETE * FROM AZIENDE WHERE PartitaIVA=? AND IdDispositivo=?"
                ' Each parameter's size is the text length plus one. For example, an 11-character
                ' VAT number gets size 12.
                cmdElimina.Parameters.Append(cmdElimina.CreateParameter("PartitaIVA", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(strPariva) + 1, strPariva))
                cmdElimina.Parameters.Append(cmdElimina.CreateParameter("IdDispositivo", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(strDispositivo) + 1, strDispositivo))
                cmdElimina.Execute()
                ' Only the command text changes here. The two parameters appended above stay in
                ' the collection and are bound again with the same values, so both tables are
                ' filtered by the same company and device.
                cmdElimina.CommandText = "DELETE * FROM CORRISPETTIVO WHERE PartitaIVA=? AND IdDispositivo=?"
                cmdElimina.Execute()
                ' Refreshes the grid so the deleted company disappears, and the buttons are
                ' disabled if none remain.
                CaricaListaAziende()
                Me.Cursor = Cursors.Default
            End If
        End If

        Exit Sub
errProcedura:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " - cmdEliminaAzienda_Click", False) <> "N" Then Resume Next
        End
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ApriLink("https://www.softwarehouse.example/prodotti/trasmissionedaticorrispettivi/manuale.aspx")
    End Sub

    Private Sub lblSalvataggio_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSalvataggio.LinkClicked
        Try
            If MsgBox("Attenzione, il programma verrà chiuso, vuoi continuare?", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Controllo:") = MsgBoxResult.Yes Then
                ' The whole step is skipped silently if the backup executable is missing from the
                ' startup folder.
                If System.IO.File.Exists(Application.StartupPath & "\" & "ZallaFenBackup.exe") Then
                    Try
                        ' The connection is closed and released before the external tool starts.
                        ' Failures are ignored so the launch still happens.
                        Base.Close()
                    Catch ex As Exception

                    End Try
                    Try
                        Base = Nothing
                    Catch ex As Exception

                    End Try
                    ' Launches the backup tool with the `IMPCORXML BACKUP` arguments, minimized,
                    ' without waiting for it. `End` then terminates this program.
                    Shell(Application.StartupPath & "\" & "ZallaFenBackup.exe" & " IMPCORXML BACKUP", AppWinStyle.MinimizedFocus, False)
                    Try
                        Me.Dispose()
                        End
                    Catch ex As Exception

                    End Try
                End If
            End If
        Catch ex As Exception
            ' The reported location text differs from this handler's name.
            GestioneERRORE(0, ex.Message, Me.Text & " - lblBackup_LinkClicked", False)
        End Try
    End Sub

    Private Sub lblRipristino_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblRipristino.LinkClicked
        Try
            If MsgBox("Attenzione, il programma verrà chiuso, vuoi continuare?", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Controllo:") = MsgBoxResult.Yes Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "ZallaFenBackup.exe") Then
                    Try
                        Base.Close()
                    Catch ex As Exception

                    End Try
                    Try
                        Base = Nothing
                    Catch ex As Exception

                    End Try
                    ' Same sequence as the backup link, but the tool is passed `IMPCORXML
                    ' RIPRISTINO`.
                    Shell(Application.StartupPath & "\" & "ZallaFenBackup.exe" & " IMPCORXML RIPRISTINO", AppWinStyle.MinimizedFocus, False)
                    Try
                        Me.Dispose()
                        End
                    Catch ex As Exception

                    End Try
                End If
            End If
        Catch ex As Exception
            GestioneERRORE(0, ex.Message, Me.Text & " - cmbRipristino_Click", False)
        End Try
    End Sub

    Private Sub cmdImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImporta.Click
        Dim frmI As New frmImportxml
        ' Modal, so the list is reloaded only after the import dialog closes. Newly imported
        ' companies then appear.
        frmI.ShowDialog(Me)

        Me.CaricaListaAziende()
    End Sub

    Private Sub zip_OnPercentDone(ByVal sender As Object, ByVal args As Chilkat.PercentDoneEventArgs) Handles zip.OnPercentDone
        Try
            ' Each percent-done event advances the bar by one step. Any exception, such as going
            ' past the bar's maximum, resets it to zero.
            frmA.Pbar.Value += 1

        Catch ex As Exception
            frmA.Pbar.Value = 0
        End Try

    End Sub

    Private Sub cmdEsportaMassivo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEsportaMassivo.Click
        ' Copies the current period filter onto the export form's default instance before showing
        ' it modally.
        If optLiquidazioneM.Checked Then
            frmEsportaCorrispettiviMassivo.optLiquidazioneM.Checked = True
        End If
        If optLiquidazioneT.Checked Then
            frmEsportaCorrispettiviMassivo.optLiquidazioneT.Checked = True
        End If
        If optLiquidazioneTutti.Checked Then
            frmEsportaCorrispettiviMassivo.optLiquidazioneTutti.Checked = True

        End If
        frmEsportaCorrispettiviMassivo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Handles all three options, including the one being unchecked, so a single switch can reload
    ''' the list twice. Each call reloads using whichever option is checked at that moment.
    ''' </summary>
    Private Sub optLiquidazione_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optLiquidazioneM.CheckedChanged, optLiquidazioneT.CheckedChanged, optLiquidazioneTutti.CheckedChanged
        If optLiquidazioneM.Checked Then
            CaricaListaAziende()
        End If
        If optLiquidazioneT.Checked Then

            CaricaListaAziende()
        End If
        If optLiquidazioneTutti.Checked Then

            CaricaListaAziende()
        End If
    End Sub
End Class
