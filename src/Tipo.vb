''' <summary>
''' Plain type record, tied to its parent subcategory through the integer idSubCategoria.
''' </summary>
Public Class Tipo

    Public Property id As Integer
    Public Property nome As String
    Public Property descricao As String
    Public Property ativo As Boolean
    Public Property idSubCategoria As Integer

End Class
