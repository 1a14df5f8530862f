''' <summary>
''' Renewal and activation wizard for a licence that is about to expire or has already expired.
''' Three panels (grp1, grp2 and grp3) are shown one at a time. cmdNext acts on whichever panel is
''' visible and on the option selected in it, and cmdPrev steps back. On grp1 the user keeps the
''' trial, starts activation or goes to the purchase page. grp2 offers online activation through the
''' web service or activation by phone. On grp3 the user enters a code given by an operator. A
''' successful activation saves the licence through Licenza and stamps the activation time into the
''' Jet database. The shared flags Uscita, LicenzaCorretta and StoUscendo are set before the form
''' closes.
''' </summary>
Public Class frmRinnovo

    Private Sub frmRinnovo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A negative day count means the licence has expired, so the trial option is disabled and
        ' purchase is preselected. For example, -3 shows the expired message, while 12 shows
        ' "scadrà tra 12 giorni".
        If GiorniRinnovo < 0 Then
            lblMess.Text = "Attenzione la licenza è scaduta"
            optTipoLicenza30.Enabled = False
            optTipoLicenza30.Checked = False
            optAcquista.Checked = True
        Else
            lblMess.Text = "Attenzione la licenza scadrà tra " & GiorniRinnovo & " giorni"
        End If

    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim oLicenza As SKeyImportaCorrispettiviXML.Licenza
        Dim cnContab As ADODB.Connection
        Dim rsContab As ADODB.Recordset
        Dim sConnessione As String

        oLicenza = New SKeyImportaCorrispettiviXML.Licenza
        cnContab = New ADODB.Connection
        rsContab = New ADODB.Recordset

        Dim sTmp As String
        ' The database path is read from the registry. The connection string is built on every
        ' click but is opened only in the two branches where activation succeeds.
        sTmp = GetSetting("IMPCORXML", "Costanti", "Connessione", "")
        sConnessione = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                     "Data Source=" & sTmp & ";" & _
                     "Mode=ReadWrite|Share Deny None;" & _
                     "Persist Security Info=False;" & _
                     "Jet OLEDB:Database Password=" & "<DB_PASSWORD>" & ";"

        Cursor.Current = Cursors.WaitCursor

        ' The branch depends on which panel is visible; cmdNext and cmdPrev keep exactly one of
        ' them visible at a time.
        If grp1.Visible Then
            ' Continuing with the trial counts as a valid licence and closes the form without
            ' activating.
            If optTipoLicenza30.Checked Then
                LicenzaCorretta = True
                Uscita = True
                Cursor.Current = Cursors.Default
                Me.Close()
                Me.Dispose()
            ElseIf optAttivazione.Checked Then
                grp1.Visible = False
                cmdPrev.Visible = True
                grp2.Visible = True
            ElseIf optAcquista.Checked Then
                Cursor.Current = Cursors.WaitCursor
                ApriLink("http://www.vendor-shop.example/prodotti/importazionecorrispettivixml/vetrina.aspx")
                Cursor.Current = Cursors.Default
                StoUscendo = True
                Uscita = True
                LicenzaCorretta = False
                Me.Close()
                Me.Dispose()
            End If
        ElseIf grp2.Visible Then
            If optAttivazioneOnline.Checked Then
                ' Chiamata Procedura Web Service
                Cursor.Current = Cursors.WaitCursor
                Dim servizio As New RegistrazioneImportaCorrispettiviXML.ServizioAttivazioniImportaCorrispettiviXML.ServizioAttivazioniImportaCorrispettiviXML
                Dim sCodiceMacchina As String
                Dim sCodiceAttivazione As String
                Dim nAttivazione As Integer

                ' 999 acts as a sentinel. If AttivaLicenza raises while Resume Next is active, the
                ' value stays 999 and falls through to Case Else.
                nAttivazione = 999

                On Error Resume Next
                ' The detected machine code is used twice: first to request the activation code,
                ' then to activate the licence together with the typed key.
                sCodiceMacchina = oLicenza.CodiceMacchinaRilevato()

                On Error Resume Next
                sCodiceAttivazione = servizio.CodiceAttivazione(sCodiceMacchina, txtLicenza.Text)

                On Error Resume Next
                nAttivazione = servizio.AttivaLicenza(sCodiceMacchina, sCodiceAttivazione, txtLicenza.Text, Now, True)
                ' 0 means success, while 1, 2 and 3 are specific refusals. Every non-zero result
                ' switches the choice to phone activation, so the next click of Next opens grp3.
                Select Case nAttivazione
                    Case 0
                        MsgBox("Licenza attivata correttamente.", MsgBoxStyle.Information, Me.Text)
                        ' The value stored as the licence number is the activation code returned
                        ' by the service, not the key the user typed.
                        oLicenza.NLicenza = sCodiceAttivazione
                        oLicenza.SalvaLicenza()
                        cnContab.ConnectionString = sConnessione
                        cnContab.Open()
                        ' A keyset cursor with optimistic locking makes the row editable. If the
                        ' table is empty, AddNew creates the row; otherwise the first row gets the
                        ' current time.
                        rsContab.Open("SELECT AttivazioneDB FROM _AttivazioneDB", cnContab, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
                        If rsContab.EOF Then
                            rsContab.AddNew()
                        End If
                        rsContab.Fields("AttivazioneDB").Value = Now
                        rsContab.Update()
                        rsContab.Close()
                        cnContab.Close()
                        cnContab = Nothing
                        rsContab = Nothing
                        Uscita = True
                        Me.Close()
                        Me.Dispose()

                    Case 1
                        MsgBox("Impossibile attivare la licenza. Chiamare il numero 02.00.00.00.00.", MsgBoxStyle.Exclamation, Me.Text & " Stato 1")
                        optAttivazioneOnline.Checked = False
                        optAttivazioneTel.Checked = True
                    Case 2
                        MsgBox("La licenza già attivata su un altro computer. Chiamare il numero 02.00.00.00.00.", MsgBoxStyle.Exclamation, Me.Text & " Stato 2")
                        optAttivazioneOnline.Checked = False
                        optAttivazioneTel.Checked = True
                    Case 3
                        MsgBox("Licenza non valida. Chiamare il numero 02.00.00.00.00.", MsgBoxStyle.Exclamation, Me.Text & " Stato 3")
                        optAttivazioneOnline.Checked = False
                        optAttivazioneTel.Checked = True
                    Case Else
                        MsgBox("Si è verificato un errore sconosciuto durante l'attivazione. Chiamare il numero 02.00.00.00.00.", MsgBoxStyle.Exclamation, Me.Text & " Stato sconosciuto")
                        optAttivazioneOnline.Checked = False
                        optAttivazioneTel.Checked = True
                End Select
                ' This restores normal error handling for the rest of the handler.
                On Error GoTo 0
                Cursor.Current = Cursors.Default
            ElseIf optAttivazioneTel.Checked Then
                cmdPrev.Visible = True
                grp2.Visible = False
                grp3.Visible = True
                ' The phone path shows the typed key and the machine code so the user can read
                ' them to the operator, who supplies the code for grp3.
                lblGUID.Text = txtLicenza.Text
                lblCM.Text = oLicenza.CodiceMacchinaRilevato()
            End If
        ElseIf grp3.Visible Then
            ' The operator's code is checked locally by VerificaNumeroLicenza. It is saved and
            ' timestamped only if that check passes.
            oLicenza.NLicenza = txtCodiceLicenzaOperatore.Text
            If Not oLicenza.VerificaNumeroLicenza() Then
                Cursor.Current = Cursors.Default
                MsgBox("Licenza NON valida.", MsgBoxStyle.Critical, Me.Text)
            Else
                oLicenza.NLicenza = txtCodiceLicenzaOperatore.Text
                oLicenza.SalvaLicenza()
                cnContab.ConnectionString = sConnessione
                cnContab.Open()
                rsContab.Open("SELECT AttivazioneDB FROM _AttivazioneDB", cnContab, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
                If rsContab.EOF Then
                    rsContab.AddNew()
                End If
                rsContab.Fields("AttivazioneDB").Value = Now
                rsContab.Update()
                rsContab.Close()
                cnContab.Close()
                cnContab = Nothing
                rsContab = Nothing
                Uscita = True
                Me.Close()
                Me.Dispose()
                Cursor.Current = Cursors.Default
                MsgBox("Codice licenza attivato.", MsgBoxStyle.Information, Me.Text)
                Uscita = True
                Me.Close()
                Me.Dispose()
            End If

        End If
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        ' Going back from grp3 returns to grp2, and going back from grp2 returns to grp1. The Back
        ' button is hidden on grp1 because grp1 is the first step.
        If grp3.Visible Then
            grp3.Visible = False
            grp1.Visible = False
            grp2.Visible = True
        ElseIf grp2.Visible Then
            grp3.Visible = False
            cmdPrev.Visible = False
            grp1.Visible = True
            grp2.Visible = False
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

        StoUscendo = True
        Uscita = True
        ' Leaving the form counts as a valid licence only while it has not expired. For example, 0
        ' days is still valid, but -1 is not.
        If GiorniRinnovo < 0 Then
            LicenzaCorretta = False
        Else
            LicenzaCorretta = True
        End If

        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' The key box is enabled only when activation is chosen. Otherwise it is cleared, so a key
    ''' left over from earlier is not carried into grp2.
    ''' </summary>
    Private Sub optAttivazione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAttivazione.CheckedChanged
        If optAttivazione.Checked Then
            txtLicenza.Enabled = True
        Else
            txtLicenza.Text = ""
            txtLicenza.Enabled = False
        End If
    End Sub

End Class
