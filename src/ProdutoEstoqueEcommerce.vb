''' <summary>
''' Flat data record for one product, identified by an ean string, with its descriptive text fields
''' and four separate Double stock quantities. It also carries two integer vitrinado fields, a
''' Double price and an integer imagem value. There is no behaviour or validation, so every value
''' stays exactly as the caller sets it.
''' </summary>
Public Class ProdutoEstoqueEcommerce
    Public Property ean As String
    Public Property licenciado As String
    Public Property referencia As String
    Public Property cor As String
    Public Property tamanho As String
    Public Property categoria As String
    Public Property subcategoria As String
    Public Property tipo As String
    Public Property descricao As String
    Public Property estoque4mw As Double
    Public Property estoqueVtex As Double
    Public Property estoqueMillVtex As Double
    Public Property estoqueMill4mw As Double
    Public Property vitrinadoVtex As Integer
    Public Property vitrinado4mw As Integer
    Public Property preco As Double
    Public Property imagem As Integer
End Class
