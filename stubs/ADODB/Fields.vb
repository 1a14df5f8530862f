' Stand-in for ADO's Fields and Field: the columns of a Recordset's current row, by name
' (case-insensitive) or by index.
Namespace ADODB

    Public Class Fields
        Implements IEnumerable

        Private ReadOnly Rs As Recordset

        Friend Sub New(Recordset As Recordset)
            Rs = Recordset
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Rs.Nomi.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim I As Integer
                If TypeOf Index Is String Then
                    I = Rs.Nomi.FindIndex(Function(N) String.Equals(N, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Else
                    I = CInt(Index)
                End If
                If I < 0 OrElse I >= Rs.Nomi.Count Then Throw Errore(ErrNomeNonTrovato, "Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Return New Field(Rs, I)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim Elenco As New List(Of Field)
            For I As Integer = 0 To Rs.Nomi.Count - 1
                Elenco.Add(New Field(Rs, I))
            Next
            Return Elenco.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' Only Name, DefinedSize and Value exist here. ADO's Field also has Type, ActualSize,
    ''' Attributes, OriginalValue and more.
    ''' </summary>
    Public Class Field
        Private ReadOnly Rs As Recordset
        Private ReadOnly Indice As Integer

        Friend Sub New(Recordset As Recordset, Index As Integer)
            Rs = Recordset
            Indice = Index
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Rs.Nomi(Indice)
            End Get
        End Property

        Public ReadOnly Property DefinedSize As Integer
            Get
                Return Rs.DefinedSize(Indice)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return Rs.Leggi(Indice)
            End Get
            Set(Valore As Object)
                Rs.Scrivi(Indice, Valore)
            End Set
        End Property
    End Class

End Namespace
