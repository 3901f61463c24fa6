''' <summary>
''' Describes a commission rule for one commissioned party: commission and discount percentages, an
''' active flag, and licensee, state, department and reference collections, each created empty.
''' </summary>
Public Class Comissao
    Public Property comissao_id As Integer
    Public Property comissionado_id As Integer
    Public Property dicLicenciados As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)
    Public Property licenciadoFechamento As Integer
    Public Property listaEstados As List(Of String) = New List(Of String)
    Public Property listaDepartamentos As List(Of String) = New List(Of String)
    Public Property listaReferencias As List(Of String) = New List(Of String)
    Public Property perc_comissao As Double
    Public Property perc_desconto As Double
    Public Property ativo As Boolean
End Class
