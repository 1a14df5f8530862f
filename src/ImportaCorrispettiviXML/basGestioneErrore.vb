' Writes every reported error as one line to IMPCORXML.txt in CartellaLocale, then chooses how to
' react. Error number -2147467259 gets a fixed warning box. Otherwise, unless SenzaMessaggio is
' True, the error goes to clsMondoAbacoGestioneErrore: its answer "N" ends the program and any
' other answer returns "Y".
Imports System.IO

Module basGestioneErrore

    Public Function GestioneERRORE(ByVal Numero As Integer, ByVal Descrizione As String, ByVal Dadove As String, Optional ByVal SenzaMessaggio As Boolean = False) As String
        ' This value is returned as is when the message is suppressed, for the fixed-warning
        ' number, or when reporting the error itself throws.
        GestioneERRORE = "N"
        Dim ScrittoreLog As StreamWriter, FLog As String

        ' The log write sits outside the Try, so a failure opening or writing the log reaches the
        ' caller.
        ScrittoreLog = File.AppendText(CartellaLocale & "\IMPCORXML.txt")
        FLog = "Errore nr." & Numero & ", " & Descrizione & " " & Dadove & "  try:" & SenzaMessaggio & " " & Today() & " " & TimeOfDay
        ScrittoreLog.WriteLine(FLog)
        ScrittoreLog.Flush()
        ScrittoreLog.Close()
        Try
            If Numero = -2147467259 Then
                MsgBox("Attenzione il server dati non è più in linea. Il programma verrà chiuso. (" & Dadove & " " & Descrizione & ").", MsgBoxStyle.Exclamation, "Errore di rete o disco")
                GestioneERRORE = "N"
            Else
                If SenzaMessaggio = False Then
                    Dim M_RET As String
                    Dim RESP As New MondoAbacoGestioneErrore.clsMondoAbacoGestioneErrore
                    M_RET = RESP.GestioneErroreRest_Y_N("Programma: Importa Corrispettivi XML " & vbCr &
                          "Rel.: " & GetSetting("IMPCORXML", "Costanti", "Rel", "1.0.0") & vbCr &
                          "GestioneErrore: " & Dadove & vbCr &
                          "Errore: " & Numero & ", " & Descrizione & "")
                    If M_RET = "N" Then
                        GestioneERRORE = "N"
                        End
                    Else
                        GestioneERRORE = "Y"
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Errore imprevisto.", MsgBoxStyle.Critical, "Controllo:")
        End Try
    End Function

End Module
