' Prepares the form for an import. The constructor fills the nature and period combo boxes, so
' Load can then select values in them. Load shows the company and device in the status bar and
' defaults the period to today. It then reads the matching AZIENDE row into the public fields at
' the bottom of the class and copies the five cash/revenue account pairs and the cost centre into
' the text boxes. Finally it calls RiempiLista.
Imports ADODB
Imports ZallaFenGestioneErrore.basGestioneErrore

Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    Public Sub New()

        InitializeComponent()

        ' Both lists must be filled here, before Load runs, because Load selects items by
        ' SelectedValue and that has no effect on an empty list.
        RiempiComboNatura()
        RiempiComboPeriodo()
    End Sub

    Private Sub RiempiComboPeriodo()

        Dim Anno As Integer

        cmbPeriodoAnno.Items.Clear()
        ' Each year's display text and value are the same number. Load's Year(Now) only finds an
        ' item while the current year falls in 2019–2030.
        For Anno = 2019 To 2030
            cmbPeriodoAnno.Items.Add(Anno, Anno)
        Next Anno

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
        ' The quarter values 13, 23, 33 and 43 differ from the month values 1–12. A single
        ' SelectedValue therefore names either one month or one quarter, and Load picks among
        ' these four by the current month.
        cmbPeriodoMese.Items.Add("Primo Trimestre", 13)
        cmbPeriodoMese.Items.Add("Secondo Trimestre", 23)
        cmbPeriodoMese.Items.Add("Terzo Trimestre", 33)
        cmbPeriodoMese.Items.Add("Quarto Trimestre", 43)

    End Sub

    Private Sub RiempiComboNatura()

        cmbNatura.Items.Clear()
        ' The blank first entry, with an empty value, lets the user leave the nature unselected.
        cmbNatura.Items.Add("", "")
        cmbNatura.Items.Add("N1 escluse ex art.15", "N1")
        cmbNatura.Items.Add("N2 non soggette", "N2")
        cmbNatura.Items.Add("N3 non imponibili", "N3")
        cmbNatura.Items.Add("N4 esenti", "N4")
        cmbNatura.Items.Add("N5 regime del margine", "N5")
        cmbNatura.Items.Add("N6 altro non IVA", "N6")

    End Sub

    Private Sub frmModello_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error below jumps to the Errore label at the end of the method.
        On Error GoTo Errore


        stbModello.Panels("lblAzienda").Visible = True
        stbModello.Panels("lblAzienda").Text = basModulo.PartitaIVA & " - " & basModulo.PartitaIVADenominazione & " - Dispositivo: " & basModulo.IdDispositivo & " - " & basModulo.IdDispositivoDenominazione
        stbModello.Panels("pgbTempo").Visible = False

        ' For example, a current year of 2024 selects the item whose value is 2024.
        cmbPeriodoAnno.SelectedValue = Year(Now)
        cmbPeriodoMese.SelectedValue = Month(Now)
        ' Formatting Now as a short date and assigning it back drops the time of day, so the
        ' picker holds today's date only.
        dtpGiorno.Value = FormatDateTime(Now, DateFormat.ShortDate)

        Dim Rs As New Recordset

        ' Single quotes are doubled so that each value stays inside its SQL string literal.
        Rs.Open("SELECT * FROM AZIENDE WHERE PartitaIVA='" & Replace(basModulo.PartitaIVA, "'", "''") & "' AND IdDispositivo='" & Replace(basModulo.IdDispositivo, "'", "''") & "'", basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
        ' When no row matches, every field keeps its declared default. That includes
        ' AziendaTrimestrale = True, so a quarter is then preselected.
        If Not Rs.EOF Then

            ' NULL columns are skipped so the field keeps its previous value instead of failing on
            ' DBNull.
            If Not IsDBNull(Rs.Fields("ContoRicavo1").Value) Then RicavoAzienda(1) = Rs.Fields("ContoRicavo1").Value
            If Not IsDBNull(Rs.Fields("ContoCassa1").Value) Then CassaAzienda(1) = Rs.Fields("ContoCassa1").Value

            If Not IsDBNull(Rs.Fields("ContoRicavo2").Value) Then RicavoAzienda(2) = Rs.Fields("ContoRicavo2").Value
            If Not IsDBNull(Rs.Fields("ContoCassa2").Value) Then CassaAzienda(2) = Rs.Fields("ContoCassa2").Value

            If Not IsDBNull(Rs.Fields("ContoRicavo3").Value) Then RicavoAzienda(3) = Rs.Fields("ContoRicavo3").Value
            If Not IsDBNull(Rs.Fields("ContoCassa3").Value) Then CassaAzienda(3) = Rs.Fields("ContoCassa3").Value

            If Not IsDBNull(Rs.Fields("ContoRicavo4").Value) Then RicavoAzienda(4) = Rs.Fields("ContoRicavo4").Value
            If Not IsDBNull(Rs.Fields("ContoCassa4").Value) Then CassaAzienda(4) = Rs.Fields("ContoCassa4").Value

            If Not IsDBNull(Rs.Fields("ContoRicavo5").Value) Then RicavoAzienda(5) = Rs.Fields("ContoRicavo5").Value
            If Not IsDBNull(Rs.Fields("ContoCassa5").Value) Then CassaAzienda(5) = Rs.Fields("ContoCassa5").Value
            If Not IsDBNull(Rs.Fields("CentroCosto").Value) Then CentroCostoAzienda = Rs.Fields("CentroCosto").Value

            If Not IsDBNull(Rs.Fields("NRegistro").Value) Then NRegistroAzienda = Rs.Fields("NRegistro").Value

            If Not IsDBNull(Rs.Fields("Semplificata").Value) Then AziendaSemplificata = Rs.Fields("Semplificata").Value
            If Not IsDBNull(Rs.Fields("Trimestrale").Value) Then AziendaTrimestrale = Rs.Fields("Trimestrale").Value


        End If
        Rs.Close()

        ' For example, in May (month 5) this replaces the month value 5 set above with 23, Secondo
        ' Trimestre.
        If AziendaTrimestrale = True Then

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

        End If

        ' Slots never assigned are Nothing, which shows as an empty text box.
        txtCassa1.Text = CassaAzienda(1)
        txtRicavo1.Text = RicavoAzienda(1)

        txtCassa2.Text = CassaAzienda(2)
        txtRicavo2.Text = RicavoAzienda(2)

        txtCassa3.Text = CassaAzienda(3)
        txtRicavo3.Text = RicavoAzienda(3)

        txtCassa4.Text = CassaAzienda(4)
        txtRicavo4.Text = RicavoAzienda(4)

        txtCassa5.Text = CassaAzienda(5)
        txtRicavo5.Text = RicavoAzienda(5)

        txtCentroCosto.Text = CentroCostoAzienda

        RiempiLista()

        Exit Sub
Errore:
        ' GestioneERRORE returns a code. Any code other than "N" resumes at the statement after
        ' the failing one, while "N" falls through to End, which terminates the application.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " frmModello_Load", False) <> "N" Then
            Resume Next
        End If
        End

    End Sub


    Public InviaFile As Boolean = False
    ''' <summary>
    ''' An upper bound of 5 gives slots 0–5. Only slots 1–5 are used, matching the columns
    ''' ContoRicavo1 to ContoRicavo5 and the text boxes.
    ''' </summary>
    Public RicavoAzienda(5) As String
    Public CassaAzienda(5) As String
    ''' <summary>
    ''' These defaults stay in force when the AZIENDE row is missing or the matching column is NULL.
    ''' </summary>
    Public NRegistroAzienda As Integer = 1
    Public AziendaSemplificata As Boolean = True
    Public AziendaTrimestrale As Boolean = True

End Class
