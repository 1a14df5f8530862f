' Brings the database schema up to the running application's release and offers lookups on tables
' and columns. Conversioni reads the version stored in _RELEASE, runs the schema steps in
' Conversioni11, then writes the application version back to _RELEASE. Each step first checks for
' a column with VerificaEsistenzaCampo, then adds and fills it, so a step runs only while its
' column is missing. All statements go through the shared connection Base, which many routines
' close and reopen between statements. The module-level Fase holds the current step's name for the
' error messages.
Imports ADODB
Module basConversioni
    Dim VersioneCheConverte As String
    Dim VersioneDatabase As String
    Dim Fase As String = ""

    Public Function Conversioni() As Boolean
        On Error GoTo errConv
        Dim rs = New Recordset
        ' Builds a nine-digit string of three zero-padded parts, so version 1.2.3 gives
        ' "001002003".
        VersioneCheConverte = Format(My.Application.Info.Version.Major, "000") & Format(My.Application.Info.Version.Minor, "000") & Format(My.Application.Info.Version.Revision, "000")
        Conversioni = False
        ' Default stored version, kept when _RELEASE has no row or when any of Major, Minor or
        ' Revision is null or not numeric.
        VersioneDatabase = "001000000"
        rs.Open("SELECT * FROM _RELEASE", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("Major").Value) Then
                If IsNumeric(rs.Fields("Major").Value) Then
                    If Not IsDBNull(rs.Fields("Minor").Value) Then
                        If IsNumeric(rs.Fields("Minor").Value) Then
                            If Not IsDBNull(rs.Fields("Revision").Value) Then
                                If IsNumeric(rs.Fields("Revision").Value) Then VersioneDatabase = Format(CInt(rs.Fields("Major").Value), "000") & Format(CInt(rs.Fields("Minor").Value), "000") & Format(CInt(rs.Fields("Revision").Value), "000")
                            End If
                        End If
                    End If
                End If
            End If
        End If
        rs.Close()
        ' The steps run whatever stored version was read.
        Conversioni11()
        Conversioni = True
        ' Writes the current application version into the first _RELEASE row, or into a new row
        ' when the table is empty.
        If Conversioni Then
            rs.Open("SELECT * FROM _RELEASE", Base, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If rs.EOF Then rs.AddNew()
            rs.Fields("Major").Value = Format(My.Application.Info.Version.Major, "000")
            rs.Fields("Minor").Value = Format(My.Application.Info.Version.Minor, "000")
            rs.Fields("Revision").Value = Format(My.Application.Info.Version.Revision, "000")
            rs.Update()
            rs.Close()
        End If
        Exit Function
errConv:
        ' When GestioneERRORE returns "N" the program ends; any other answer resumes at the
        ' statement after the failing one.
        If GestioneERRORE(Err.Number, Err.Description, "Conversioni", False) <> "N" Then Resume Next
        End
    End Function

    ''' <summary>
    ''' Each block tests for one column, adds it as nullable, reopens Base and fills the existing
    ''' rows. Errors show a message naming Fase and resume at the next statement, so one failed step
    ''' does not stop the later ones.
    ''' </summary>
    Private Sub Conversioni11()
        On Error GoTo errConv
        Fase = "Conversioni11"
        If Not VerificaEsistenzaCampo("AZIENDE", "Semplificata") Then
            Base.Execute("ALTER TABLE AZIENDE ADD COLUMN Semplificata BIT NULL;", , )
            Base.Close()
            Base.Open("",,,)
            Base.Execute("UPDATE AZIENDE SET Semplificata=0 WHERE Semplificata IS NULL", , )
        End If
        If Not VerificaEsistenzaCampo("CORRISPETTIVO", "IDFile") Then
            Base.Execute("ALTER TABLE CORRISPETTIVO ADD COLUMN IDFile TEXT(15) NULL;", , )
            Base.Close()
            Base.Open("",,,)
            Base.Execute("UPDATE CORRISPETTIVO SET IDFile='0' WHERE IDFile IS NULL", , )
        End If
        If Not VerificaEsistenzaCampo("CORRISPETTIVO", "Totale") Then
            Base.Execute("ALTER TABLE CORRISPETTIVO ADD COLUMN Totale DOUBLE NULL;", , )
            Base.Close()
            Base.Open("",,,)
            ' Totale is filled from two existing columns, so a row with Imponibile 100 and Imposta
            ' 22 gets 122.
            Base.Execute("UPDATE CORRISPETTIVO SET Totale=Imponibile + Imposta", , )
        End If

        If Not VerificaEsistenzaCampo("AZIENDE", "Trimestrale") Then
            Base.Execute("ALTER TABLE AZIENDE ADD COLUMN Trimestrale BIT NULL;", , )
            Base.Close()
            Base.Open("",,,)
            Base.Execute("UPDATE AZIENDE SET Trimestrale=0 WHERE Trimestrale IS NULL", , )
        End If

        Exit Sub
errConv:
        MsgBox("Blocco nella " & Fase & " " & Err.Description & ". Contattare l'assistenza e comunicare la fase di blocco", MsgBoxStyle.Critical, "Errore Conversioni")
        Resume Next
    End Sub

    ''' <summary>
    ''' Returns True only when the named column exists and its DefinedSize equals Dimensione. The
    ''' name match ignores case, so an IDFile column declared TEXT(15) gives True for "idfile" and
    ''' 15. A missing column gives False.
    ''' </summary>
    Private Function VerificaDimensioneCampo(ByVal Tabella As String, ByVal NOME As String, ByVal Dimensione As Integer) As Boolean
        Dim FLD As Field
        Dim rs = New Recordset
        VerificaDimensioneCampo = False
        rs.Open("[" & Tabella & "]", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        For Each FLD In rs.Fields
            If UCase(FLD.Name) = UCase(NOME) Then
                If FLD.DefinedSize = Dimensione Then
                    VerificaDimensioneCampo = True
                    Exit For
                Else
                    VerificaDimensioneCampo = False
                    Exit For
                End If
            End If
        Next
        rs.Close()
        rs = Nothing
    End Function

    Public Function VerificaEsistenzaTabella(NOME As String) As Boolean
        Dim rs = New Recordset
        VerificaEsistenzaTabella = True
        Try
            ' Any error from this query, such as a missing table, makes the result False.
            rs.Open("Select TOP 1 * FROM " & NOME & "", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            rs.Close()
        Catch ex As Exception
            VerificaEsistenzaTabella = False
        End Try
        rs = Nothing
    End Function

    ''' <summary>
    ''' Leaves Base reopened with a CommandTimeout of 120. The result is False when the probe query
    ''' raises any error.
    ''' </summary>
    Public Function VerificaEsistenzaCampo(ByVal Tabella As String, ByVal ParamArray Campo() As Object) As Boolean
        On Error Resume Next
        Dim SQL As String
        Dim I As Integer
        Dim CAMPI As String = ""
        Dim rs = New Recordset

        Base.Close()

        Base.CommandTimeout = 120

        Base.Open("",,,)

        ' Joins the names with ", ", so ("Totale", "IDFile") gives "Totale, IDFile". An empty list
        ' leaves CAMPI empty, and the malformed query then gives False.
        For I = LBound(Campo) To UBound(Campo)
            If I = LBound(Campo) Then
                CAMPI = Campo(I)
            Else
                CAMPI = CAMPI & ", " & Campo(I)
            End If
        Next
        SQL = "SELECT TOP 1 " & CAMPI & " FROM [" & Tabella & "]"
        rs.Open(SQL, Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If Err.Number <> 0 Then
            Return False
        Else
            rs.Close()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Drops the constraint named PrimaryKey, then recreates it over the comma-separated columns,
    ''' reopening Base after each statement.
    ''' </summary>
    Private Sub CreaChiave(ByVal Tabella As String, ByVal CampiChiaveDivisiDaVirgola As String)
        Dim SQL As String = "ALTER TABLE " & Tabella & " DROP CONSTRAINT PrimaryKey"
        On Error GoTo errConver
        Base.Execute(SQL)
        On Error GoTo 0
        Base.Close()
        Base.Open("",,,)
        SQL = "ALTER TABLE " & Tabella & " ADD CONSTRAINT PrimaryKey PRIMARY KEY (" & CampiChiaveDivisiDaVirgola & ")"
        On Error GoTo errConver
        Base.Execute(SQL)
        On Error GoTo 0
        Base.Close()
        Base.Open("",,,)
        Exit Sub
errConver:
        ' The three listed error codes are skipped silently; any other shows the message and still
        ' continues.
        If Err.Number = -2147217900 Or Err.Number = -2147217873 Then Resume Next
        If Err.Number = -2147467259 Then Resume Next
        MsgBox("Blocco nella " & Fase & " " & Err.Description & ". Contattare l'assistenza e comunicare la fase di blocco", MsgBoxStyle.Critical, "Errore Conversioni")
        Resume Next
    End Sub
End Module
