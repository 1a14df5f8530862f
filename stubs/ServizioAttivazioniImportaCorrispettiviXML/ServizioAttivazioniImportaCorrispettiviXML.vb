' Stand-in for the maker's licence activation web service, which is not to be had here. It answers
' as a licence server that has issued no licence: every activation is refused, none succeeds.
Namespace RegistrazioneImportaCorrispettiviXML.ServizioAttivazioniImportaCorrispettiviXML

    Public Class ServizioAttivazioniImportaCorrispettiviXML

        ''' <summary>
        ''' The activation code of a key for a machine. This server has issued no key, so there is
        ''' none to give: "".
        ''' </summary>
        Public Function CodiceAttivazione(ByVal CodiceMacchina As String, ByVal Licenza As String) As String
            Return ""
        End Function

        ''' <summary>
        ''' Answers 1 (cannot activate) when the machine code or the key is missing, otherwise 3
        ''' (licence not valid), as this server has issued no key. It never answers 0 (activated).
        ''' </summary>
        Public Function AttivaLicenza(ByVal CodiceMacchina As String, ByVal CodiceAttivazione As String, ByVal Licenza As String, ByVal DataAttivazione As Date, ByVal Attiva As Boolean) As Integer
            If Trim(CodiceMacchina) = "" Or Trim(Licenza) = "" Then
                Return 1
            End If
            Return 3
        End Function

    End Class

End Namespace
