''' <summary>
''' Plain data record for one string key, reference and integer anoMes, holding a franchise minimum
''' price plus multi minimum and maximum prices.
''' </summary>
Public Class PrecoMinimoMes

    Public Property chave As String
    Public Property referencia As String
    Public Property anoMes As Integer
    Public Property precoMinimoFranquia As Double
    Public Property precoMinimoMulti As Double
    Public Property precoMaximoMulti As Double

End Class
