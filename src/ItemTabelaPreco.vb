''' <summary>
''' Holds one price-table row as auto-properties: identifiers, name, EAN and seven Double price
''' columns, with no logic relating them.
''' </summary>
Public Class ItemTabelaPreco
    Public Property id As Integer
    Public Property integrationid As String
    Public Property referenciaGalrovio As String
    Public Property referencia As String
    Public Property nome As String
    Public Property ean As String
    Public Property preco As Double
    Public Property preco7 As Double
    Public Property preco12 As Double
    Public Property preco17 As Double
    Public Property precoDistribuidor As Double
    Public Property precoFranquia As Double
    Public Property precoEcom As Double
End Class
