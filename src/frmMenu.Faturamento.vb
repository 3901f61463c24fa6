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

    ''' <summary>The invoice query on the bonus CFOPs (those of frmControleBonificacoes), which shows its "Bonif. Reprov." check box.</summary>
    Private Sub ConsultaNotasAutorizadasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultaNotasAutorizadasToolStripMenuItem.Click
        Dim frm As New frmConsultaNotas
        frm.txtCFOP.Text = "5910,6910"
        abrirGuia(frm, ConsultaNotasAutorizadasToolStripMenuItem.Text)
    End Sub

    ''' <summary>The invoices whose XML check failed, as the XML tiles of frmPainelConferencia select them, of any age.</summary>
    Private Sub DivergenciasXMLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DivergenciasXMLToolStripMenuItem.Click
        Dim frm As New frmConsultaNotas
        frm.filtroPainel = "AND date>='2017-01-01' AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=inv.licensed_id) AND (inv.statuscomferece='I' OR (inv.statuscomferece='R' AND inv.conferred<>'t'))" & vbNewLine &
            "AND inv.validated='t'" & vbNewLine &
            "AND inv.licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=inv.licensed_id AND oficial='t' AND ativo='t')" & vbNewLine
        abrirGuia(frm, DivergenciasXMLToolStripMenuItem.Text)
    End Sub
End Class
