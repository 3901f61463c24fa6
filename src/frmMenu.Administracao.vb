''' <summary>
''' frmMenu's handlers for the Administração items Complemento Financeiro, Complemento Franquias,
''' Produto Fechamento and Cfg Emails de Relatórios, and for Produtos > Vitrine > Bloqueados com
''' Estoque (franchise ERP).
''' </summary>
Partial Public Class frmMenu

    Private Sub ComplementoFechamentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComplementoFechamentosToolStripMenuItem.Click
        abrirGuia(frmComplementoFechamento, ComplementoFechamentosToolStripMenuItem.Text)
    End Sub

    Private Sub ComplementoFranquiasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComplementoFranquiasToolStripMenuItem.Click
        abrirGuia(frmComplementoFranquia, ComplementoFranquiasToolStripMenuItem.Text)
    End Sub

    Private Sub ProdutoFechamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProdutoFechamentoToolStripMenuItem.Click
        abrirGuia(frmProdutoFechamento, ProdutoFechamentoToolStripMenuItem.Text)
    End Sub

    Private Sub CfgEmailsDeRelatóriosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CfgEmailsDeRelatóriosToolStripMenuItem.Click
        abrirGuia(frmCfgEmailsRelaatorios, CfgEmailsDeRelatóriosToolStripMenuItem.Text)
    End Sub

    Private Sub BloqueadosComEstoqueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloqueadosComEstoqueToolStripMenuItem.Click
        abrirGuia(frmProdutosBloqueadosVitrineEstoque, BloqueadosComEstoqueToolStripMenuItem.Text)
    End Sub
End Class
