''' <summary>frmMenu's handlers for the Financeiro menu items: Fechamento Franquias and Fechamento Ecommerce.</summary>
Partial Public Class frmMenu

    Private Sub ComissõesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ComissõesToolStripMenuItem1.Click
        abrirGuia(frmComissoesFranquias, ComissõesToolStripMenuItem1.Text)
    End Sub

    Private Sub RepresentaçãoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RepresentaçãoToolStripMenuItem1.Click
        abrirGuia(frmRepresentacao, RepresentaçãoToolStripMenuItem1.Text)
    End Sub

    Private Sub FechamentosPendentesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechamentosPendentesToolStripMenuItem.Click
        abrirGuia(frmFechamentosEcomPendentes, FechamentosPendentesToolStripMenuItem.Text)
    End Sub

    Private Sub FechamentosRealizadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechamentosRealizadosToolStripMenuItem.Click
        abrirGuia(frmConsultaFechamentosEcomRealizados, FechamentosRealizadosToolStripMenuItem.Text)
    End Sub

    Private Sub CadastrarDocaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CadastrarDocaToolStripMenuItem.Click
        abrirGuia(frmCadastrarDoca, CadastrarDocaToolStripMenuItem.Text)
    End Sub

    Private Sub CadastrarMarketplaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CadastrarMarketplaceToolStripMenuItem.Click
        abrirGuia(frmCadastrarMarketplace, CadastrarMarketplaceToolStripMenuItem.Text)
    End Sub

    Private Sub CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem.Click
        abrirGuia(frmCadastrarMarketplaceLoja, CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem.Text)
    End Sub

    Private Sub EmitirNotaEcommerceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmitirNotaEcommerceToolStripMenuItem.Click
        abrirGuia(New frmEmitirNotas("E-commerce"), EmitirNotaEcommerceToolStripMenuItem.Text)
    End Sub
End Class
