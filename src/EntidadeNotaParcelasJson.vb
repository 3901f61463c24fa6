''' <summary>
''' Plain data record for one instalment: a date kept as text, a Double amount and a description.
''' </summary>
Public Class EntidadeNotaParcelasJson
    Public Property data As String
    Public Property valor As Double
    Public Property descricao As String
End Class
