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
        ' A new form, so the CFOP text set below stays off the default frmConsultaNotas.
        ' Ctrl+Enter in frmMenu_KeyDown acts only on a tab titled exactly Consulta Notas, and it
        ' then clicks the default instance's button, not this one's.
        Dim frm As New frmConsultaNotas
        ' Both codes go into the one text box, separated by a comma.
        frm.txtCFOP.Text = "5910,6910"
        abrirGuia(frm, ConsultaNotasAutorizadasToolStripMenuItem.Text)
    End Sub

    ''' <summary>The invoices whose XML check failed, as the XML tiles of frmPainelConferencia select them, of any age.</summary>
    Private Sub DivergenciasXMLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DivergenciasXMLToolStripMenuItem.Click
        Dim frm As New frmConsultaNotas
        ' The conditions chain with AND across lines. An invoice must be dated on or after the
        ' fixed start and its licensee's data_mostra_bi. It must have statuscomferece I, or R
        ' while not conferred, be validated, and belong to a licensee marked oficial and ativo in
        ' licensed_qvw. An R invoice with conferred 't' is left out, and the same invoice with
        ' conferred 'f' is listed.
        frm.filtroPainel = "AND date>='2017-01-01' AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=inv.licensed_id) AND (inv.statuscomferece='I' OR (inv.statuscomferece='R' AND inv.conferred<>'t'))" & vbNewLine &
            "AND inv.validated='t'" & vbNewLine &
            "AND inv.licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=inv.licensed_id AND oficial='t' AND ativo='t')" & vbNewLine
        abrirGuia(frm, DivergenciasXMLToolStripMenuItem.Text)
    End Sub

    ''' <summary>The open invoices (not in a closing) of the licensee and period; Recalcular runs recalcularoyalties on their items.</summary>
    Private Sub RecalcularRoyaltiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecalcularRoyaltiesToolStripMenuItem.Click
        ' The listing and the action share this condition, so Recalcular touches the same invoices
        ' the grid shows. @licenciado=0 takes every licensee, and BETWEEN includes both ends of
        ' the period.
        Const abertas = " WHERE inv.fechamento_id IS NULL AND (@licenciado=0 OR inv.licensed_id=@licenciado) AND inv.date BETWEEN @inicio AND @fim"
        ' The LEFT JOINs keep invoices without items (Itens 0, sums NULL) or without a licensee
        ' row. The action's inner JOIN gives item-less invoices no call and calls
        ' recalcularoyalties once per item.
        abrirGuia(New frmConsultaTabela("SELECT l.name AS ""Licenciado"", inv.number AS ""Nota"", inv.serie AS ""Série"", inv.date AS ""Data"", inv.clientinscriptiononclient AS ""Cliente""," &
                                        " COUNT(it.id) AS ""Itens"", SUM(it.sim_valor_base) AS ""Base"", SUM(it.sim_royalties) AS ""Royalties"", SUM(it.sim_royalties_marketing) AS ""Royalties Mkt""" &
                                        " FROM invoice inv LEFT JOIN licensed l ON l.id=inv.licensed_id LEFT JOIN invoice_item it ON it.invoice_id=inv.id" & abertas &
                                        " GROUP BY inv.id, l.name ORDER BY inv.date, inv.number",
                                        textoAcao:="Recalcular",
                                        sqlAcao:="SELECT recalcularoyalties(it.id) FROM invoice inv JOIN invoice_item it ON it.invoice_id=inv.id" & abertas), RecalcularRoyaltiesToolStripMenuItem.Text)
    End Sub

    ''' <summary>The XML keys not imported yet; the licensee is the emitter, the CNPJ in digits 7-20 of the key.</summary>
    Private Sub XMLsPendentesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles XMLsPendentesToolStripMenuItem.Click
        ' PostgreSQL's substr counts from 1, so positions 3 to 6 give AAMM and positions 7 to 20
        ' give the CNPJ matched to licensed.cnpj. IS NOT TRUE also lists keys whose importado is
        ' NULL. A key with no matching licensee shows an empty Licenciado but drops out once
        ' @licenciado is nonzero.
        abrirGuia(New frmConsultaTabela("SELECT x.chave AS ""Chave"", substr(x.chave, 3, 4) AS ""AAMM"", substr(x.chave, 7, 14) AS ""CNPJ Emitente"", l.name AS ""Licenciado""" &
                                        " FROM chaves_xml_grendene x LEFT JOIN licensed l ON l.cnpj=substr(x.chave, 7, 14)" &
                                        " WHERE x.importado IS NOT TRUE AND (@licenciado=0 OR l.id=@licenciado) ORDER BY l.name, x.chave"), XMLsPendentesToolStripMenuItem.Text)
    End Sub

    Private Sub ReferênciaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ReferênciaToolStripMenuItem1.Click
        ' Each click builds a new analysis in Referência mode, so it and the Cliente analysis are
        ' separate objects.
        abrirGuia(New frmAnalisePrecoMinimo("Referência"), ReferênciaToolStripMenuItem1.Text)
    End Sub

    Private Sub ClienteToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ClienteToolStripMenuItem1.Click
        abrirGuia(New frmAnalisePrecoMinimo("Cliente"), ClienteToolStripMenuItem1.Text)
    End Sub


    Private Sub TiposDeNotaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TiposDeNotaToolStripMenuItem.Click
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("sim_tipo_nota", {"id"}, {"sim_tipo", "sim_descricao", "sim_royalties", "sim_cobra_royalties", "sim_desconta_royalties", "sim_tipo_movimento"}),
                                        licenciadosDe("entity_tipo_nota", "sim_tipo_nota_id")), TiposDeNotaToolStripMenuItem.Text)
    End Sub
End Class
