''' <summary>
''' Holds an id, a classificacao and a descricao, all three set by the only constructor and writable
''' afterwards.
''' </summary>
Public Class ClassificacaoCob
    Public Property id As Integer
    Public Property classificacao As String
    Public Property descricao As String

    Public Sub New(id As Integer, classificacao As String, descricao As String)
        Me.id = id
        Me.classificacao = classificacao
        Me.descricao = descricao
    End Sub
End Class
