''' <summary>frmMenu's handlers for the Fechamento Licenciados items and the Licenças items around the closings: each opens its screen's default instance (the Emitir Notas items: a new frmEmitirNotas of the item's kind) as a tab titled with the item's text.</summary>
Partial Public Class frmMenu

    ''' <summary>
    ''' Default instance, as in the other handlers here, except the Emitir Notas and query items,
    ''' which construct new forms.
    ''' </summary>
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

    ''' <summary>
    ''' One handler serves three items, and sender is compared by reference. Marketing and Pirataria
    ''' get their own kind, and anything else, the Royalties item included, gets Royalties. sender
    ''' is typed Object, so sender.Text is resolved at run time.
    ''' </summary>
    Private Sub EmitirNotasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmitirNotasRoyaltiesToolStripMenuItem.Click, EmitirNotasMarketingToolStripMenuItem.Click, EmitirNotasPiratariaToolStripMenuItem.Click
        abrirGuia(New frmEmitirNotas(If(sender Is EmitirNotasMarketingToolStripMenuItem, "Marketing", If(sender Is EmitirNotasPiratariaToolStripMenuItem, "Pirataria", "Royalties"))), sender.Text)
    End Sub

    ''' <summary>The closings of the licensee and period; a double-click opens the closing's report, as frmConsultaComissoes does.</summary>
    Private Sub ConsultaFechamentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultaFechamentosToolStripMenuItem.Click
        ' The inner JOIN drops closings whose licensee row is missing, while LEFT JOIN users keeps
        ' those without a user. fechamentosDoPeriodo supplies the WHERE between the joins and
        ' ORDER BY.
        abrirGuia(New frmConsultaTabela("SELECT f.licensed_id AS ""Cód. Licenciado"", l.name AS ""Licenciado"", f.mes_fechamento AS ""Mês"", f.valor_faturado AS ""Faturado"", f.valor_devolucao AS ""Devolução""," &
                                        " f.royalties_saldo AS ""Royalties"", f.nota_fiscal AS ""Nota Fiscal"", f.data_hora_fechamento AS ""Fechado em"", u.name AS ""Usuário""" &
                                        " FROM fechamento_licenciado f JOIN licensed l ON l.id=f.licensed_id LEFT JOIN users u ON u.id=f.user_id" &
                                        fechamentosDoPeriodo & " ORDER BY l.name, f.mes_fechamento",
                                        duploClique:=Function(linha)
                                                         ' Disposing the default instance makes Visual Basic
                                                         ' build a new one on the next reference below, so
                                                         ' every double-click fills a fresh report form
                                                         ' instead of reusing old state.
                                                         frmFechamentoRelatorio.Dispose()
                                                         ' Cells are read by the SELECT aliases Mês, Cód.
                                                         ' Licenciado and Licenciado, so renaming an alias
                                                         ' breaks this lookup.
                                                         frmFechamentoRelatorio.dataMes = CDate(linha.Cells("Mês").Value)
                                                         frmFechamentoRelatorio.idLicenciado = mCInt(linha.Cells("Cód. Licenciado").Value)
                                                         frmFechamentoRelatorio.txtLicenciado.Text = linha.Cells("Licenciado").Value & ""
                                                         ' Assigning the Date to Text converts it with the
                                                         ' current culture's format.
                                                         frmFechamentoRelatorio.txtAnoMes.Text = CDate(linha.Cells("Mês").Value)
                                                         frmFechamentoRelatorio.Show()
                                                         ' The filled form goes back as the duploClique
                                                         ' callback's result.
                                                         Return frmFechamentoRelatorio
                                                     End Function), ConsultaFechamentosToolStripMenuItem.Text)
    End Sub

    ''' <summary>The closings (f) of the licensee whose month falls in the period.</summary>
    Private Const fechamentosDoPeriodo = " WHERE (@licenciado=0 OR f.licensed_id=@licenciado) AND f.mes_fechamento BETWEEN date_trunc('month', @inicio) AND @fim"

    ''' <summary>The clients' ledger the closings write: credits from returns, debits from sales.</summary>
    Private Sub ConsultaContaCorrenteToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ConsultaContaCorrenteToolStripMenuItem2.Click
        ' The subquery picks one client per inscription with LIMIT 1 and no ORDER BY, so with
        ' several matches the name shown is not fixed. With no match, Cliente is NULL.
        abrirGuia(New frmConsultaTabela("SELECT l.name AS ""Licenciado"", f.inscription AS ""CNPJ/CPF"", (SELECT c.corporatename FROM client c WHERE c.inscription=f.inscription LIMIT 1) AS ""Cliente""," &
                                        " f.mes_fechamento AS ""Mês"", f.nota AS ""Nota"", f.serie AS ""Série"", f.nota_origem AS ""Nota Origem"", f.serie_origem AS ""Série Origem"", f.credito AS ""Crédito""," &
                                        " f.debito AS ""Débito"", f.media_royalties AS ""Média Royalties"" FROM fechamento_credito f JOIN licensed l ON l.id=f.licensed_id" & fechamentosDoPeriodo & " ORDER BY l.name, f.mes_fechamento, f.inscription"),
                  ConsultaContaCorrenteToolStripMenuItem2.Text)
    End Sub

    ''' <summary>The marketing split each closing stored.</summary>
    Private Sub ConsultaRateioMktToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultaRateioMktToolStripMenuItem.Click
        ' The inner JOIN on licensed means only closings with a licensee row appear. Each row is
        ' one closing's stored split.
        abrirGuia(New frmConsultaTabela("SELECT l.name AS ""Licenciado"", f.mes_fechamento AS ""Mês"", f.valor_marketing AS ""Marketing Emitido"", f.valor_marketing_nao_emitido AS ""Marketing Não Emitido""," &
                                        " f.valor_marketing_trade AS ""Trade"", f.valor_marketing_midia AS ""Mídia"", f.valor_marketing_franquias AS ""Franquias""" &
                                        " FROM fechamento_licenciado f JOIN licensed l ON l.id=f.licensed_id" & fechamentosDoPeriodo & " ORDER BY l.name, f.mes_fechamento"),
                  ConsultaRateioMktToolStripMenuItem.Text)
    End Sub

    ''' <summary>The closed invoices of each closing split by the origin of their products (get_origem_produtos_nota).</summary>
    Private Sub ConsultaResumoOrigemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultaResumoOrigemToolStripMenuItem.Click
        ' The item join repeats each invoice once per item, hence COUNT(DISTINCT inv.id), while
        ' the sums add item values. GROUP BY 3 and ORDER BY 1, 2, 3 refer to select positions, so
        ' reordering the columns changes the grouping. Only invoices linked to a closing and
        ' having at least one item count.
        abrirGuia(New frmConsultaTabela("SELECT l.name AS ""Licenciado"", f.mes_fechamento AS ""Mês"", get_origem_produtos_nota(inv.id) AS ""Origem"", COUNT(DISTINCT inv.id) AS ""Notas""," &
                                        " SUM(it.sim_valor_base) AS ""Base"", SUM(it.sim_royalties) AS ""Royalties"", SUM(it.sim_royalties_marketing) AS ""Marketing""" &
                                        " FROM invoice inv JOIN fechamento_licenciado f ON f.id=inv.fechamento_id JOIN licensed l ON l.id=f.licensed_id JOIN invoice_item it ON it.invoice_id=inv.id" &
                                        fechamentosDoPeriodo & " GROUP BY l.name, f.mes_fechamento, 3 ORDER BY 1, 2, 3"), ConsultaResumoOrigemToolStripMenuItem.Text)
    End Sub

    ''' <summary>The closings with a note number (fechamento_licenciado.nota_fiscal), the only note number stored.</summary>
    Private Sub NotasEmitidasToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NotasEmitidasToolStripMenuItem1.Click
        abrirGuia(New frmConsultaTabela(sqlNotasEmitidas), NotasEmitidasToolStripMenuItem1.Text)
    End Sub

    ''' <summary>
    ''' This is built from fechamentosDoPeriodo, which already holds the WHERE, so the extra
    ''' condition joins with AND. COALESCE turns NULL into '', so closings with a NULL or an empty
    ''' nota_fiscal are both left out.
    ''' </summary>
    Private Const sqlNotasEmitidas = "SELECT l.name AS ""Licenciado"", f.mes_fechamento AS ""Mês"", f.nota_fiscal AS ""Nota Fiscal"", f.royalties_saldo AS ""Royalties"", f.data_hora_fechamento AS ""Fechado em""" &
                                     " FROM fechamento_licenciado f JOIN licensed l ON l.id=f.licensed_id" & fechamentosDoPeriodo &
                                     " AND COALESCE(f.nota_fiscal, '')<>'' ORDER BY l.name, f.mes_fechamento"
End Class
