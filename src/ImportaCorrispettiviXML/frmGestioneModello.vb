Public Class frmGestioneModello
    ''' <summary>
    ''' Names the form that FormClosing shows next. It starts as "frmInputAzienda", and only
    ''' cmdNuovo changes it, to "frmModello", just before closing; any other value would open no
    ''' form at all.
    ''' </summary>
    Dim frmDaAprire As String = "frmInputAzienda"
    ''' <summary>
    ''' Whichever way the form closes, the next form is shown first and then this instance is
    ''' disposed, so a reopened management form always goes through Load again.
    ''' </summary>
    Private Sub frmGestioneModello_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If frmDaAprire = "frmInputAzienda" Then frmInputAzienda.Show()
        If frmDaAprire = "frmModello" Then frmModello.Show()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Load works in one of two modes, chosen by the shared PartitaIVA value. When it is non-empty,
    ''' the form edits the stored company matching PartitaIVA and IdDispositivo. When it is empty,
    ''' the form prepares a new company, prefilled from an existing row with nonzero AziendaTipo or,
    ''' if there is none, from fixed defaults.
    ''' </summary>
    Private Sub frmGestioneModello_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error in either branch jumps to L0, where GestioneERRORE decides whether
        ' loading carries on.
        On Error GoTo L0

        If Not PartitaIVA = "" Then

            Dim oRs As New ADODB.Recordset

            ' Each single quote is doubled so a key containing an apostrophe stays inside the SQL
            ' literal; for example, O'B becomes O''B.
            oRs.Open("SELECT * FROM AZIENDE WHERE PartitaIVA='" & _
                     Replace(PartitaIVA, "'", "''") & "' AND IdDispositivo='" & Replace(IdDispositivo, "'", "''") & "'", Base)

            ' If no row matches, the controls keep their designer values, and the key fields stay
            ' editable because the locking below is skipped.
            If Not oRs.EOF Then

                If Not IsDBNull(oRs.Fields("PartitaIVA").Value) Then
                    txtPartitaIVA.Text = oRs.Fields("PartitaIVA").Value
                End If
                ' The key fields are locked once a row is found, so the later save uses the same
                ' PartitaIVA and IdDispositivo that were loaded.
                txtPartitaIVA.ReadOnly = True
                txtPartitaIVA.BackColor = Color.LightYellow

                If Not IsDBNull(oRs.Fields("IdDispositivo").Value) Then
                    txtIdDispositivo.Text = oRs.Fields("IdDispositivo").Value
                End If
                txtIdDispositivo.ReadOnly = True
                txtIdDispositivo.BackColor = Color.LightYellow


                If Not IsDBNull(oRs.Fields("Denominazione").Value) Then
                    txtDenominazione.Text = oRs.Fields("Denominazione").Value
                End If

                If Not IsDBNull(oRs.Fields("LuogoDispositivo").Value) Then
                    txtLuogoDispositivo.Text = oRs.Fields("LuogoDispositivo").Value
                End If

                If Not IsDBNull(oRs.Fields("CentroCosto").Value) Then
                    txtCentroCosto.Text = oRs.Fields("CentroCosto").Value
                End If

                If Not IsDBNull(oRs.Fields("NRegistro").Value) Then
                    txtNRegistro.Value = oRs.Fields("NRegistro").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoIVA").Value) Then
                    txtContoIVA.Text = oRs.Fields("ContoIVA").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoRicavo1").Value) Then
                    txtContoRicavo1.Text = oRs.Fields("ContoRicavo1").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoCassa1").Value) Then
                    txtContoCassa1.Text = oRs.Fields("ContoCassa1").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoRicavo2").Value) Then
                    txtContoRicavo2.Text = oRs.Fields("ContoRicavo2").Value
                End If
                If Not IsDBNull(oRs.Fields("ContoCassa2").Value) Then
                    txtContoCassa2.Text = oRs.Fields("ContoCassa2").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoRicavo3").Value) Then
                    txtContoRicavo3.Text = oRs.Fields("ContoRicavo3").Value
                End If
                If Not IsDBNull(oRs.Fields("ContoCassa3").Value) Then
                    txtContoCassa3.Text = oRs.Fields("ContoCassa3").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoRicavo4").Value) Then
                    txtContoRicavo4.Text = oRs.Fields("ContoRicavo4").Value
                End If
                If Not IsDBNull(oRs.Fields("ContoCassa4").Value) Then
                    txtContoCassa4.Text = oRs.Fields("ContoCassa4").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoRicavo5").Value) Then
                    txtContoRicavo5.Text = oRs.Fields("ContoRicavo5").Value
                End If
                If Not IsDBNull(oRs.Fields("ContoCassa5").Value) Then
                    txtContoCassa5.Text = oRs.Fields("ContoCassa5").Value
                End If

                ' In edit mode AziendaTipo is read from the row; in new-company mode it is set
                ' only when no prefill row exists.
                If Not IsDBNull(oRs.Fields("AziendaTipo").Value) Then
                    chkAziendaTipo.Checked = oRs.Fields("AziendaTipo").Value
                End If
                If Not IsDBNull(oRs.Fields("Semplificata").Value) Then
                    chkSemplificata.Checked = oRs.Fields("Semplificata").Value
                End If
                If Not IsDBNull(oRs.Fields("Trimestrale").Value) Then
                    chkTrimestrale.Checked = oRs.Fields("Trimestrale").Value
                End If
            End If
            ' The recordset is closed only on the normal path. After an error, Resume Next reaches
            ' this line too, unless the handler returned "N".
            oRs.Close()
        Else
            'Modello

            txtPartitaIVA.ReadOnly = False
            ' For a new company the key fields must be typed, so they are unlocked and shown on a
            ' white background.
            txtPartitaIVA.BackColor = Color.White
            txtIdDispositivo.ReadOnly = False
            txtIdDispositivo.BackColor = Color.White
            Dim oRs As New ADODB.Recordset

            ' Only the first row returned is read. The query has no ORDER BY, so when several rows
            ' qualify, the order the database returns decides which one is used.
            oRs.Open("SELECT * FROM AZIENDE WHERE AziendaTipo<>0", Base)

            If Not oRs.EOF Then


                ' Only the accounting setup is copied from the existing row. Key, Denominazione
                ' and LuogoDispositivo are left for the user, so a new company never inherits
                ' another company's identity.
                If Not IsDBNull(oRs.Fields("CentroCosto").Value) Then
                    txtCentroCosto.Text = oRs.Fields("CentroCosto").Value
                End If

                If Not IsDBNull(oRs.Fields("NRegistro").Value) Then
                    txtNRegistro.Value = oRs.Fields("NRegistro").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoIVA").Value) Then
                    txtContoIVA.Text = oRs.Fields("ContoIVA").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoRicavo1").Value) Then
                    txtContoRicavo1.Text = oRs.Fields("ContoRicavo1").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoCassa1").Value) Then
                    txtContoCassa1.Text = oRs.Fields("ContoCassa1").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoRicavo2").Value) Then
                    txtContoRicavo2.Text = oRs.Fields("ContoRicavo2").Value
                End If
                If Not IsDBNull(oRs.Fields("ContoCassa2").Value) Then
                    txtContoCassa2.Text = oRs.Fields("ContoCassa2").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoRicavo3").Value) Then
                    txtContoRicavo3.Text = oRs.Fields("ContoRicavo3").Value
                End If
                If Not IsDBNull(oRs.Fields("ContoCassa3").Value) Then
                    txtContoCassa3.Text = oRs.Fields("ContoCassa3").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoRicavo4").Value) Then
                    txtContoRicavo4.Text = oRs.Fields("ContoRicavo4").Value
                End If
                If Not IsDBNull(oRs.Fields("ContoCassa4").Value) Then
                    txtContoCassa4.Text = oRs.Fields("ContoCassa4").Value
                End If

                If Not IsDBNull(oRs.Fields("ContoRicavo5").Value) Then
                    txtContoRicavo5.Text = oRs.Fields("ContoRicavo5").Value
                End If
                If Not IsDBNull(oRs.Fields("ContoCassa5").Value) Then
                    txtContoCassa5.Text = oRs.Fields("ContoCassa5").Value
                End If


                If Not IsDBNull(oRs.Fields("Semplificata").Value) Then
                    chkSemplificata.Checked = oRs.Fields("Semplificata").Value
                End If
                If Not IsDBNull(oRs.Fields("Trimestrale").Value) Then
                    chkTrimestrale.Checked = oRs.Fields("Trimestrale").Value
                End If
            Else
                ' These defaults apply only when no row with nonzero AziendaTipo exists. They fill
                ' exactly the three accounts that ControllaDati later requires, and they tick
                ' AziendaTipo.
                chkAziendaTipo.Checked = True
                txtContoIVA.Text = "216002"
                txtContoRicavo1.Text = "901001"
                txtContoCassa1.Text = "101001"
                chkSemplificata.Checked = True
                chkTrimestrale.Checked = False

            End If
            oRs.Close()
        End If
        Exit Sub
L0:
        ' If the handler returns anything other than "N", execution continues with the statement
        ' after the one that failed. If it returns "N", control falls through to End Sub and
        ' loading stops.
        If GestioneERRORE(Err.Number, Err.Description, "frmGestioneModello_Load", False) <> "N" Then
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Checks the required fields in a fixed order and stops at the first failure, which shows a
    ''' message, focuses that field and returns False. The order is PartitaIVA, IdDispositivo,
    ''' Denominazione, LuogoDispositivo, ContoCassa1, ContoRicavo1 and ContoIVA. The key and account
    ''' fields are trimmed, but Denominazione and LuogoDispositivo are only length-checked. So three
    ''' spaces fail as a PartitaIVA but pass as a Denominazione.
    ''' </summary>
    Private Function ControllaDati() As Boolean
        ControllaDati = True


        If Trim(txtPartitaIVA.Text) = "" Then
            MsgBox("Partita iva obbligatoria.", vbExclamation, "Controllo")
            txtPartitaIVA.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Trim(txtIdDispositivo.Text) = "" Then
            MsgBox("Campo Dispositivo obbligatorio.", vbExclamation, "Controllo")
            txtIdDispositivo.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Len(txtDenominazione.Text) = 0 Then
            MsgBox("Denominazione obbligatoria", vbExclamation, "Controllo")
            txtDenominazione.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Len(txtLuogoDispositivo.Text) = 0 Then
            MsgBox("Luogo dispositivo obbligatorio", vbExclamation, "Controllo")
            txtLuogoDispositivo.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Trim(txtContoCassa1.Text) = "" Then
            MsgBox("Indicare il conto contabile cassa generico.", vbExclamation, "Controllo")
            txtContoCassa1.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Trim(txtContoRicavo1.Text) = "" Then
            MsgBox("Indicare il conto contabile di ricavo generico.", vbExclamation, "Controllo")
            txtContoRicavo1.Focus()
            ControllaDati = False
            Exit Function
        End If

        If Trim(txtContoIVA.Text) = "" Then
            MsgBox("Indicare il conto contabile IVA.", vbExclamation, "Controllo")
            txtContoIVA.Focus()
            ControllaDati = False
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Saves only when validation passes, then hands the saved company to the next form and closes.
    ''' If validation fails, the form stays open with focus on the bad field.
    ''' </summary>
    Private Sub cmdNuovo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuovo.Click
        If ControllaDati() = True Then
            SalvaAz()

            ' The takings editor opens on the company just saved (a new one has no key set yet).
            PartitaIVA = txtPartitaIVA.Text
            IdDispositivo = txtIdDispositivo.Text
            PartitaIVADenominazione = txtDenominazione.Text
            IdDispositivoDenominazione = txtLuogoDispositivo.Text
            ' This must be set before Close, because FormClosing reads it to decide which form to
            ' show.
            frmDaAprire = "frmModello"
            Me.Close()
        End If
    End Sub


    Private Sub SalvaAz()
        ' Every control value goes to SalvaAZIENDE, in the same field order that Load reads them.
        ' The empty first argument and the four False positions are fixed and are not taken from
        ' any control.
        SalvaAZIENDE("", txtPartitaIVA.Text, txtIdDispositivo.Text, txtDenominazione.Text, txtLuogoDispositivo.Text, txtCentroCosto.Text, txtNRegistro.Value, False, False, False, False, txtContoIVA.Text, txtContoRicavo1.Text, txtContoCassa1.Text, txtContoRicavo2.Text, txtContoCassa2.Text, txtContoRicavo3.Text, txtContoCassa3.Text, txtContoRicavo4.Text, txtContoCassa4.Text, txtContoRicavo5.Text, txtContoCassa5.Text, chkAziendaTipo.Checked, chkSemplificata.Checked, chkTrimestrale.Checked)
    End Sub


    ''' <summary>
    ''' Lets the user leave for company selection. If both key fields are blank, the form closes
    ''' without validating or saving. Otherwise it saves first and closes only if validation passes.
    ''' Because frmDaAprire keeps its default here, closing shows frmInputAzienda.
    ''' </summary>
    Private Sub cmdCambioAzienda_Click(sender As System.Object, e As System.EventArgs) Handles cmdCambioAzienda.Click


        ' The two keys are joined before trimming, so the test is true as soon as either one has a
        ' non-blank character. For example, PartitaIVA "123" with an empty device goes to
        ' ControllaDati, which then reports the missing device field.
        If Not Trim(txtPartitaIVA.Text & txtIdDispositivo.Text) = "" Then
            If ControllaDati() = True Then
                SalvaAz()
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Validates and saves while keeping the form open. Unlike the other two buttons, it does not
    ''' update the shared company keys.
    ''' </summary>
    Private Sub cmdSalva_Click(sender As Object, e As EventArgs)
        If ControllaDati() = True Then
            SalvaAz()
        End If
    End Sub
End Class
