''' <summary>
''' One activity, code plus text, used in both of ClienteReceita's activity lists.
''' </summary>
Public Class atividade_principal
    Public Property code As String
    Public Property text As String
End Class
