''' <summary>
''' Keeps every item field as a String, so quantities, values and rates are raw text, unlike
''' NotaItem's Double qtde and valorUnitario; callers must convert before doing arithmetic.
''' </summary>
Public Class NotaItemXML

    Public Property codigo As String
    Public Property descricao As String
    Public Property ncm As String
    Public Property cst As String
    Public Property cfop As String
    Public Property un As String
    Public Property qtde As String
    Public Property valorUnit As String
    Public Property valorTotal As String
    Public Property baseCalcIcms As String
    Public Property valorIcms As String
    Public Property valorIpi As String
    Public Property aliqIcms As String
    Public Property aliqIpi As String

End Class
