''' <summary>
''' One SKU (size, colour and barcode) of a product sent to the Millennium API, serialized by
''' Newtonsoft as an item of ProdutoAtualizaMillennium.SKUS.
''' </summary>
Public Class SkusAtualizaMillennium
    Public Property TAMANHO As String
    Public Property DESC_COR As String
    Public Property COD_COR As String
    Public Property BARRA As String
End Class
