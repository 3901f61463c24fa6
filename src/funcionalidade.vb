''' <summary>
''' Data record whose listaLicenciados dictionary, keyed by Integer, starts empty on each new
''' instance.
''' </summary>
Public Class Funcionalidade
    Public Property id As Integer
    Public Property nome As String
    Public Property idCategoria As Integer
    Public Property listaLicenciados As New Dictionary(Of Integer, Licenciado)
End Class
