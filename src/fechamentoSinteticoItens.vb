''' <summary>
''' Holds one summary record keyed by tipo and classificacao, with qtde, baseCalc and
''' percentage/amount pairs for roy, mkt, cob and cobFinal; the class itself computes none of them.
''' </summary>
Public Class fechamentoSinteticoItens
    Public Property tipo As String
    Public Property classificacao As String
    Public Property qtde As Integer
    Public Property baseCalc As Double
    Public Property percRoy As Double
    Public Property roy As Double
    Public Property percMkt As Double
    Public Property mkt As Double
    Public Property percCob As Double
    Public Property cob As Double
    Public Property cobPercFinal As Double
    Public Property cobFinal As Double
End Class
