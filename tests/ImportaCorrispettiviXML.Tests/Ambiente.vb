' Test helper shared by the tests: a new database made from the shipped schema, opened as the
' program opens it, SQL with its values as parameters, and a way to run code whose message boxes
' are closed and recorded.
Imports System.IO
Imports System.Reflection

' Every test works on the program's one connection (Base), so tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Ambiente

    ''' <summary>
    ''' A new folder with DatiIMPCORXML.mdb made from DatiIMPCORXML.sql, set as the program's
    ''' database (CartellaDtb, CartellaLocale, ConnessioneBase, Base) and opened, with the
    ''' conversions of the start run on it. Returns the folder.
    ''' </summary>
    Function NuovoDatabase() As String
        If Environment.GetEnvironmentVariable("TEMP") Is Nothing Then Environment.SetEnvironmentVariable("TEMP", Path.GetTempPath().TrimEnd("/"c, "\"c))
        Dim Cartella As String = Path.Combine(Path.GetTempPath(), "IMPCORXML" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Cartella)
        CartellaDtb = Path.Combine(Cartella, "DatiIMPCORXML.mdb")
        File.WriteAllBytes(CartellaDtb, New Byte() {})
        CartellaLocale = Cartella
        ConnessioneBase = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaDtb & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;"
        Base.ConnectionString = ConnessioneBase
        Base.Open()
        Dim Schema As String = String.Join(vbLf, File.ReadAllLines(FileSchema()).Where(Function(R) Not R.TrimStart.StartsWith("--")))
        For Each Istruzione As String In Schema.Split(";"c)
            If Istruzione.Trim <> "" Then Base.Execute(Istruzione)
        Next
        Conversioni()
        Return Cartella
    End Function

    Private Function FileSchema() As String
        Dim Cartella As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(Cartella.FullName, "src", "ImportaCorrispettiviXML", "DatiIMPCORXML.sql"))
            Cartella = Cartella.Parent
        Loop
        Return Path.Combine(Cartella.FullName, "src", "ImportaCorrispettiviXML", "DatiIMPCORXML.sql")
    End Function

    ''' <summary>
    ''' A command on the program's connection: the ? placeholders of Sql take Valori in order.
    ''' </summary>
    Function ComandoSql(Sql As String, ParamArray Valori() As Object) As ADODB.Command
        ComandoSql = New ADODB.Command With {.ActiveConnection = Base, .CommandText = Sql}
        For Each Valore As Object In Valori
            ComandoSql.Parameters.Append(ComandoSql.CreateParameter(, , , , Valore))
        Next
    End Function

    ''' <summary>
    ''' Runs Azione; every message box shown meanwhile is closed at once with Risposta as its
    ''' answer and its text returned. A timer of this thread ticks inside the box's modal loop.
    ''' </summary>
    Function SenzaMessaggi(Azione As Action, Optional Risposta As DialogResult = DialogResult.Cancel) As List(Of String)
        Dim Messaggi As New List(Of String)
        Dim Orologio As New Timer With {.Interval = 20}
        AddHandler Orologio.Tick, Sub()
                                      For Each Finestra As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          If Finestra.GetType.Name.Contains("MessageBox") AndAlso Finestra.Visible Then
                                              Dim Testo As FieldInfo = Finestra.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                              Messaggi.Add(If(Testo Is Nothing, Finestra.Text, CStr(Testo.GetValue(Finestra))))
                                              Finestra.DialogResult = Risposta
                                              Finestra.Close()
                                          End If
                                      Next
                                  End Sub
        Orologio.Start()
        Try
            Azione()
        Finally
            Orologio.Stop()
            Orologio.Dispose()
        End Try
        Return Messaggi
    End Function

End Module
