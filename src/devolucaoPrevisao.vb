''' <summary>
''' Plain data holder without logic: an Integer id, two String fields and four unvalidated Double
''' amounts.
''' </summary>
Class devolucaoPrevisao

    Public Property licensed_id As Integer
    Public Property ano As String
    Public Property mes As String
    Public Property base As Double
    Public Property faturado As Double
    Public Property royalties As Double
    Public Property marketing As Double
End Class
