''' <summary>
''' Data record linking an Integer invoice id to two text fields; valor stays text, not a number.
''' </summary>
Public Class InvoiceDivergenciaXml
    Public Property invoice_id As Integer
    Public Property tipo As String
    Public Property valor As String
End Class
