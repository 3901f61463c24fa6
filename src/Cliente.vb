''' <summary>
''' Client record with id and CNPJ; ToString shows razaoSocial, a dash, then fantasia.
''' </summary>
Public Class Cliente
    Public Property id As Long
    Public Property cnpj As String
    Public Property fantasia As String
    Public Property razaoSocial As String

    Public Overrides Function ToString() As String
        Return razaoSocial & " - " & fantasia
    End Function

End Class
