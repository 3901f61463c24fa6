''' <summary>
''' Carries a name, cnpj and address parts as plain strings, so numero and cep keep any text exactly
''' as assigned.
''' </summary>
Public Class EntidadeNotaClienteJson

    Public Property nome As String

    Public Property cnpj As String

    Public Property endereco As String

    Public Property numero As String

    Public Property complemento As String

    Public Property bairro As String

    Public Property cep As String

    Public Property cidade As String

    Public Property uf As String

End Class
