''' <summary>
''' Subcategory record whose two dictionaries, keyed by integer, start empty with each new instance,
''' so callers can add Tipo and Licenciado entries without creating the collections first.
''' </summary>
Public Class SubCategoria
    Public Property id As Integer
    Public Property nome As String
    Public Property descricao As String
    Public Property nomeWeb As String
    Public Property ativo As Boolean
    Public Property idCategoria As Integer
    Public Property dicTipos As New Dictionary(Of Integer, Tipo)
    Public Property listaLicenciados As New Dictionary(Of Integer, Licenciado)     ''lista de licenciados 
End Class
