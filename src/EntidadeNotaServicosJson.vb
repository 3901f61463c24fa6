''' <summary>
''' Plain data record for one service line: code text, description and a Double amount.
''' </summary>
Public Class EntidadeNotaServicosJson
    Public Property codigo As String
    Public Property descricao As String
    Public Property valor As Double
End Class
