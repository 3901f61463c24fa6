''' <summary>The same adjustment screen for the closing's marketing amount (fechamento_ajuste_mkt).</summary>
Public Class frmAjusteFinanceiroMkt
    Inherits frmAjusteFinanceiro

    Public Sub New()
        tabela = "fechamento_ajuste_mkt"
        Text = "Ajuste Marketing"
    End Sub
End Class
