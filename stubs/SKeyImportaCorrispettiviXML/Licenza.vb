' Stand-in for the maker's licence-key library, which is not to be had here. It keeps the key it is
' given and gives this machine's code, but it holds none of the maker's keys, so it finds no key valid.
Imports System.Security.Cryptography
Imports System.Text

Namespace SKeyImportaCorrispettiviXML

    Public Class Licenza

        Private Const Applicazione As String = "SKeyImportaCorrispettiviXML"
        Private Const Sezione As String = "Licenza"

        Private mNLicenza As String = ""
        Private m15GG As Boolean = False
        Private mDataAttivazione As String = ""

        ''' <summary>
        ''' The key the other members work on: set it before SalvaLicenza or the checks.
        ''' </summary>
        Public Property NLicenza() As String
            Get
                Return mNLicenza
            End Get
            Set(ByVal value As String)
                mNLicenza = value
            End Set
        End Property

        ''' <summary>
        ''' Stores NLicenza in the user's settings; RecuperaLicenza gives it back at the next start.
        ''' </summary>
        Public Sub SalvaLicenza()
            SaveSetting(Applicazione, Sezione, "NLicenza", mNLicenza)
        End Sub

        ''' <summary>
        ''' The stored key, or "" when none was ever saved.
        ''' </summary>
        Public Function RecuperaLicenza() As String
            Return GetSetting(Applicazione, Sezione, "NLicenza", "")
        End Function

        ''' <summary>
        ''' The key waiting for activation. This library hands out no keys, so none is ever waiting.
        ''' </summary>
        Public Function RecuperaGUID() As String
            Return ""
        End Function

        ''' <summary>
        ''' This machine's code: the first 8 bytes of the MD5 of the machine name, the processor
        ''' count and the system folder, as 16 upper-case hexadecimal digits.
        ''' </summary>
        Public Function CodiceMacchinaRilevato() As String
            Dim Origine As String
            Dim Impronta() As Byte
            Dim Codice As New StringBuilder
            Dim n As Integer

            Origine = Environment.MachineName & "|" & Environment.ProcessorCount & "|" & Environment.GetFolderPath(Environment.SpecialFolder.System)
            Using md5 As MD5 = MD5.Create()
                Impronta = md5.ComputeHash(Encoding.UTF8.GetBytes(UCase(Origine)))
            End Using
            For n = 0 To 7
                Codice.Append(Impronta(n).ToString("X2"))
            Next
            Return Codice.ToString()
        End Function

        ''' <summary>
        ''' Whether NLicenza is a licence key issued by the maker. Checking one needs the maker's
        ''' secret, which this stand-in does not have: no key passes.
        ''' </summary>
        Public Function VerificaNumeroLicenza() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Reads NLicenza: whether it is a running 15-day trial and its start date. Decoding a trial
        ''' key needs the maker's secret too, so no key is taken for a trial and no date is found.
        ''' </summary>
        Public Sub ControlloLicenza()
            m15GG = False
            mDataAttivazione = ""
        End Sub

        ''' <summary>
        ''' Whether the last ControlloLicenza found a 15-day trial key.
        ''' </summary>
        Public Function RestuisciM15GG() As Boolean
            Return m15GG
        End Function

        ''' <summary>
        ''' The start date the last ControlloLicenza read from the key ("" when none).
        ''' </summary>
        Public Function RestituiscimDataAttivazione() As String
            Return mDataAttivazione
        End Function

    End Class

End Namespace
