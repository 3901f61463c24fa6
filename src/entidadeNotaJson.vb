''' <summary>
''' Data record whose servicos and parcelas lists start empty, while cliente stays Nothing until it
''' is assigned.
''' </summary>
Public Class entidadeNotaJson
    Public Property cnpj As String
    Public Property cliente As EntidadeNotaClienteJson
    Public Property servicos As New List(Of EntidadeNotaServicosJson)
    Public Property parcelas As New List(Of EntidadeNotaParcelasJson)

End Class
