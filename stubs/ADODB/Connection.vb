' Stand-in for ADO's Connection over SQLite (Mono.Data.Sqlite): the Data Source of the Jet
' connection string names a SQLite file. Open on an open connection reopens it, Close on a closed
' one does nothing; every other failure raises a COM error as ADO did.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Class Connection
        Public Property ConnectionString As String = ""
        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
        Public Property CommandTimeout As Integer = 30

        Friend Sqlite As SqliteConnection

        ''' <summary>
        ''' An empty ConnectionString argument reuses the string already set.
        ''' </summary>
        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "", Optional Password As String = "", Optional Options As Integer = -1)
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            Close()
            Dim Origine As Match = Regex.Match(Me.ConnectionString, "(?:^|;)\s*Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            If Not Origine.Success Then Throw Errore(ErrProvider, "Provider cannot be found. It may not be properly installed.")
            ' Native code does not see MONO_IOMAP, so the Windows separators are mapped here.
            Dim Percorso As String = Origine.Groups(1).Value.Trim().Replace("\"c, "/"c)
            If Not File.Exists(Percorso) Then Throw Errore(ErrGenerico, "Could not find file '" & Percorso & "'.")
            Try
                Sqlite = New SqliteConnection("Data Source=" & Percorso & ";Version=3;Default Timeout=30")
                Sqlite.Open()
            Catch ex As Exception
                Sqlite = Nothing
                Throw ErroreSqlite(ex, Percorso)
            End Try
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then
                Sqlite.Close()
                Sqlite = Nothing
            End If
        End Sub

        Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional Options As Integer = -1) As Recordset
            Return Esegui(CommandText, New List(Of Object), RecordsAffected)
        End Function

        ''' <summary>
        ''' Runs a statement: one that returns rows gives an open read-only recordset, any other a
        ''' closed one.
        ''' </summary>
        Friend Function Esegui(Sql As String, Valori As List(Of Object), ByRef RecordsAffected As Object) As Recordset
            Dim Esito As New Recordset
            If Regex.IsMatch(Sql, "^\s*SELECT\b", RegexOptions.IgnoreCase) Then
                Esito.Carica(Me, Sql, Valori, LockTypeEnum.adLockReadOnly)
                RecordsAffected = 0
            Else
                Using Comando As SqliteCommand = Comanda(Sql, Valori)
                    Try
                        RecordsAffected = Comando.ExecuteNonQuery()
                    Catch ex As SqliteException
                        Throw ErroreSqlite(ex, Sql)
                    End Try
                End Using
            End If
            Return Esito
        End Function

        ''' <summary>
        ''' A SQLite command for Jet SQL, with the values bound to its placeholders in order.
        ''' </summary>
        Friend Function Comanda(Sql As String, Valori As List(Of Object)) As SqliteCommand
            If Sqlite Is Nothing Then Throw Errore(ErrOggettoChiuso, "Operation is not allowed when the object is closed.")
            Dim Comando As SqliteCommand = Sqlite.CreateCommand()
            Comando.CommandText = Traduci(Sql)
            Comando.CommandTimeout = CommandTimeout
            For I As Integer = 0 To Valori.Count - 1
                Comando.Parameters.AddWithValue("@p" & (I + 1), PerSqlite(Valori(I), ""))
            Next
            Return Comando
        End Function
    End Class

End Namespace
