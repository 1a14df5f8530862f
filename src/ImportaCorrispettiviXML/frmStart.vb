Public NotInheritable Class frmStart
    ''' <summary>
    ''' Fade level, set to 1.0 on load and lowered by 0.05 on each Timer2 tick, so it is 0.5 after
    ''' 10 ticks and 0 after 20.
    ''' </summary>
    Dim ValoreOP As Double

    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The separators are forced here so that later number and date formatting on this thread
        ' uses a comma for decimals, a dot for grouping and a slash for dates, whatever the
        ' machine settings are.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("it-IT")
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.DateSeparator = "/"
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.TimeSeparator = ":"

        ' Shows Major.Minor.Revision and leaves out Build.
        Version.Text = "Versione: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision
        Copyright.Text = My.Application.Info.Copyright
        Timer1.Enabled = True
        Timer2.Enabled = True
        ValoreOP = 1.0#
    End Sub

    Private Sub Form_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick, PictureBoxLogo.MouseClick, Copyright.MouseClick, Version.MouseClick, ApplicationTitle.MouseClick
        EseguiProgramma()
    End Sub

    Private Sub EseguiProgramma()
        ' "Rel" keeps the dots and "Versione" joins the parts with no separator, so 1.2.3 is
        ' stored as "1.2.3" and "123".
        SaveSetting("IMPCORXML", "Costanti", "Rel", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision)
        SaveSetting("IMPCORXML", "Costanti", "Versione", My.Application.Info.Version.Major & My.Application.Info.Version.Minor & My.Application.Info.Version.Revision)

        '---------------------------------------------------------------------------------------------------------
        '   LANCIO LOG DI ACCESSO
        '
        On Error Resume Next
        ' Errors in the access log are ignored so they can't stop startup.
        LanciaLogDiAccesso()
        On Error GoTo 0
        '---------------------------------------------------------------------------------------------------------

        On Error GoTo gesterr
        ' Turning off both timers and the form first stops a later tick or click from running this
        ' method again while it is still running.
        Timer1.Enabled = False
        Timer2.Enabled = False
        Me.Enabled = False

        Cursor.Current = Cursors.WaitCursor

        CartellaDtb = GetSetting("IMPCORXML", "Costanti", "Connessione", "")

        ' A blank setting gets the default path under common application data, and that path is
        ' saved for the next run.
        If (Trim(CartellaDtb) = "") Then
            CartellaDtb = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)
            CartellaDtb = CartellaDtb + "\ZallaFen\IMPCORXML\DatiIMPCORXML.mdb"
            SaveSetting("IMPCORXML", "Costanti", "Connessione", CartellaDtb)
        End If

        If (IO.File.Exists(CartellaDtb)) Then

            ConnessioneBase = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaDtb & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"
            Base.ConnectionString = ConnessioneBase

        Else
            Me.Enabled = True
            openfiledialogDatabase.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)
            openfiledialogDatabase.ShowDialog()

            ' The program ends if FileName is exactly the bare name DatiIMPCORXML.mdb. Any other
            ' value is saved as the new database path.
            If (openfiledialogDatabase.FileName <> "DatiIMPCORXML.mdb") Then

                SaveSetting("IMPCORXML", "Costanti", "Connessione", openfiledialogDatabase.FileName)
                CartellaDtb = openfiledialogDatabase.FileName

                ConnessioneBase = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & openfiledialogDatabase.FileName & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"
                Base.ConnectionString = ConnessioneBase

            Else
                End
            End If

        End If
        ' The local folder is always the folder that holds the database file.
        CartellaLocale = System.IO.Path.GetDirectoryName(CartellaDtb)
        SaveSetting("IMPCORXML", "Costanti", "CartellaLocale", System.IO.Path.GetDirectoryName(CartellaDtb))

        ' The licence check runs before Base.Open, so a run with no licence ends before the
        ' database is opened.
        PrimoControlloLicenza()


        Base.CursorLocation = ADODB.CursorLocationEnum.adUseServer
        Base.Open()

        lblConversioni.Visible = True

        If (Conversioni()) Then

            lblConversioni.Visible = False

            Cursor.Current = Cursors.Default
            Me.Enabled = True

            frmInputAzienda.Show()
            Me.Close()

            Me.Dispose()
        End If

        Exit Sub
gesterr:
        ' Unless GestioneERRORE returns "N", execution goes on at the statement after the one that
        ' failed. If it returns "N", the program ends.
        If GestioneERRORE(Err().Number, Err().Description, "EseguiProgramma", False) <> "N" Then
            Resume Next
        End If
        End
    End Sub

    Private Sub PrimoControlloLicenza()
        Dim outRegistrazioneImportaCorrispettiviXML As RegistrazioneImportaCorrispettiviXML.clsRegistrazioneImportaCorrispettiviXML

        outRegistrazioneImportaCorrispettiviXML = New RegistrazioneImportaCorrispettiviXML.clsRegistrazioneImportaCorrispettiviXML()

        ' Starts the activation check, then keeps the UI pumping messages with DoEvents until
        ' FinitoAttivazione reports that the check is done.
        outRegistrazioneImportaCorrispettiviXML.ControlloAttivazione()

        Cursor.Current = Cursors.Default

        While Not outRegistrazioneImportaCorrispettiviXML.FinitoAttivazione()
            Application.DoEvents()
        End While

        If Not outRegistrazioneImportaCorrispettiviXML.PresenzaLicenza() Then
            End
        End If

        outRegistrazioneImportaCorrispettiviXML = Nothing

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        EseguiProgramma()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ValoreOP -= 0.05
        ' The value is not clamped, so it keeps falling below 0 if ticks go on.
        Me.Opacity = ValoreOP
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
