''' <summary>
''' The licence check the start calls: ControlloAttivazione reads the stored key and, when it is not a
''' valid licence or the licence nears its expiry, shows the activation or renewal window without
''' waiting for it. The caller waits on FinitoAttivazione, then asks PresenzaLicenza. An error inside
''' the check counts as no licence: the window left with no licence, and PresenzaLicenza False.
''' </summary>
Public Class clsRegistrazioneImportaCorrispettiviXML

    ''' <summary>
    ''' A licence lasts one year from its activation date; the renewal window is shown in its last
    ''' GiorniPreavviso days and after it has expired.
    ''' </summary>
    Private Const GiorniPreavviso As Integer = 30

    Public Sub ControlloAttivazione()
        Dim Giorni As Integer

        Uscita = False
        StoUscendo = False
        LicenzaCorretta = False
        GiorniRinnovo = 0

        Try
            If LicenzaAnnuale(Giorni) Then
                LicenzaCorretta = True
                If Giorni > GiorniPreavviso Then
                    Uscita = True
                Else
                    ' An expired licence counts only if the renewal window renews it.
                    GiorniRinnovo = Giorni
                    LicenzaCorretta = (GiorniRinnovo >= 0)
                    MostraFinestra(New frmRinnovo)
                End If
            Else
                ' No key, a key awaiting activation, a trial key or a key that is not valid.
                MostraFinestra(New frmAttivazioneLicenza)
            End If
        Catch ex As Exception
            StoUscendo = True
            Uscita = True
            LicenzaCorretta = False
        End Try
    End Sub

    ''' <summary>
    ''' Whether the window shown by ControlloAttivazione has been left.
    ''' </summary>
    Public Function FinitoAttivazione() As Boolean
        FinitoAttivazione = Uscita
    End Function

    ''' <summary>
    ''' Whether the program may go on: the window let it (LicenzaCorretta), or, unless the user
    ''' chose to leave, the key stored now is a valid licence or a running 15-day trial.
    ''' </summary>
    Public Function PresenzaLicenza() As Boolean
        Dim Giorni As Integer

        Try
            If LicenzaCorretta Then
                PresenzaLicenza = True
            ElseIf StoUscendo Then
                PresenzaLicenza = False
            ElseIf LicenzaAnnuale(Giorni) Then
                PresenzaLicenza = (Giorni >= 0)
            Else
                PresenzaLicenza = ProvaInCorso()
            End If
        Catch ex As Exception
            PresenzaLicenza = False
        End Try
    End Function

    ''' <summary>
    ''' Shown without waiting. A window closed other than by its buttons also ends the wait.
    ''' </summary>
    Private Sub MostraFinestra(ByVal Finestra As Form)
        AddHandler Finestra.FormClosed, AddressOf FinestraChiusa
        Finestra.Show()
    End Sub

    Private Sub FinestraChiusa(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Uscita = True
    End Sub

    ''' <summary>
    ''' True when the stored key is a valid yearly licence (not a trial, not awaiting activation);
    ''' Giorni is then the days to its expiry, one year after its activation date.
    ''' </summary>
    Private Function LicenzaAnnuale(ByRef Giorni As Integer) As Boolean
        Dim licenza As New SKeyImportaCorrispettiviXML.Licenza
        Dim LicenzaRecuperata As String

        LicenzaAnnuale = False
        LicenzaRecuperata = licenza.RecuperaLicenza
        If LicenzaRecuperata <> "" And licenza.RecuperaGUID = "" Then
            licenza.NLicenza = LicenzaRecuperata
            licenza.ControlloLicenza()
            If licenza.VerificaNumeroLicenza And Not licenza.RestuisciM15GG Then
                Giorni = CInt(DateDiff(DateInterval.Day, Now, DateAdd(DateInterval.Year, 1, CDate(licenza.RestituiscimDataAttivazione))))
                LicenzaAnnuale = True
            End If
        End If
    End Function

    ''' <summary>
    ''' True when the stored key is a 15-day trial still running, counted as frmAttivazioneLicenza
    ''' counts it: from now to the start date plus 15 days, between 0 and 15.
    ''' </summary>
    Private Function ProvaInCorso() As Boolean
        Dim licenza As New SKeyImportaCorrispettiviXML.Licenza
        Dim LicenzaRecuperata As String
        Dim PeriodoValutazione As Long

        ProvaInCorso = False
        LicenzaRecuperata = licenza.RecuperaLicenza
        If LicenzaRecuperata <> "" And licenza.RecuperaGUID = "" Then
            licenza.NLicenza = LicenzaRecuperata
            licenza.ControlloLicenza()
            If licenza.RestuisciM15GG Then
                PeriodoValutazione = DateDiff(DateInterval.Day, Now, DateAdd(DateInterval.Day, 15, CDate(licenza.RestituiscimDataAttivazione)))
                ProvaInCorso = (PeriodoValutazione >= 0 And PeriodoValutazione <= 15)
            End If
        End If
    End Function

End Class
