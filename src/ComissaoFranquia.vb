''' <summary>
''' Pairs a franchise CNPJ with a commissioned party and commission value.
''' </summary>
Public Class ComissaoFranquia
    Public Property cnpj_franquia As String
    Public Property comissionado_id As Integer
    Public Property valor_comissao As Double
End Class
