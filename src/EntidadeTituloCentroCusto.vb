''' <summary>
''' Plain data record pairing an Integer cost-centre number with a Double amount.
''' </summary>
Public Class EntidadeTituloCentroCusto
    Public Property centro_custos As Integer
    Public Property valor As Double
End Class
