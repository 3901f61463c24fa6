''' <summary>
''' Holds one document's header fields (numero, data, serie, modelo, cnpj) with its cliente and
''' licenciado; both lists start empty, so items and divergences can be added without creating them
''' first.
''' </summary>
Public Class Nota
    Public Property id As Integer
    Public Property numero As String
    Public Property data As DateTime
    Public Property serie As String
    Public Property modelo As String
    Public Property cnpj As String
    Public Property licensed_id As Integer
    Public Property cliente As Cliente
    Public Property licenciado As Licenciado
    Public Property listaItens As New List(Of NotaItem)
    Public Property listaDivergencias As New List(Of InvoiceDivergenciaXml)

End Class
