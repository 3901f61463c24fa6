''' <summary>
''' Extra showcase fields for a product listing: category, subcategory and type, each stored by both
''' name and integer id, plus keywords, a complementary name and ad description.
''' </summary>
Public Class VitrineCamposAdicionais
    Public Property nomeCategoria As String
    Public Property nomeSubCategoria As String
    Public Property nomeTipo As String
    Public Property idCategoria As Integer
    Public Property idSubCategoria As Integer
    Public Property idTipo As Integer
    Public Property palavrasChave As String
    Public Property nomeComplementar As String
    Public Property descricaoProdutoAnuncio As String
End Class
