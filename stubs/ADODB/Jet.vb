' Stand-in for ADO (ADODB) over SQLite: what the Jet provider did for the program, i.e. its SQL
' dialect turned into SQLite's, its value types, and its failures raised as COM errors.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions

Namespace ADODB

    Friend Module Jet

        ' HRESULTs ADO and Jet raise, so Err.Number reads as it did with Access.
        Friend Const ErrGenerico As Integer = -2147467259            ' E_FAIL: file missing, locked or unreadable
        Friend Const ErrSintassi As Integer = -2147217900            ' error in the SQL text
        Friend Const ErrTipo As Integer = -2147217913                ' data type mismatch in criteria
        Friend Const ErrProvider As Integer = -2146824582            ' 3706: provider not found
        Friend Const ErrArgomenti As Integer = -2146825287           ' 3001: arguments of the wrong type
        Friend Const ErrConnessione As Integer = -2146824579         ' 3709: no usable connection
        Friend Const ErrTabellaMancante As Integer = -2147217865     ' table not found
        Friend Const ErrParametriMancanti As Integer = -2147217904   ' unknown column name
        Friend Const ErrDatiNonValidi As Integer = -2147217887       ' value the field cannot take
        Friend Const ErrOggettoChiuso As Integer = -2146824584       ' 3704: object is closed
        Friend Const ErrOggettoAperto As Integer = -2146824583       ' 3705: object is open
        Friend Const ErrBofEof As Integer = -2146825267              ' 3021: no current record
        Friend Const ErrSolaLettura As Integer = -2146825037         ' 3251: recordset not updatable
        Friend Const ErrNomeNonTrovato As Integer = -2146825023      ' 3265: item not in collection

        Private Const FormatoData As String = "yyyy-MM-dd HH:mm:ss"

        Friend Function Errore(Numero As Integer, Descrizione As String) As COMException
            Return New COMException(Descrizione, Numero)
        End Function

        ''' <summary>
        ''' Maps a SQLite failure to the error Jet gave for the same fault: faults of the statement
        ''' get the statement errors, faults of the file (locked, unreadable) E_FAIL.
        ''' </summary>
        Friend Function ErroreSqlite(ex As Exception, Sql As String) As COMException
            Dim Numero As Integer = ErrSintassi
            Dim Testo As String = ex.Message
            If Testo.Contains("no such table") Then
                Numero = ErrTabellaMancante
            ElseIf Testo.Contains("no such column") Then
                Numero = ErrParametriMancanti
            ElseIf Testo.Contains("mismatch") Then
                Numero = ErrTipo
            ElseIf Regex.IsMatch(Testo, "locked|busy|unable to open|disk|I/O|not a database|readonly|corrupt", RegexOptions.IgnoreCase) Then
                Numero = ErrGenerico
            End If
            Return Errore(Numero, Testo & " [" & Sql & "]")
        End Function

        ''' <summary>
        ''' Turns Jet SQL into SQLite SQL: #MM/dd/yyyy# dates become ISO text, ? placeholders become
        ''' @p1, @p2... in order, DELETE * FROM loses its star and SELECT TOP n becomes LIMIT n.
        ''' String literals are left untouched; [name] stays, SQLite reads it as Jet did.
        ''' </summary>
        Friend Function Traduci(Sql As String) As String
            Dim Esito As New StringBuilder
            Dim NParametro As Integer = 0
            Dim I As Integer = 0
            Do While I < Sql.Length
                Dim C As Char = Sql(I)
                If C = "'"c OrElse C = """"c Then
                    Dim Fine As Integer = Sql.IndexOf(C, I + 1)
                    If Fine < 0 Then Fine = Sql.Length - 1
                    Esito.Append(Sql, I, Fine - I + 1)
                    I = Fine + 1
                ElseIf C = "#"c Then
                    Dim Fine As Integer = Sql.IndexOf("#"c, I + 1)
                    Dim Data As Date
                    If Fine > 0 AndAlso Date.TryParseExact(Sql.Substring(I + 1, Fine - I - 1).Trim(), New String() {"M/d/yyyy", "M/d/yyyy H:m:s", "M/d/yyyy h:m:s tt", "yyyy-M-d", "yyyy-M-d H:m:s"}, CultureInfo.InvariantCulture, DateTimeStyles.None, Data) Then
                        Esito.Append("'").Append(Data.ToString(FormatoData, CultureInfo.InvariantCulture)).Append("'")
                        I = Fine + 1
                    Else
                        Throw Errore(ErrSintassi, "Syntax error in date in query expression [" & Sql & "]")
                    End If
                ElseIf C = "?"c Then
                    NParametro += 1
                    Esito.Append("@p").Append(NParametro)
                    I += 1
                Else
                    Esito.Append(C)
                    I += 1
                End If
            Loop
            Dim Testo As String = Esito.ToString().Trim()
            If Testo.EndsWith(";") Then Testo = Testo.Substring(0, Testo.Length - 1)
            Testo = Regex.Replace(Testo, "^DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            Dim Top As Match = Regex.Match(Testo, "^SELECT\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
            If Top.Success Then
                Testo = "SELECT " & Testo.Substring(Top.Length) & " LIMIT " & Top.Groups(1).Value
            End If
            Return Testo
        End Function

        ''' <summary>
        ''' The kind of a column from its declared type: B yes/no, D date, M currency/decimal,
        ''' F double, I long integer, T text.
        ''' </summary>
        Friend Function Genere(Dichiarato As String) As Char
            Dim T As String = UCase(Dichiarato)
            If T.Contains("BIT") OrElse T.Contains("BOOL") OrElse T.Contains("YESNO") OrElse T.Contains("LOGICAL") Then Return "B"c
            If T.Contains("DATE") OrElse T.Contains("TIME") Then Return "D"c
            If T.Contains("CURRENCY") OrElse T.Contains("MONEY") OrElse T.Contains("DECIMAL") OrElse T.Contains("NUMERIC") Then Return "M"c
            If T.Contains("DOUBLE") OrElse T.Contains("REAL") OrElse T.Contains("FLOAT") OrElse T.Contains("SINGLE") Then Return "F"c
            If T.Contains("INT") OrElse T.Contains("LONG") OrElse T.Contains("COUNTER") OrElse T.Contains("BYTE") Then Return "I"c
            Return "T"c
        End Function

        ''' <summary>
        ''' Jet's DefinedSize: the length of a TEXT(n) column, otherwise the storage size of the type.
        ''' </summary>
        Friend Function Dimensione(Dichiarato As String) As Integer
            Dim Lunghezza As Match = Regex.Match(Dichiarato, "\(\s*(\d+)")
            If Lunghezza.Success AndAlso Genere(Dichiarato) = "T"c Then Return CInt(Lunghezza.Groups(1).Value)
            Select Case Genere(Dichiarato)
                Case "B"c : Return 2
                Case "I"c : Return 4
                Case "D"c, "M"c, "F"c : Return 8
            End Select
            If UCase(Dichiarato).Contains("MEMO") OrElse UCase(Dichiarato) = "TEXT" OrElse Dichiarato = "" Then Return 536870910
            Return 255
        End Function

        ''' <summary>
        ''' A value read from SQLite, typed as Jet gave it for the column's declared type.
        ''' </summary>
        Friend Function DaSqlite(Valore As Object, Dichiarato As String) As Object
            If Valore Is Nothing OrElse IsDBNull(Valore) Then Return DBNull.Value
            Select Case Genere(Dichiarato)
                Case "B"c
                    If TypeOf Valore Is String Then Return CBool(Valore)
                    Return Convert.ToBoolean(Valore)
                Case "D"c
                    If TypeOf Valore Is String Then Return Date.Parse(CStr(Valore), CultureInfo.InvariantCulture)
                    Return Convert.ToDateTime(Valore)
                Case "M"c
                    If TypeOf Valore Is String Then Return Decimal.Parse(CStr(Valore), CultureInfo.InvariantCulture)
                    Return Convert.ToDecimal(Valore)
                Case "F"c
                    If TypeOf Valore Is String Then Return Double.Parse(CStr(Valore), CultureInfo.InvariantCulture)
                    Return Convert.ToDouble(Valore)
                Case "I"c
                    If TypeOf Valore Is String Then Return Integer.Parse(CStr(Valore), CultureInfo.InvariantCulture)
                    Return Convert.ToInt32(Valore)
            End Select
            If TypeOf Valore Is Byte() Then Return Valore
            Return Convert.ToString(Valore, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' A value to store: coerced to the column's type as Jet did on assignment (text by the
        ''' current culture), dates as ISO text so that range comparisons work, yes/no as 1/0.
        ''' Without a declared type the value's own type decides.
        ''' </summary>
        Friend Function PerSqlite(Valore As Object, Dichiarato As String) As Object
            If Valore Is Nothing OrElse IsDBNull(Valore) Then Return DBNull.Value
            Try
                Select Case If(Dichiarato = "", GenereDelValore(Valore), Genere(Dichiarato))
                    Case "B"c
                        Return If(CBool(Valore), 1, 0)
                    Case "D"c
                        Return CDate(Valore).ToString(FormatoData, CultureInfo.InvariantCulture)
                    Case "M"c, "F"c
                        Return CDbl(Valore)
                    Case "I"c
                        Return CLng(Valore)
                End Select
                Return CStr(Valore)
            Catch ex As InvalidCastException
                Throw Errore(ErrDatiNonValidi, "Multiple-step operation generated errors. Check each status value.")
            End Try
        End Function

        Private Function GenereDelValore(Valore As Object) As Char
            If TypeOf Valore Is Boolean Then Return "B"c
            If TypeOf Valore Is Date Then Return "D"c
            If TypeOf Valore Is Decimal OrElse TypeOf Valore Is Double OrElse TypeOf Valore Is Single Then Return "F"c
            If TypeOf Valore Is Integer OrElse TypeOf Valore Is Long OrElse TypeOf Valore Is Short OrElse TypeOf Valore Is Byte Then Return "I"c
            Return "T"c
        End Function

    End Module

End Namespace
