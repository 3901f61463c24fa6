''' <summary>
''' Data record whose ToString override returns razaoSocial, so text conversion shows that field
''' rather than fantasia or cnpj.
''' </summary>
Public Class Licenciado
    Public Property id As Integer
    Public Property razaoSocial As String
    Public Property fantasia As String
    Public Property cnpj As String

    Public Overrides Function ToString() As String
        Return razaoSocial
    End Function

End Class
