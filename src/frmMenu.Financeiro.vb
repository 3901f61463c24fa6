''' <summary>frmMenu's handlers for the Financeiro menu items: Fechamento Franquias and Fechamento Ecommerce.</summary>
Partial Public Class frmMenu

    ''' <summary>
    ''' Opens the shared default instance of frmComissoesFranquias. abrirGuia turns it into a
    ''' borderless, docked child form in a new tab named after the menu item.
    ''' </summary>
    Private Sub ComissõesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ComissõesToolStripMenuItem1.Click
        abrirGuia(frmComissoesFranquias, ComissõesToolStripMenuItem1.Text)
    End Sub

    ''' <summary>
    ''' Opens the default instance of frmRepresentacao the same way. Closing its tab disposes the
    ''' form, so the next click gets a fresh default instance.
    ''' </summary>
    Private Sub RepresentaçãoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RepresentaçãoToolStripMenuItem1.Click
        abrirGuia(frmRepresentacao, RepresentaçãoToolStripMenuItem1.Text)
    End Sub

    ''' <summary>
    ''' Pending e-commerce closings, on the default instance of the form.
    ''' </summary>
    Private Sub FechamentosPendentesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechamentosPendentesToolStripMenuItem.Click
        abrirGuia(frmFechamentosEcomPendentes, FechamentosPendentesToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Completed e-commerce closings, on the default instance of the form.
    ''' </summary>
    Private Sub FechamentosRealizadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechamentosRealizadosToolStripMenuItem.Click
        abrirGuia(frmConsultaFechamentosEcomRealizados, FechamentosRealizadosToolStripMenuItem.Text)
    End Sub

    Private Sub CadastrarDocaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CadastrarDocaToolStripMenuItem.Click
        abrirGuia(frmCadastrarDoca, CadastrarDocaToolStripMenuItem.Text)
    End Sub

    Private Sub CadastrarMarketplaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CadastrarMarketplaceToolStripMenuItem.Click
        abrirGuia(frmCadastrarMarketplace, CadastrarMarketplaceToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' The Doca x Marketplace relation is edited in frmCadastrarMarketplaceLoja, not in a form
    ''' named after the relation.
    ''' </summary>
    Private Sub CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem.Click
        abrirGuia(frmCadastrarMarketplaceLoja, CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Each click builds a new frmEmitirNotas with the "E-commerce" argument, so several
    ''' note-issuing tabs can be open at once.
    ''' </summary>
    Private Sub EmitirNotaEcommerceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmitirNotaEcommerceToolStripMenuItem.Click
        abrirGuia(New frmEmitirNotas("E-commerce"), EmitirNotaEcommerceToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' The projected representation commission: the sales (not cancelled) of licensees with an
    ''' active representation of tipo Faturamento in force, to the franchises, per licensee,
    ''' franchise and month. Liquidação has no payment data to project.
    ''' </summary>
    Private Const sqlRepresentacaoProjecao = "SELECT l.name AS ""Licenciado"", c.inscription AS ""CNPJ Franquia"", c.corporatename AS ""Franquia"", date_trunc('month', inv.date)::date AS ""Mês""," &
        " SUM((it.unitvalue - COALESCE(it.discount, 0)) * it.amount) AS ""Faturado"", r.comissao AS ""%"", round(SUM((it.unitvalue - COALESCE(it.discount, 0)) * it.amount) * r.comissao / 100, 2) AS ""Comissão""" &
        " FROM invoice inv JOIN invoice_item it ON it.invoice_id=inv.id JOIN sim_tipo_nota tip ON tip.id=it.type_id JOIN licensed l ON l.id=inv.licensed_id" &
        " JOIN licensed_representacao r ON r.licensed_id=inv.licensed_id AND r.ativo AND r.tipo='Faturamento' AND inv.date BETWEEN r.prazo_inicial::date AND r.prazo_final::date" &
        " JOIN LATERAL (SELECT inscription, corporatename FROM client WHERE inscription=inv.clientinscriptiononclient AND franquia_ativa LIMIT 1) c ON TRUE" &
        " WHERE inv.cancelled IS NOT TRUE AND tip.sim_tipo_movimento='SAIDA' AND (@licenciado=0 OR inv.licensed_id=@licenciado) AND inv.date BETWEEN @inicio AND @fim" &
        " GROUP BY l.name, c.inscription, c.corporatename, 4, r.comissao"

    Private Sub RepresentaçãoProjeçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RepresentaçãoProjeçãoToolStripMenuItem.Click
        abrirGuia(New frmConsultaTabela(sqlRepresentacaoProjecao & " ORDER BY 1, 3, 4"), RepresentaçãoProjeçãoToolStripMenuItem.Text)
    End Sub

    ''' <summary>Each active franchise commission earner's share: perc_comissao of the month's projected representation, plus valor_fixo.</summary>
    Private Sub tsiConsultaComissoesFranquia_Click(sender As Object, e As EventArgs) Handles tsiConsultaComissoesFranquia.Click
        ' Each active earner is crossed with every projected row. The rows are then grouped per
        ' earner and month, so a month's commissions across all licensees and franchises are
        ' summed before the percentage is applied. A null percentage or fixed value counts as 0.
        ' Example: 1000 of representation at 10% plus 50 fixed gives 150. A month with no
        ' projected sales yields no row, so its fixed value never appears.
        abrirGuia(New frmConsultaTabela("WITH rep AS (" & sqlRepresentacaoProjecao & ") SELECT cf.name AS ""Comissionado"", cf.inscription AS ""CPF/CNPJ"", rep.""Mês"", SUM(rep.""Comissão"") AS ""Representação""," &
                                        " cf.perc_comissao AS ""%"", cf.valor_fixo AS ""Valor Fixo"", round(SUM(rep.""Comissão"") * COALESCE(cf.perc_comissao, 0) / 100, 2) + COALESCE(cf.valor_fixo, 0) AS ""Comissão""" &
                                        " FROM rep CROSS JOIN comissionados_franquias cf WHERE cf.ativo GROUP BY cf.id, cf.name, cf.inscription, rep.""Mês"", cf.perc_comissao, cf.valor_fixo ORDER BY 1, 3"),
                  tsiConsultaComissoesFranquia.Text)
    End Sub

    ''' <summary>
    ''' The query in sqlNotasEmitidas is passed to frmConsultaTabela exactly as stored; no ORDER BY
    ''' is added here.
    ''' </summary>
    Private Sub NotasEmitidasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotasEmitidasToolStripMenuItem.Click
        abrirGuia(New frmConsultaTabela(sqlNotasEmitidas), NotasEmitidasToolStripMenuItem.Text)
    End Sub
End Class
