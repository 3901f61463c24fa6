''' <summary>
''' Data record whose ToString override returns name, so text conversion yields Nothing until name
''' is set.
''' </summary>
Public Class Estado
    Public Property id As Integer
    Public Property codigoibge As Integer
    Public Property name As String
    Public Overrides Function toString() As String
        Return name
    End Function
End Class
