Imports ADODB
''' <summary>
''' Wizard with three steps. grp1, grp2 and grp3 share the same location and size, and only one is
''' visible at a time. cmdNext and cmdPrev choose the step by checking which group is visible.
''' </summary>
Public Class frmAttivazioneLicenza

    Private Sub optAttivazione_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAttivazione.CheckedChanged
        AbilitaCampiAttivazione(True)
    End Sub

    ''' <summary>
    ''' The enabled state always follows optAttivazione.Checked. CheckedChanged fires on both check
    ''' and uncheck, so every transition ends in the right state. The licence box is cleared on each
    ''' change.
    ''' </summary>
    Private Sub AbilitaCampiAttivazione(ByVal Abilita As Boolean)
        lblAttivaLicenza.Enabled = optAttivazione.Checked
        txtLicenza.Enabled = optAttivazione.Checked
        txtLicenza.Text = ""
    End Sub

    Private Sub optTipoLicenza30_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTipoLicenza30.CheckedChanged
        AbilitaCampiAttivazione(False)
    End Sub

    Private Sub optAcquista_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAcquista.CheckedChanged
        AbilitaCampiAttivazione(False)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        Dim licenza As New SKeyImportaCorrispettiviXML.Licenza
        Dim cn As New Connection
        Dim rs As New Recordset
        Dim ConnessioneTrovata As String

        ConnessioneTrovata = GetSetting("IMPCORXML", "Costanti", "Connessione", "")
        ConnessioneTrovata = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ConnessioneTrovata & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=DB_PASSWORD;"

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If grp1.Visible Then
            If optTipoLicenza30.Checked Then
                ' Load replaces this text when a trial already exists. A new trial licence is
                ' created only while the original caption is shown, so "continue evaluation" keeps
                ' the existing licence.
                If optTipoLicenza30.Text = "Modalità dimostrativa valida 15 giorni" Then
                    CreaLicenza30GG()
                End If
                Uscita = True
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Me.Close()
                Me.Dispose()

            ElseIf optAttivazione.Checked Then

                grp1.Visible = False
                cmdPrev.Visible = True
                grp2.Visible = True

            ElseIf optAcquista.Checked Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ApriLink("http://www.vendor.example/prodotti/importazionecorrispettivixml/vetrina.aspx")
                System.Windows.Forms.Cursor.Current = Cursors.Default
                StoUscendo = True
                Uscita = True
                LicenzaCorretta = False
                Me.Close()
                Me.Dispose()
            End If

        ElseIf grp2.Visible Then

            If optAttivazioneOnline.Checked Then

                'Funzionalità di attivazione in linea

                Dim sws As RegistrazioneImportaCorrispettiviXML.ServizioAttivazioniImportaCorrispettiviXML.ServizioAttivazioniImportaCorrispettiviXML
                Dim Attivato As Integer
                Dim CM As String
                Dim CodCheck As String

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                sws = New RegistrazioneImportaCorrispettiviXML.ServizioAttivazioniImportaCorrispettiviXML.ServizioAttivazioniImportaCorrispettiviXML

                ' A value outside 0 to 3. If either web call fails under On Error Resume Next,
                ' this falls to Case Else.
                Attivato = 999

                ' Resume Next stays active until On Error GoTo 0, so it also covers the database
                ' writes in Case 0.
                On Error Resume Next
                CM = licenza.CodiceMacchinaRilevato

                On Error Resume Next
                CodCheck = sws.CodiceAttivazione(CM, txtLicenza.Text)

                On Error Resume Next
                Attivato = sws.AttivaLicenza(CM, CodCheck, txtLicenza.Text, Now, True)

                Select Case Attivato
                    Case 0 ' Riuscita
                        MsgBox("Licenza attivata correttamente.", MsgBoxStyle.Information, Me.Text)
                        ' The code returned by the service is stored, not the key that was typed.
                        licenza.NLicenza = CodCheck
                        licenza.SalvaLicenza()
                        cn.ConnectionString = ConnessioneTrovata
                        cn.Open()
                        rs.Open("SELECT AttivazioneDB FROM _AttivazioneDB", cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
                        ' The activation date is written only when the table is empty, so an
                        ' existing date is kept.
                        If rs.EOF Then
                            rs.AddNew()
                            rs.Fields("AttivazioneDB").Value = Now
                            rs.Update()
                        End If
                        rs.Close()
                        cn.Close()
                        cn = Nothing
                        rs = Nothing
                        Uscita = True
                        Me.Close()
                        Me.Dispose()
                    Case 1 ' Non riuscita
                        MsgBox("Impossibile attivare la licenza. Chiamare il numero 01.23.45.67.89.", MsgBoxStyle.Exclamation, Me.Text & " Stato 1")
                        ' Switching to phone activation means the next click on Avanti shows the
                        ' telephone step.
                        optAttivazioneOnline.Checked = False
                        optAttivazioneTel.Checked = True
                    Case 2 ' Non riuscita
                        MsgBox("La licenza già attivata su un altro computer. Chiamare il numero 01.23.45.67.89.", MsgBoxStyle.Exclamation, Me.Text & " Stato 2")
                        optAttivazioneOnline.Checked = False
                        optAttivazioneTel.Checked = True
                    Case 3 ' Non riuscita
                        MsgBox("Licenza non valida. Chiamare il numero 01.23.45.67.89.", MsgBoxStyle.Exclamation, Me.Text & " Stato 3")
                        optAttivazioneOnline.Checked = False
                        optAttivazioneTel.Checked = True
                    Case Else 'Altro
                        MsgBox("Si è verificato un errore sconosciuto durante l'attivazione. Chiamare il numero 01.23.45.67.89.", MsgBoxStyle.Exclamation, Me.Text & " Stato sconosciuto")
                        optAttivazioneOnline.Checked = False
                        optAttivazioneTel.Checked = True
                End Select
                On Error GoTo 0
                System.Windows.Forms.Cursor.Current = Cursors.Default

            ElseIf optAttivazioneTel.Checked Then

                cmdPrev.Visible = True
                grp2.Visible = False
                grp3.Visible = True
                ' The operator reads back the typed key and this machine code.
                lblGUID.Text = txtLicenza.Text
                lblCM.Text = licenza.CodiceMacchinaRilevato

            End If
        ElseIf grp3.Visible Then

            licenza.NLicenza = txtCodiceLicenzaOperatore.Text
            If Not licenza.VerificaNumeroLicenza Then
                System.Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Licenza NON valida.", MsgBoxStyle.Critical, Me.Text)
            Else
                licenza.NLicenza = txtCodiceLicenzaOperatore.Text
                licenza.SalvaLicenza()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                MsgBox("Codice licenza attivato.", MsgBoxStyle.Exclamation, Me.Text)
                Uscita = True
                Me.Close()
                Me.Dispose()
            End If
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default


    End Sub

    ''' <summary>
    ''' Chooses the initial option from the stored licence. A stored GUID means a key awaits
    ''' activation. A trial licence shows the days left. With no licence, purchase is preselected.
    ''' </summary>
    Private Sub frmAttivazioneLicenza_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim LicenzaRecuperata As String
        Dim LicenzaGUID As String
        Dim DataAttivazione As Date
        Dim licenza As New SKeyImportaCorrispettiviXML.Licenza
        Dim PeriodoValutazione As Short

        StoUscendo = False
        LicenzaRecuperata = licenza.RecuperaLicenza
        LicenzaGUID = licenza.RecuperaGUID
        If LicenzaRecuperata <> "" Then
            If LicenzaGUID = "" Then
                licenza.NLicenza = LicenzaRecuperata
                licenza.ControlloLicenza()
                If licenza.RestuisciM15GG Then
                    DataAttivazione = CDate(licenza.RestituiscimDataAttivazione)
                    ' Days from now to the start date plus 15. Example: a start 10 days ago gives
                    ' 5, shown as 6 because the current day is counted. A start date later than
                    ' now gives more than 15 and is treated as expired.
                    PeriodoValutazione = CShort(DateDiff(DateInterval.Day, Now, DateAdd(DateInterval.Day, 15, DataAttivazione)))
                    If (PeriodoValutazione < 0) Or (PeriodoValutazione > 15) Then
                        PeriodoValutazione = 0
                        optTipoLicenza30.Enabled = False
                        optTipoLicenza30.Text = "Periodo di valutazione prodotto scaduta."
                    Else
                        optTipoLicenza30.Text = "Continua valutazione prodotto.  Scadenza tra " & (PeriodoValutazione + 1) & " giorni."
                    End If
                    optAttivazione.Checked = False
                    optTipoLicenza30.Checked = False
                    optAcquista.Checked = True
                End If
                ' This overrides the selection above. Purchase stays selected only when the trial
                ' option was disabled.
                If optTipoLicenza30.Enabled Then
                    optAttivazione.Checked = False
                    optAcquista.Checked = False
                    optTipoLicenza30.Checked = True
                Else
                    optAttivazione.Checked = False
                    optTipoLicenza30.Checked = False
                    optAcquista.Checked = True
                End If
            Else

                txtLicenza.Text = LicenzaGUID
                optAcquista.Checked = False
                optTipoLicenza30.Checked = False
                optAttivazione.Checked = True

            End If
        Else
            optAttivazione.Checked = False
            optTipoLicenza30.Checked = False
            optAcquista.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' Builds the trial licence. The prefix "919999" is followed by the short date with "/"
    ''' removed. The date comes from the database when present, otherwise now. The result is added
    ''' to the machine code as 14 decimal digits plus a constant and written as hex.
    ''' </summary>
    Private Sub CreaLicenza30GG()

        Dim NLicenza() As String
        Dim n As Integer
        Dim DataInizioValutazioneHex As String

        Dim licenza As New SKeyImportaCorrispettiviXML.Licenza
        Dim DataInizioValutazione As String

        ReDim NLicenza(15)

        For n = 1 To 14
            NLicenza(n) = "9"
        Next
        NLicenza(2) = "1"
        Dim Len15GG As Integer
        Dim Percorso As String
        Percorso = My.Application.Info.DirectoryPath & "\"
        DataInizioValutazione = Replace(FormatDateTime(Now, DateFormat.ShortDate), "/", "")

        ' Ricerco la data di attivazione del database
        Dim ConnessioneTrovata As String
        Dim ConnessioneUsata As String
        Dim cn As New Connection
        Dim rs As New Recordset

        ConnessioneTrovata = GetSetting("IMPCORXML", "Costanti", "Connessione", "")
        ' On first run the default database path is stored in the registry.
        If Trim(ConnessioneTrovata) = "" Then

            ConnessioneTrovata = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ZallaFen\IMPCORXML\DatiIMPCORXML.mdb"
            SaveSetting("IMPCORXML", "Costanti", "Connessione", ConnessioneTrovata)
        End If
        ' If the database file is missing, the trial starts from the current date.
        If System.IO.File.Exists(ConnessioneTrovata) Then
            ConnessioneUsata = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ConnessioneTrovata & _
                                ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=DB_PASSWORD;"
            cn.ConnectionString = ConnessioneUsata
            cn.Open()
        Else
            ConnessioneUsata = ""
            Me.Enabled = True
        End If
        ' Fine recupero data attivazione database

        If ConnessioneUsata <> "" Then
            rs.Open("SELECT AttivazioneDB FROM _AttivazioneDB", cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
            If Not rs.EOF Then
                If Not IsDBNull(rs.Fields("AttivazioneDB").Value) Then
                    DataInizioValutazione = Replace(FormatDateTime(CDate(rs.Fields("AttivazioneDB").Value), DateFormat.ShortDate), "/", "")
                End If
            Else ' Se non trova il record, viene creato (vecchio database)
                rs.AddNew()
                rs.Fields("AttivazioneDB").Value = Now
                rs.Update()
                DataInizioValutazione = Replace(FormatDateTime(CDate(rs.Fields("AttivazioneDB").Value), DateFormat.ShortDate), "/", "")
            End If
            rs.Close()
            cn.Close()
            cn = Nothing
            rs = Nothing
        End If
        DataInizioValutazioneHex = ""
        For n = 1 To 6
            DataInizioValutazioneHex = DataInizioValutazioneHex & NLicenza(n)
        Next
        DataInizioValutazioneHex = DataInizioValutazioneHex & DataInizioValutazione
        'Ricavo codice macchina in decimale
        Dim Cm As String
        Dim Totale As String
        Dim CMDec As String


        Cm = licenza.CodiceMacchinaRilevato
        Cm = Hex2Dec(Cm)

        ' Keeps the last 14 digits and right-pads them with zeros to 14. Example: "12345" becomes
        ' "12345000000000".
        CMDec = Microsoft.VisualBasic.Right(Cm, 14)
        Len15GG = 14 - Len(CMDec)
        For n = 1 To Len15GG
            CMDec = CMDec & "0"
        Next
        Totale = CDbl(CMDec) + CDbl(DataInizioValutazioneHex) + 12021971
        Totale = Hex(Totale)
        licenza.NLicenza = Totale
        licenza.SalvaLicenza()
    End Sub

    ''' <summary>
    ''' Converts uppercase hex text to a number. Example: "1F" gives 1*16+15 = 31. Any character
    ''' outside 0-9A-F counts as -1.
    ''' </summary>
    Private Function Hex2Dec(ByVal numero) As String
        Dim increm, lunghezza, c, pot
        pot = 0
        lunghezza = Len(numero)
        For increm = 1 To lunghezza
            pot = pot * 16
            c = Mid(numero, increm, 1)
            pot = pot + InStr("0123456789ABCDEF", c) - 1
        Next
        Hex2Dec = pot
    End Function

    ''' <summary>
    ''' Goes back one step. On grp1 the button is hidden.
    ''' </summary>
    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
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

    ''' <summary>
    ''' Leaves without a licence. The flags are read by the caller after the form closes.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        StoUscendo = True
        Uscita = True
        LicenzaCorretta = False
        Me.Close()
        Me.Dispose()
    End Sub
End Class
