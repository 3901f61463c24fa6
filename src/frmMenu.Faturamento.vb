''' <summary>frmMenu's handlers for the Faturamento menu items.</summary>
Partial Public Class frmMenu

    ''' <summary>Opens the bonus control on its default instance, which frmAutorizaBonificacao refreshes.</summary>
    Private Sub BonificaçõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BonificaçõesToolStripMenuItem.Click
        abrirGuia(frmControleBonificacoes, BonificaçõesToolStripMenuItem.Text)
    End Sub

    Private Sub CFOPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CFOPToolStripMenuItem.Click
        abrirGuia(frmCFOPs, CFOPToolStripMenuItem.Text)
    End Sub

    Private Sub ConsultaItensDeNotaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultaItensDeNotaToolStripMenuItem.Click
        abrirGuia(frmConsultaItensNota, ConsultaItensDeNotaToolStripMenuItem.Text)
    End Sub


    Private Sub TiposDeNotaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TiposDeNotaToolStripMenuItem.Click
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("sim_tipo_nota", {"id"}, {"sim_tipo", "sim_descricao", "sim_royalties", "sim_cobra_royalties", "sim_desconta_royalties", "sim_tipo_movimento"}),
                                        licenciadosDe("entity_tipo_nota", "sim_tipo_nota_id")), TiposDeNotaToolStripMenuItem.Text)
    End Sub
End Class
