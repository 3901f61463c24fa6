''' <summary>
''' Holds two string properties, campo and descricao, with no behaviour.
''' </summary>
Public Class ListaMensagens
    Public Property campo As String
    Public Property descricao As String
End Class
