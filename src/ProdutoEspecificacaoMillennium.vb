''' <summary>
''' Holds one product specification as a name and value string pair.
''' </summary>
Public Class ProdutoEspecificacaoMillennium

    Public Property NOME_ESPECIFICACAO As String
    Public Property VALOR As String

End Class
