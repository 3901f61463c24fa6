''' <summary>
''' Holds a Licenciado's commission, type, start and end dates, and active flag.
''' </summary>
Public Class Representacao
    Public Property licenciado As Licenciado
    Public Property comissao As Decimal
    Public Property tipo As String
    Public Property prazo_inicial As Date
    Public Property prazo_final As Date
    Public Property ativo As Boolean
End Class
