''' <summary>
''' Pairs any value with a label. Valor is Object, so callers cast it back.
''' </summary>
Public Class MeuItemData
    Public Valor As Object
    Public Descricao As String
    Public Sub New(ByVal NovoValor As Object, ByVal NovaDescricao As String)
        Valor = NovoValor
        Descricao = NovaDescricao
    End Sub
    Public Overrides Function ToString() As String
        'Pra fazer parecer que um objeto com uma descrição é a própria descrição. (Tipo um Nullable<>)
        Return Descricao
    End Function
End Class
