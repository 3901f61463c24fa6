''' <summary>
''' Pairs an id with a grupo name; the constructor leaves listaFechamentoAnalitico as Nothing until
''' a caller assigns a list.
''' </summary>
Public Class GrupoCob
    Public Property id As Integer
    Public Property grupo As String
    Public Property listaFechamentoAnalitico As List(Of fechamentoAnaliticoItens)

    Public Sub New(id As Integer, grupo As String)
        Me.id = id
        Me.grupo = grupo
    End Sub
End Class
