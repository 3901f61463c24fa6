''' <summary>
''' Holds a reduced item view. Its five properties carry DisplayName captions for bound grids, while
''' id, licensedID and productID are fields that data binding does not show.
''' </summary>
Public Class InvoiceItensReduzido
    <ComponentModel.DisplayName("EAN")>
    Public Property ean As String
    <ComponentModel.DisplayName("Produto")>
    Public Property descricaoProduto As String
    Public id As Long
    <ComponentModel.DisplayName("CFOP")>
    Public Property cfop As String
    <ComponentModel.DisplayName("Qtde")>
    Public Property quantidade As Decimal
    <ComponentModel.DisplayName("Valor Unitário")>
    Public Property valorUnitario As Decimal
    Public licensedID As Long
    Public productID As Long
End Class
