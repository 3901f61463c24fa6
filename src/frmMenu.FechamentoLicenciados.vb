''' <summary>frmMenu's handlers for the Fechamento Licenciados items and the Licenças items around the closings: each opens its screen's default instance (the Emitir Notas items: a new frmEmitirNotas of the item's kind) as a tab titled with the item's text.</summary>
Partial Public Class frmMenu

    Private Sub PendentesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PendentesToolStripMenuItem1.Click
        abrirGuia(frmFechamentoPendente, PendentesToolStripMenuItem1.Text)
    End Sub

    Private Sub ConsultaComissõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultaComissõesToolStripMenuItem.Click
        abrirGuia(frmConsultaComissoes, ConsultaComissõesToolStripMenuItem.Text)
    End Sub

    Private Sub ComissõesToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ComissõesToolStripMenuItem2.Click
        abrirGuia(frmComissoes, ComissõesToolStripMenuItem2.Text)
    End Sub

    Private Sub ConsutaPrevisãoFechamentossToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsutaPrevisãoFechamentossToolStripMenuItem.Click
        abrirGuia(frmFechamentosPrevisao, ConsutaPrevisãoFechamentossToolStripMenuItem.Text)
    End Sub

    Private Sub ConsultaSaldosToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ConsultaSaldosToolStripMenuItem2.Click
        abrirGuia(frmFechamentoSaldo, ConsultaSaldosToolStripMenuItem2.Text)
    End Sub

    Private Sub FechamentoCOBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechamentoCOBToolStripMenuItem.Click
        abrirGuia(frmFechamentoCob, FechamentoCOBToolStripMenuItem.Text)
    End Sub

    Private Sub MínimosGaraantidosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MínimosGaraantidosToolStripMenuItem.Click
        abrirGuia(frmMinimoGarantido, MínimosGaraantidosToolStripMenuItem.Text)
    End Sub

    Private Sub MinimosXFechamentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MinimosXFechamentosToolStripMenuItem.Click
        abrirGuia(frmAcompanhaMinimosGarantidos, MinimosXFechamentosToolStripMenuItem.Text)
    End Sub

    Private Sub TaxaDeAdesãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TaxaDeAdesãoToolStripMenuItem.Click
        abrirGuia(frmTaxaDeAdesao, TaxaDeAdesãoToolStripMenuItem.Text)
    End Sub

    Private Sub EmitirNotasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmitirNotasRoyaltiesToolStripMenuItem.Click, EmitirNotasMarketingToolStripMenuItem.Click, EmitirNotasPiratariaToolStripMenuItem.Click
        abrirGuia(New frmEmitirNotas(If(sender Is EmitirNotasMarketingToolStripMenuItem, "Marketing", If(sender Is EmitirNotasPiratariaToolStripMenuItem, "Pirataria", "Royalties"))), sender.Text)
    End Sub

End Class
