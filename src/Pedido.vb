''' <summary>
''' Carries one Pedido record as auto-implemented properties with no logic or validation, so each
''' value is whatever the caller assigns; the strings start as Nothing, the Int32 fields and
''' emissiondate hold their defaults, and both Boolean flags stay False until set.
''' </summary>
Public Class Pedido
    Public Property idPedido As Int32
    Public Property integrationId As String
    Public Property emissiondate As DateTime
    Public Property code As String
    Public Property licensed_id As Int32
    Public Property name As String
    Public Property corporatename As String
    Public Property tradename As String
    Public Property type_id As Int32
    Public Property type_name As String
    Public Property validated As Boolean
    Public Property clientinscriptiononclient As String
    Public Property observations As String
    Public Property conferred As String
    Public Property filial As String
    Public Property paymentconditionnameonclient As String
    Public Property representante As String
    Public Property repreinscri As String
    Public Property possuiQtdeNegativa As Boolean
End Class
