' Stand-in for the maker's backup tool ZallaFenBackup.exe, which the company list launches with "IMPCORXML BACKUP"
' or "IMPCORXML RIPRISTINO": it copies the database named in the program's settings to a backup copy beside it, and back.
Imports System.IO

Module basBackup

    ''' <summary>
    ''' Arguments: the program's settings name (IMPCORXML) and BACKUP or RIPRISTINO. Exit code 0 when
    ''' done, 1 when the database or the backup copy is missing or the copy fails, 2 for wrong
    ''' arguments; every failure is written to standard error.
    ''' </summary>
    Function Main(ByVal Argomenti As String()) As Integer
        If Argomenti.Length <> 2 Then
            Console.Error.WriteLine("Uso: ZallaFenBackup <programma> BACKUP|RIPRISTINO")
            Return 2
        End If
        Dim Programma As String = Argomenti(0)
        Dim Operazione As String = UCase(Argomenti(1))
        If Operazione <> "BACKUP" And Operazione <> "RIPRISTINO" Then
            Console.Error.WriteLine("Operazione sconosciuta: " & Argomenti(1) & " (BACKUP o RIPRISTINO)")
            Return 2
        End If
        Try
            ' The program keeps the full path of its database file here.
            Dim Database As String = GetSetting(Programma, "Costanti", "Connessione", "")
            If Trim(Database) = "" Then
                Console.Error.WriteLine("Nessun database indicato nelle impostazioni di " & Programma & " (Costanti, Connessione).")
                Return 1
            End If
            If Path.DirectorySeparatorChar <> "\"c Then Database = Database.Replace("\"c, Path.DirectorySeparatorChar)
            Dim Copia As String = Database & ".bak"

            If Operazione = "BACKUP" Then
                If Not File.Exists(Database) Then
                    Console.Error.WriteLine("Database non trovato: " & Database)
                    Return 1
                End If
                File.Copy(Database, Copia, True)
                Console.WriteLine("Salvataggio eseguito: " & Copia)
            Else
                If Not File.Exists(Copia) Then
                    Console.Error.WriteLine("Copia di salvataggio non trovata: " & Copia)
                    Return 1
                End If
                File.Copy(Copia, Database, True)
                Console.WriteLine("Ripristino eseguito: " & Database)
            End If
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(Operazione & " non riuscito: " & ex.Message)
            Return 1
        End Try
    End Function

End Module
