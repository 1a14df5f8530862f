' Stand-in for the maker's remote error-report service, which is not to be had here.
' GestioneErroreRest_Y_N writes the report to standard error and answers "Y": the program goes on.
Namespace MondoAbacoGestioneErrore

    Public Class clsMondoAbacoGestioneErrore

        Public Function GestioneErroreRest_Y_N(ByVal Messaggio As String) As String
            Console.Error.WriteLine(Messaggio)
            Return "Y"
        End Function

    End Class

End Namespace
