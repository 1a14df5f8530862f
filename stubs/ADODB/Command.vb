' Stand-in for ADO's Command, Parameters and Parameter: Jet SQL with ? placeholders, run on the
' command's connection with the appended values in order.
Namespace ADODB

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
        Public ReadOnly Property Parameters As New Parameters

        Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = DataTypeEnum.adEmpty, Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
            Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
        End Function

        ''' <summary>
        ''' The Parameters and Options arguments are ignored, unlike ADO, which takes a Parameters
        ''' array in place of the appended values. CommandType is never read, so the text always
        ''' runs as SQL.
        ''' </summary>
        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByRef Parameters As Object = Nothing, Optional Options As Integer = -1) As Recordset
            If ActiveConnection Is Nothing Then Throw Errore(ErrConnessione, "The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            Return ActiveConnection.Esegui(CommandText, Me.Parameters.Valori(), RecordsAffected)
        End Function
    End Class

    Public Class Parameters
        Private ReadOnly Elenco As New List(Of Parameter)

        Public Sub Append(Parameter As Parameter)
            Elenco.Add(Parameter)
        End Sub

        ''' <summary>
        ''' The values in order, converted to the parameters' declared types.
        ''' </summary>
        Friend Function Valori() As List(Of Object)
            Dim Esito As New List(Of Object)
            For Each P As Parameter In Elenco
                If P.Value Is Nothing OrElse IsDBNull(P.Value) Then
                    Esito.Add(DBNull.Value)
                ElseIf P.Type = DataTypeEnum.adInteger Then
                    Esito.Add(CInt(P.Value))
                ElseIf P.Type = DataTypeEnum.adVarWChar Then
                    Esito.Add(CStr(P.Value))
                Else
                    Esito.Add(P.Value)
                End If
            Next
            Return Esito
        End Function
    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Type As DataTypeEnum
        Public Property Direction As ParameterDirectionEnum
        Public Property Size As Integer
        Public Property Value As Object
    End Class

End Namespace
