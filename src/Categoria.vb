''' <summary>
''' Holds one category with its name, description, web name and active flag, plus dictionaries of
''' functionalities, subcategories and licensees keyed by integer, each created empty; ToString
''' returns nome for display.
''' </summary>
Public Class Categoria
    Public Property id As Integer
    Public Property nome As String
    Public Property descricao As String
    Public Property nomeWeb As String
    Public Property ativo As Boolean
    Public Property dicFuncionalidades As Dictionary(Of Integer, Funcionalidade) = New Dictionary(Of Integer, Funcionalidade)
    Public Property dicSubCategorias As Dictionary(Of Integer, SubCategoria) = New Dictionary(Of Integer, SubCategoria)
    Public Property listaLicencas As Dictionary(Of Integer, Licenciado) = New Dictionary(Of Integer, Licenciado)

    Public Overrides Function ToString() As String
        Return nome
    End Function
End Class
