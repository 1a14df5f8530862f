' Stand-in for ADO's Recordset over SQLite: Open reads the rows at once; AddNew + Update inserts
' (the autonumber comes back), Update of a read row writes its changed fields back by rowid.
' Fill stands in for OleDbDataAdapter.Fill(DataSet, recordset, table), which Mono's OleDb lacks.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    ''' <summary>
    ''' There is no BOF, RecordCount, MoveFirst, MovePrevious, Delete or CancelUpdate here, though
    ''' ADO's Recordset has all of them. The cursor only moves forward, and only MoveNext, GetString
    ''' and Fill advance it.
    ''' </summary>
    Public Class Recordset
        Private Const ColonnaRowid As String = "__rowid__"

        Friend Nomi As New List(Of String)
        Friend Tipi As New List(Of String)
        Private Righe As New List(Of Riga)
        Private Posizione As Integer
        Private Aperto As Boolean
        Private Conn As Connection
        Private Tabella As String = ""
        Private Blocco As LockTypeEnum = LockTypeEnum.adLockReadOnly
        Private _Fields As Fields

        Private Class Riga
            Public Valori() As Object
            Public RowId As Object = Nothing
            Public Cambiati As New HashSet(Of Integer)
        End Class

        Public Sub New()
            _Fields = New Fields(Me)
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                ControllaAperto()
                Return _Fields
            End Get
        End Property

        ''' <summary>
        ''' rs("name") reads as rs.Fields("name").
        ''' </summary>
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                ControllaAperto()
                Return Posizione >= Righe.Count
            End Get
        End Property

        ''' <summary>
        ''' Source is SQL text, a bracketed table name or a Command (whose connection is then used).
        ''' </summary>
        Public Sub Open(Source As Object, Optional ActiveConnection As Object = Nothing, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional Options As Integer = -1)
            If Aperto Then Throw Errore(ErrOggettoAperto, "Operation is not allowed when the object is open.")
            Dim Valori As New List(Of Object)
            Dim Sql As String
            If TypeOf Source Is Command Then
                Dim Comando As Command = Source
                Sql = Comando.CommandText
                If ActiveConnection Is Nothing Then ActiveConnection = Comando.ActiveConnection
                Valori = Comando.Parameters.Valori()
            Else
                Sql = CStr(Source)
            End If
            If Not TypeOf ActiveConnection Is Connection Then Throw Errore(ErrArgomenti, "The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            If Not Regex.IsMatch(Sql, "^\s*SELECT\b", RegexOptions.IgnoreCase) Then Sql = "SELECT * FROM " & Sql
            ' CursorType and Options are never read. Carica always reads every row at once, so
            ' changes made elsewhere after Open are not seen, whatever cursor type is asked. ADO's
            ' keyset and dynamic cursors would see them.
            If LockType = LockTypeEnum.adLockUnspecified Then LockType = LockTypeEnum.adLockReadOnly
            Carica(ActiveConnection, Sql, Valori, LockType)
        End Sub

        ''' <summary>
        ''' Reads the rows. An updatable recordset on one table also reads each row's rowid.
        ''' </summary>
        Friend Sub Carica(Connessione As Connection, Sql As String, Valori As List(Of Object), LockType As LockTypeEnum)
            Conn = Connessione
            Blocco = LockType
            Tabella = ""
            If LockType <> LockTypeEnum.adLockReadOnly Then
                ' A query becomes writable only if it is a single-table SELECT with no DISTINCT,
                ' GROUP BY or JOIN, whose table name is followed by nothing, WHERE or ORDER BY.
                ' Any other query stays read-only even with adLockOptimistic, and writing to it
                ' raises 3251. Jet can update many joins.
                Dim Semplice As Match = Regex.Match(Sql, "^\s*SELECT\s+(?!DISTINCT\b)(.*?)\s+FROM\s+(\[[^\]]+\]|\w+)\s*(WHERE\b.*|ORDER\s+BY\b.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If Semplice.Success AndAlso Not Regex.IsMatch(Semplice.Groups(3).Value, "\bGROUP\s+BY\b|\bJOIN\b", RegexOptions.IgnoreCase) Then
                    Tabella = Semplice.Groups(2).Value.Trim("["c, "]"c)
                    Sql = Regex.Replace(Sql, "^\s*SELECT\s+", "SELECT _ROWID_ AS " & ColonnaRowid & ", ", RegexOptions.IgnoreCase)
                End If
            End If
            Nomi.Clear()
            Tipi.Clear()
            Righe.Clear()
            Using Comando As SqliteCommand = Conn.Comanda(Sql, Valori)
                Try
                    Using Lettore As SqliteDataReader = Comando.ExecuteReader()
                        Dim Primo As Integer = If(Tabella = "", 0, 1)
                        For I As Integer = Primo To Lettore.FieldCount - 1
                            Nomi.Add(Lettore.GetName(I))
                            Tipi.Add(If(Lettore.GetDataTypeName(I), ""))
                        Next
                        While Lettore.Read()
                            Dim R As New Riga
                            ReDim R.Valori(Nomi.Count - 1)
                            For I As Integer = 0 To Nomi.Count - 1
                                R.Valori(I) = DaSqlite(Lettore.GetValue(I + Primo), Tipi(I))
                            Next
                            If Primo = 1 Then R.RowId = Lettore.GetValue(0)
                            Righe.Add(R)
                        End While
                    End Using
                Catch ex As SqliteException
                    Throw ErroreSqlite(ex, Sql)
                End Try
            End Using
            Posizione = 0
            Aperto = True
        End Sub

        Public Sub MoveNext()
            ControllaAperto()
            If Posizione >= Righe.Count Then Throw Errore(ErrBofEof, "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            If Righe(Posizione).Cambiati.Count > 0 Then Update()
            Posizione += 1
        End Sub

        ''' <summary>
        ''' ADO's AddNew and Update also take optional field lists and values. This stub accepts
        ''' neither.
        ''' </summary>
        Public Sub AddNew()
            ControllaAggiornabile()
            Dim R As New Riga
            ReDim R.Valori(Nomi.Count - 1)
            For I As Integer = 0 To Nomi.Count - 1
                R.Valori(I) = DBNull.Value
            Next
            Righe.Add(R)
            Posizione = Righe.Count - 1
        End Sub

        ''' <summary>
        ''' Saves the current row: a new one is inserted and read back (autonumber, defaults), a
        ''' read one gets its changed fields written. Nothing changed, nothing written.
        ''' </summary>
        Public Sub Update()
            Dim R As Riga = RigaCorrente()
            ControllaAggiornabile()
            If R.RowId IsNot Nothing AndAlso R.Cambiati.Count = 0 Then Exit Sub
            Dim Campi As New List(Of Integer)(R.Cambiati)
            Dim Valori As New List(Of Object)
            Dim Sql As New StringBuilder
            If R.RowId Is Nothing Then
                If Campi.Count = 0 Then
                    Sql.Append("INSERT INTO [" & Tabella & "] DEFAULT VALUES")
                Else
                    Sql.Append("INSERT INTO [" & Tabella & "] (")
                    For Each I As Integer In Campi
                        Sql.Append(If(Valori.Count = 0, "", ", ")).Append("[" & Nomi(I) & "]")
                        Valori.Add(R.Valori(I))
                    Next
                    Sql.Append(") VALUES (").Append(String.Join(", ", Enumerable.Repeat("?", Campi.Count))).Append(")")
                End If
            Else
                Sql.Append("UPDATE [" & Tabella & "] SET ")
                For Each I As Integer In Campi
                    Sql.Append(If(Valori.Count = 0, "", ", ")).Append("[" & Nomi(I) & "]=?")
                    Valori.Add(R.Valori(I))
                Next
                Sql.Append(" WHERE _ROWID_=?")
                Valori.Add(R.RowId)
            End If
            Dim Tipati As New List(Of Object)
            For I As Integer = 0 To Campi.Count - 1
                Tipati.Add(PerSqlite(Valori(I), Tipi(Campi(I))))
            Next
            If R.RowId IsNot Nothing Then Tipati.Add(R.RowId)
            Using Comando As SqliteCommand = Conn.Comanda(Sql.ToString(), Tipati)
                Try
                    Comando.ExecuteNonQuery()
                    If R.RowId Is Nothing Then
                        Comando.CommandText = "SELECT last_insert_rowid()"
                        Comando.Parameters.Clear()
                        R.RowId = Comando.ExecuteScalar()
                    End If
                    Comando.CommandText = "SELECT * FROM [" & Tabella & "] WHERE _ROWID_=@p1"
                    Comando.Parameters.Clear()
                    Comando.Parameters.AddWithValue("@p1", R.RowId)
                    Using Lettore As SqliteDataReader = Comando.ExecuteReader()
                        If Lettore.Read() Then
                            For J As Integer = 0 To Lettore.FieldCount - 1
                                Dim Nome As String = Lettore.GetName(J)
                                Dim I As Integer = Nomi.FindIndex(Function(N) String.Equals(N, Nome, StringComparison.OrdinalIgnoreCase))
                                If I >= 0 Then R.Valori(I) = DaSqlite(Lettore.GetValue(J), Tipi(I))
                            Next
                        End If
                    End Using
                Catch ex As SqliteException
                    Throw ErroreSqlite(ex, Sql.ToString())
                End Try
            End Using
            R.Cambiati.Clear()
        End Sub

        ''' <summary>
        ''' A pending AddNew that was never saved is dropped.
        ''' </summary>
        Public Sub Close()
            ' Changed fields not yet saved are also dropped, with no error. ADO raises an error
            ' when Close comes during an edit and wants Update or CancelUpdate first.
            ControllaAperto()
            Aperto = False
            Righe = New List(Of Riga)
        End Sub

        ''' <summary>
        ''' A copy over the same rows, positioned on the first one.
        ''' </summary>
        Public Function Clone(Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified) As Recordset
            ControllaAperto()
            Dim Copia As New Recordset
            Copia.Nomi.AddRange(Nomi)
            Copia.Tipi.AddRange(Tipi)
            Copia.Righe.AddRange(Righe)
            Copia.Conn = Conn
            Copia.Tabella = Tabella
            ' Any lock type given is accepted, while ADO's Clone accepts only adLockUnspecified or
            ' adLockReadOnly.
            Copia.Blocco = If(LockType = LockTypeEnum.adLockUnspecified, Blocco, LockType)
            Copia.Aperto = True
            Return Copia
        End Function

        ''' <summary>
        ''' The rows from the current one on, each value as text in the current culture, nulls as
        ''' NullExpr, every row followed by RowDelimeter. The recordset ends at EOF.
        ''' </summary>
        Public Function GetString(Optional StringFormat As StringFormatEnum = StringFormatEnum.adClipString, Optional NumRows As Integer = -1, Optional ColumnDelimeter As String = vbTab, Optional RowDelimeter As String = vbCr, Optional NullExpr As String = "") As String
            ControllaAperto()
            If Posizione >= Righe.Count Then Throw Errore(ErrBofEof, "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            Dim Testo As New StringBuilder
            Dim Lette As Integer = 0
            Do While Posizione < Righe.Count AndAlso (NumRows < 0 OrElse Lette < NumRows)
                Dim Valori() As Object = Righe(Posizione).Valori
                For I As Integer = 0 To Valori.Length - 1
                    If I > 0 Then Testo.Append(ColumnDelimeter)
                    Testo.Append(If(IsDBNull(Valori(I)), NullExpr, CStr(Valori(I))))
                Next
                Testo.Append(RowDelimeter)
                Posizione += 1
                Lette += 1
            Loop
            Return Testo.ToString()
        End Function

        ''' <summary>
        ''' Appends the rows from the current one on to the DataSet table srcTable, creating the
        ''' table and any missing column (typed as the field), matching columns by name. Returns
        ''' the number of rows added.
        ''' </summary>
        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            ControllaAperto()
            Dim Tab As DataTable = dataSet.Tables(srcTable)
            If Tab Is Nothing Then Tab = dataSet.Tables.Add(srcTable)
            For I As Integer = 0 To Nomi.Count - 1
                If Not Tab.Columns.Contains(Nomi(I)) Then Tab.Columns.Add(Nomi(I), TipoNet(I))
            Next
            Dim Aggiunte As Integer = 0
            Do While Posizione < Righe.Count
                Dim Nuova As DataRow = Tab.NewRow()
                For I As Integer = 0 To Nomi.Count - 1
                    Nuova(Nomi(I)) = Righe(Posizione).Valori(I)
                Next
                Tab.Rows.Add(Nuova)
                Posizione += 1
                Aggiunte += 1
            Loop
            Tab.AcceptChanges()
            Return Aggiunte
        End Function

        Private Function TipoNet(I As Integer) As Type
            Select Case Genere(Tipi(I))
                Case "B"c : Return GetType(Boolean)
                Case "D"c : Return GetType(Date)
                Case "M"c : Return GetType(Decimal)
                Case "F"c : Return GetType(Double)
                Case "I"c : Return GetType(Integer)
            End Select
            Return GetType(String)
        End Function

        Friend Function Leggi(I As Integer) As Object
            Return RigaCorrente().Valori(I)
        End Function

        Friend Sub Scrivi(I As Integer, Valore As Object)
            ControllaAggiornabile()
            Dim R As Riga = RigaCorrente()
            ' Coerced at once, so a value the column cannot take fails on this assignment as in Jet.
            R.Valori(I) = DaSqlite(PerSqlite(Valore, Tipi(I)), Tipi(I))
            R.Cambiati.Add(I)
        End Sub

        Friend Function DefinedSize(I As Integer) As Integer
            Return Dimensione(Tipi(I))
        End Function

        Private Function RigaCorrente() As Riga
            ControllaAperto()
            If Posizione >= Righe.Count Then Throw Errore(ErrBofEof, "Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            Return Righe(Posizione)
        End Function

        Private Sub ControllaAperto()
            If Not Aperto Then Throw Errore(ErrOggettoChiuso, "Operation is not allowed when the object is closed.")
        End Sub

        Private Sub ControllaAggiornabile()
            ControllaAperto()
            If Blocco = LockTypeEnum.adLockReadOnly OrElse Tabella = "" Then Throw Errore(ErrSolaLettura, "Current Recordset does not support updating. This may be a limitation of the provider, or of the selected locktype.")
        End Sub
    End Class

End Namespace
