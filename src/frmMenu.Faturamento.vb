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

End Class
