''' <summary>frmMenu's handlers for the Regras de Royalties, Regras de Marketing and Planejamentos items.</summary>
Partial Public Class frmMenu

    ''' <summary>
    ''' Customer royalty rules, on the default instance of frmRoyaltiesClienteTemp.
    ''' </summary>
    Private Sub ClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClienteToolStripMenuItem.Click
        abrirGuia(frmRoyaltiesClienteTemp, ClienteToolStripMenuItem.Text)
    End Sub

    Private Sub ProdutoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProdutoToolStripMenuItem.Click
        ' The three product rule items share frmRoyaltiesProduto. Each builds a new instance with
        ' its own mode string: PRODUTO, PRODUTOCLIENTE or PRODUTOPRECO.
        abrirGuia(New frmRoyaltiesProduto("PRODUTO"), ProdutoToolStripMenuItem.Text)
    End Sub

    Private Sub ProdutoXClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProdutoXClienteToolStripMenuItem.Click
        ' Product by customer rules use mode PRODUTOCLIENTE.
        abrirGuia(New frmRoyaltiesProduto("PRODUTOCLIENTE"), ProdutoXClienteToolStripMenuItem.Text)
    End Sub

    Private Sub ProdutoXPreçoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProdutoXPreçoToolStripMenuItem.Click
        ' Product by price rules use mode PRODUTOPRECO.
        abrirGuia(New frmRoyaltiesProduto("PRODUTOPRECO"), ProdutoXPreçoToolStripMenuItem.Text)
    End Sub

    Private Sub TipoNotaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TipoNotaToolStripMenuItem.Click
        ' Royalty rules per note type, on the default instance of frmRoyaltiesTipoNota.
        abrirGuia(frmRoyaltiesTipoNota, TipoNotaToolStripMenuItem.Text)
    End Sub

    Private Sub ClienteToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ClienteToolStripMenuItem2.Click
        ' Marketing royalty rules per customer, on the default instance of
        ' frmCadastrarRoyaltiesMktCliente.
        abrirGuia(frmCadastrarRoyaltiesMktCliente, ClienteToolStripMenuItem2.Text)
    End Sub

    Private Sub TipoNotaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TipoNotaToolStripMenuItem1.Click
        ' Marketing royalty rules per note type, on the default instance of
        ' frmRoyaltiesMktTipoNota.
        abrirGuia(frmRoyaltiesMktTipoNota, TipoNotaToolStripMenuItem1.Text)
    End Sub

    Private Sub PlanejamentoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PlanejamentoToolStripMenuItem1.Click
        ' Planning, on the default instance of frmPlanejamento.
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

    Private Sub RoyaltiesAdicionalPorProdutoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RoyaltiesAdicionalPorProdutoToolStripMenuItem.Click
        ' A master register of named rules, with a detail table linked by sim_regra_id. Detail
        ' rows are keyed by ean, classification and group, which are picked from cob_classificacao
        ' and cob_grupo. ORDER BY 2 sorts those choices by their label.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("sim_regra_adc_royalties_produto", {"id"}, {"sim_nome"}),
                                        New TabelaCadastro("sim_regra_adc_produtos", {"ean", "cob_classificacao_id", "cob_grupo_id"}, {"ean", "cob_classificacao_id", "cob_grupo_id"},
                                                           {{"cob_classificacao_id", "SELECT id, classificacao FROM cob_classificacao ORDER BY 2"}, {"cob_grupo_id", "SELECT id, grupo FROM cob_grupo ORDER BY 2"}}, "sim_regra_id")),
                  RoyaltiesAdicionalPorProdutoToolStripMenuItem.Text)
    End Sub
End Class
