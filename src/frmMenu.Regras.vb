''' <summary>frmMenu's handlers for the Regras de Royalties, Regras de Marketing and Planejamentos items.</summary>
Partial Public Class frmMenu

    Private Sub ClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClienteToolStripMenuItem.Click
        abrirGuia(frmRoyaltiesClienteTemp, ClienteToolStripMenuItem.Text)
    End Sub

    Private Sub ProdutoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProdutoToolStripMenuItem.Click
        abrirGuia(New frmRoyaltiesProduto("PRODUTO"), ProdutoToolStripMenuItem.Text)
    End Sub

    Private Sub ProdutoXClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProdutoXClienteToolStripMenuItem.Click
        abrirGuia(New frmRoyaltiesProduto("PRODUTOCLIENTE"), ProdutoXClienteToolStripMenuItem.Text)
    End Sub

    Private Sub ProdutoXPreçoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProdutoXPreçoToolStripMenuItem.Click
        abrirGuia(New frmRoyaltiesProduto("PRODUTOPRECO"), ProdutoXPreçoToolStripMenuItem.Text)
    End Sub

    Private Sub TipoNotaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TipoNotaToolStripMenuItem.Click
        abrirGuia(frmRoyaltiesTipoNota, TipoNotaToolStripMenuItem.Text)
    End Sub

    Private Sub ClienteToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ClienteToolStripMenuItem2.Click
        abrirGuia(frmCadastrarRoyaltiesMktCliente, ClienteToolStripMenuItem2.Text)
    End Sub

    Private Sub TipoNotaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TipoNotaToolStripMenuItem1.Click
        abrirGuia(frmRoyaltiesMktTipoNota, TipoNotaToolStripMenuItem1.Text)
    End Sub

    Private Sub PlanejamentoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PlanejamentoToolStripMenuItem1.Click
        abrirGuia(frmPlanejamento, PlanejamentoToolStripMenuItem1.Text)
    End Sub

    Private Sub PlanejamentoRoyaltiesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PlanejamentoRoyaltiesToolStripMenuItem1.Click
        abrirGuia(frmplanejamentoRoyalties, PlanejamentoRoyaltiesToolStripMenuItem1.Text)
    End Sub

    Private Sub PlanejamentoExportacaoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlanejamentoExportacaoToolStripMenuItem.Click
        abrirGuia(frmplanejamentoExportacao, PlanejamentoExportacaoToolStripMenuItem.Text)
    End Sub

    Private Sub PlanejamentoRoyaltiesExportacaoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlanejamentoRoyaltiesExportacaoToolStripMenuItem.Click
        abrirGuia(frmplanejamentoRoyaltiesExportacao, PlanejamentoRoyaltiesExportacaoToolStripMenuItem.Text)
    End Sub
End Class
