' Stand-in for the Chilkat Zip component: only the members the program calls, over System.IO.Compression.
' It has no licence of its own, so UnlockComponent always succeeds.
Imports System.IO
Imports System.IO.Compression

Namespace Chilkat

    Public Class PercentDoneEventArgs
        Inherits EventArgs

        Private mPercentDone As Integer

        Public Sub New(ByVal PercentDone As Integer)
            mPercentDone = PercentDone
        End Sub

        Public ReadOnly Property PercentDone As Integer
            Get
                Return mPercentDone
            End Get
        End Property
    End Class

    Public Class Zip

        Public Event OnPercentDone(ByVal sender As Object, ByVal args As PercentDoneEventArgs)

        ''' <summary>
        ''' OnPercentDone is raised only while this is True.
        ''' </summary>
        Public Property EnableEvents As Boolean = False
        ''' <summary>
        ''' When False, Unzip leaves files that already exist and does not count them.
        ''' </summary>
        Public Property OverwriteExisting As Boolean = True

        Private mLastErrorText As String = ""
        Private ZipAperto As String = ""
        Private ZipNuovo As String = ""
        ' Entry name in the archive and the file it is read from when the archive is written.
        Private FileDaScrivere As New List(Of KeyValuePair(Of String, String))

        Public ReadOnly Property LastErrorText As String
            Get
                Return mLastErrorText
            End Get
        End Property

        Public Function UnlockComponent(ByVal CodiceSblocco As String) As Boolean
            mLastErrorText = ""
            Return True
        End Function

        Public Function OpenZip(ByVal NomeFile As String) As Boolean
            mLastErrorText = ""
            ZipAperto = ""
            NomeFile = Percorso(NomeFile)
            Try
                Using Archivio As ZipArchive = ZipFile.OpenRead(NomeFile)
                End Using
                ZipAperto = NomeFile
                Return True
            Catch ex As Exception
                mLastErrorText = "OpenZip: " & NomeFile & ": " & ex.Message
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Extracts the opened archive into Cartella, keeping its folders. Returns the count of
        ''' files written, or -1 on failure.
        ''' </summary>
        Public Function Unzip(ByVal Cartella As String) As Integer
            mLastErrorText = ""
            If ZipAperto = "" Then
                mLastErrorText = "Unzip: nessun archivio aperto"
                Return -1
            End If
            Try
                Dim Base As String = Path.GetFullPath(Percorso(Cartella))
                Dim Conta As Integer = 0
                Using Archivio As ZipArchive = ZipFile.OpenRead(ZipAperto)
                    Dim Totale As Integer = Archivio.Entries.Count
                    Dim Fatti As Integer = 0
                    For Each Voce As ZipArchiveEntry In Archivio.Entries
                        Fatti += 1
                        Dim Destinazione As String = Path.GetFullPath(Path.Combine(Base, Percorso(Voce.FullName)))
                        If Voce.FullName.EndsWith("/") OrElse Voce.FullName.EndsWith("\") Then
                            Directory.CreateDirectory(Destinazione)
                        ElseIf OverwriteExisting OrElse Not File.Exists(Destinazione) Then
                            Directory.CreateDirectory(Path.GetDirectoryName(Destinazione))
                            Voce.ExtractToFile(Destinazione, True)
                            Conta += 1
                        End If
                        Avanzamento(Fatti, Totale)
                    Next
                End Using
                Return Conta
            Catch ex As Exception
                mLastErrorText = "Unzip: " & ZipAperto & ": " & ex.Message
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Starts an empty archive; nothing is written before WriteZipAndClose.
        ''' </summary>
        Public Function NewZip(ByVal NomeFile As String) As Boolean
            mLastErrorText = ""
            ZipNuovo = Percorso(NomeFile)
            FileDaScrivere.Clear()
            Return True
        End Function

        ''' <summary>
        ''' Adds a folder's files (a folder, or a path ending in a file name pattern such as *.txt),
        ''' named in the archive relative to that folder; with Ricorsivo, its subfolders too.
        ''' </summary>
        Public Function AppendFiles(ByVal Modello As String, ByVal Ricorsivo As Boolean) As Boolean
            mLastErrorText = ""
            Try
                Modello = Percorso(Modello)
                Dim Cartella As String = Modello
                Dim Filtro As String = "*"
                If Not Directory.Exists(Modello) Then
                    Cartella = Path.GetDirectoryName(Modello)
                    Filtro = Path.GetFileName(Modello)
                    If Cartella = "" Then Cartella = "."
                End If
                If Not Directory.Exists(Cartella) Then
                    mLastErrorText = "AppendFiles: cartella non trovata: " & Cartella
                    Return False
                End If
                If Filtro.IndexOfAny({"*"c, "?"c}) < 0 AndAlso Not File.Exists(Modello) Then
                    mLastErrorText = "AppendFiles: file o cartella non trovati: " & Modello
                    Return False
                End If
                Cartella = Path.GetFullPath(Cartella).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
                Dim Opzione As SearchOption = If(Ricorsivo, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly)
                For Each NomeFile As String In Directory.GetFiles(Cartella, Filtro, Opzione)
                    Dim Voce As String = NomeFile.Substring(Cartella.Length).Replace(Path.DirectorySeparatorChar, "/"c)
                    FileDaScrivere.Add(New KeyValuePair(Of String, String)(Voce, NomeFile))
                Next
                Return True
            Catch ex As Exception
                mLastErrorText = "AppendFiles: " & Modello & ": " & ex.Message
                Return False
            End Try
        End Function

        Public Function WriteZipAndClose() As Boolean
            mLastErrorText = ""
            If ZipNuovo = "" Then
                mLastErrorText = "WriteZipAndClose: NewZip non chiamato"
                Return False
            End If
            Try
                Using Flusso As New FileStream(ZipNuovo, FileMode.Create), Archivio As New ZipArchive(Flusso, ZipArchiveMode.Create)
                    For I As Integer = 0 To FileDaScrivere.Count - 1
                        Archivio.CreateEntryFromFile(FileDaScrivere(I).Value, FileDaScrivere(I).Key)
                        Avanzamento(I + 1, FileDaScrivere.Count)
                    Next
                End Using
                FileDaScrivere.Clear()
                ZipNuovo = ""
                Return True
            Catch ex As Exception
                mLastErrorText = "WriteZipAndClose: " & ZipNuovo & ": " & ex.Message
                Return False
            End Try
        End Function

        Private Sub Avanzamento(ByVal Fatti As Integer, ByVal Totale As Integer)
            If EnableEvents AndAlso Totale > 0 Then
                RaiseEvent OnPercentDone(Me, New PercentDoneEventArgs(CInt(Fatti * 100 \ Totale)))
            End If
        End Sub

        ' The callers write Windows paths; on other systems the backslashes become separators.
        Private Function Percorso(ByVal NomeFile As String) As String
            If Path.DirectorySeparatorChar <> "\"c Then NomeFile = NomeFile.Replace("\"c, Path.DirectorySeparatorChar)
            Return NomeFile
        End Function

    End Class

End Namespace
