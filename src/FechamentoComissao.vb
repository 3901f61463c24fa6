''' <summary>
''' Data record holding four Integer ids, a month as DateTime and five Double amounts. No logic here
''' relates the amounts to one another or checks them.
''' </summary>
Public Class FechamentoComissao
    Public Property fechamento_id As Integer
    Public Property mes_fechamento As DateTime
    Public Property licensed_id As Integer
    Public Property comissao_id As Integer
    Public Property comissionado_id As Integer
    Public Property valor_comissao As Double
    Public Property royalties As Double
    Public Property faturado As Double
    Public Property devolvido As Double
    Public Property comissaoMinimo As Double
End Class
