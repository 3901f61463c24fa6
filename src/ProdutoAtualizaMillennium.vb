' Groups a product's descriptive string fields with two nested lists, SKU entries and
' specification entries, in one object whose only behaviour is creating those lists.
Imports System.Collections.Generic

Public Class ProdutoAtualizaMillennium
    Public Property COD_PRODUTO As String
    Public Property REFERENCIA As String
    Public Property DESCRICAO As String
    Public Property NCM As String
    Public Property DESC_DEPARTAMENTO As String
    Public Property DESC_COLECAO As String
    Public Property DESC_CATEGORIA As String
    Public Property DESC_TIPO As String
    Public Property DESC_MARCA As String
    Public Property UNIDADE_USO As String
    Public Property UNIDADE_COMPRA As String
    Public Property CLASS_PROD As String
    Public Property COD_DIVISAO As String
    Public Property DESC_DIVISAO As String
    Public Property DESC_GRUPO As String
    Public Property CNPJ_FORNECEDOR_BASE As String
    ''' <summary>
    ''' The New initializer runs at construction, so SKUS starts as an empty list and callers can
    ''' Add without a Nothing check unless the setter replaces it.
    ''' </summary>
    Public Property SKUS As New List(Of SkusAtualizaMillennium)
    ''' <summary>
    ''' Same initializer as SKUS, so ESPECIFICACOES starts empty rather than Nothing.
    ''' </summary>
    Public Property ESPECIFICACOES As New List(Of ProdutoEspecificacaoMillennium)
End Class
