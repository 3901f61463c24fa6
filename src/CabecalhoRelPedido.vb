''' <summary>
''' Plain data holder whose nine string properties, including cnpj and data, are kept as raw text
''' with no parsing or validation.
''' </summary>
Public Class CabecalhoRelPedido
    Public Property licenciado As String
    Public Property cliente As String
    Public Property pedido As String
    Public Property condicoesPagto As String
    Public Property tipoPedido As String
    Public Property cnpj As String
    Public Property observacao As String
    Public Property representante As String
    Public Property data As String
End Class
