''' <summary>
''' Holds category, subcategory and type names plus four measurements, all as unvalidated strings.
''' </summary>
Public Class Dimensao

    Public Property nomeCategoria As String
    Public Property nomeSubCategoria As String
    Public Property nomeTipo As String
    Public Property altura As String
    Public Property largura As String
    Public Property peso As String
    Public Property comprimento As String

End Class
