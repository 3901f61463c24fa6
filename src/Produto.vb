''' <summary>
''' Carries one Produto record as auto-implemented properties; the Long identifiers default to zero
''' and the strings to Nothing.
''' </summary>
Public Class Produto
    Public Property id As Long
    Public Property licensed_id As Long
    Public Property referencia As String
    Public Property ean As String
    Public Property ean_group As String
    Public Property descricao As String
    Public Property size_id As Long
    Public Property color_id As Long 

End Class
