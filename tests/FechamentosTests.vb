Imports ClosedXML.Excel
Imports SIM_Galrovio

''' <summary>
''' Fechamento Licenciados: the pending months, a month's preview and closing, the closing report,
''' the commissions, adjustments, client balances, manual closings, commission agents, membership
''' fees, guaranteed minimums and the COB report. Each test makes its own licensee; the month is
''' the last one, as a closing normally is.
''' </summary>
Public Class FechamentosTests
    ''' <summary>
    ''' Day 1 of the month before the current one: the month every test closes, previews or reports.
    ''' </summary>
    Private Shared ReadOnly Mes As Date = Ultis.firstDayOfMonth(Today.AddMonths(-1))

    Public Sub New()
        ' Set before each test, since closing, previews and manual closings run as a logged-in
        ' user.
        Forms.frmMenu.usuarioLogadoID = 1
    End Sub

    Private Shared Function NovoLicenciado() As Integer
        ' Each licensee is active with 5 % royalties, 30 days for returns and 90 for exchanges;
        ' the name carries ten hex characters of a Guid so list lookups by id stay unambiguous.
        Return CInt(Sql("INSERT INTO licensed (name, active, sim_royalties, sim_diasdevolucao, sim_diastroca) VALUES (@p0, TRUE, 5, '30', '90') RETURNING id",
                        "Licenciado " & Guid.NewGuid.ToString("N").Substring(0, 10)))
    End Function

    Private Shared Function NovoCliente(estado As String) As String
        ' Fourteen hex characters of a Guid serve as the client's inscription; the state set here
        ' is what commission rules limited by state compare against.
        Dim cnpj = Guid.NewGuid.ToString("N").Substring(0, 14)
        Sql("INSERT INTO client (inscription, corporatename, state) VALUES (@p0, @p1, @p2)", cnpj, "Cliente " & cnpj, estado)
        Return cnpj
    End Function

    ''' <summary>A sale of 2 units at 500 (base 1000, royalties 50), or with origem the return of 1 of them 6 days later (25 of royalties back).</summary>
    Private Shared Function NovaNota(licenciado As Integer, numero As String, cliente As String, Optional origem As String = Nothing) As Integer
        ' Without origem the note is a sale of 2 units; with it, a return of 1 unit pointing back
        ' at the sale's number and serie "1".
        Dim venda = origem Is Nothing
        ' Each note gets its own note type, named after the note's number. Only the sale's type
        ' charges royalties, and both return royalties with 'DEVOLVE'.
        Dim tipo = Sql("INSERT INTO sim_tipo_nota (sim_tipo, sim_descricao, sim_tipo_movimento, sim_cobra_royalties, sim_desconta_royalties) VALUES (@p2, 'Teste', @p0, @p1, 'DEVOLVE') RETURNING id",
                       If(venda, "SAIDA", "ENTRADA"), venda, If(venda, "VENDA ", "DEVOLUCAO ") & numero)
        ' The sale is dated the 5th of Mes and the return the 11th, six days later and inside the
        ' licensee's 30-day return window.
        Dim id = CInt(Sql("INSERT INTO invoice (licensed_id, number, serie, date, clientinscriptiononclient, cancelled, validated, freightvalue) VALUES (@p0, @p1, '1', @p2, @p3, FALSE, TRUE, 0) RETURNING id",
                          licenciado, numero, Mes.AddDays(If(venda, 4, 10)), cliente))
        Dim qtde = If(venda, 2, 1)
        ' Base and royalties scale with the quantity at 500 and 25 per unit: the sale stores 1000
        ' and 50, the return 500 and 25. The month's total is then 50 − 25 = 25.
        Sql("INSERT INTO invoice_item (invoice_id, amount, unitvalue, discount, ipi, icmss, suframavalue, sim_valor_base, sim_royalties, sim_perc_royalties, sim_royalties_marketing, sim_royalties_adc, type_id, cfopcode, producteanonclient, canceledinvoicenumber, canceledinvoiceserie) " &
            "VALUES (@p0, @p1, 500, 0, 0, 0, 0, @p2, @p3, 5, 0, 0, @p4, @p5, '7890000000017', @p6, @p7)",
            id, qtde, qtde * 500, qtde * 25, tipo, If(venda, "5102", "1202"), origem, If(venda, Nothing, "1"))
        Return id
    End Function

    Private Shared Function NovoComissionado(licenciado As Integer, percComissao As Decimal, percDesconto As Decimal, estados As String) As Integer
        ' Every commission agent has the same name and inscription; only the returned id tells
        ' tests apart.
        Dim id = CInt(Sql("INSERT INTO comissionados (name, inscription, ativo) VALUES ('Comissionado Teste', '12345678901', TRUE) RETURNING id"))
        ' estados holds the states the rule covers. In these tests an empty string makes the rule
        ' apply to every client, and "SP" limits it to São Paulo clients.
        Sql("INSERT INTO comissionados_comissoes (comissionado_id, licensed_id, perc_comissao, perc_desconto, estados, ativo) VALUES (@p0, @p1, @p2, @p3, @p4, TRUE)",
            id, licenciado, percComissao, percDesconto, estados)
        Return id
    End Function

    ''' <summary>A stored closing of the month, with royalties_saldo as its balance.</summary>
    Private Shared Function NovoFechamento(licenciado As Integer, saldo As Decimal) As Integer
        ' The id is chosen as one past the highest stored, or 1 on an empty table, and the default
        ' royalties rate is 5, the licensee's own.
        Return CInt(Sql("INSERT INTO fechamento_licenciado (id, licensed_id, mes_fechamento, royalties_saldo, perc_royalties_padrao) SELECT COALESCE(MAX(id), 0) + 1, @p0, @p1, @p2, 5 FROM fechamento_licenciado RETURNING id", licenciado, Mes, saldo))
    End Function

    Private Shared Sub NotaVendaFechada(fechamento As Integer, licenciado As Integer, numero As String, cliente As String, faturado As Decimal, royalties As Decimal)
        ' A single closed sale line: base and billed value are the same amount, and note royalties
        ' equal charged royalties, with no additional royalties.
        Sql("INSERT INTO fechamento_notas_venda (fechamento_id, licensed_id, mes_fechamento, number, serie, date, inscription, classification_id, qtde, base, valor_faturado, royalties_nota, royalties_cobrado, sim_royalties_adc) " &
            "VALUES (@p0, @p1, @p2, @p3, '1', @p2, @p4, 1, 1, @p5, @p5, @p6, @p6, 0)", fechamento, licenciado, Mes, numero, cliente, faturado, royalties)
    End Sub

    Private Shared Sub NotaDevolucaoFechada(fechamento As Integer, licenciado As Integer, numero As String, cliente As String, devolvido As Decimal, royalties As Decimal, observacao As String)
        ' observacao is stored as given. "Devolução fora Do prazo" is the text that keeps a return
        ' out of the commission base in
        ' ComissoesSomamOsRoyaltiesDoFechamentoDentroDosLimitesDeCadaRegra.
        Sql("INSERT INTO fechamento_notas_devolucao (fechamento_id, licensed_id, mes_fechamento, number, serie, date, inscription, classification_id, qtde, base, valor_devolucao, royalties_nota, royalties_devolvidos, royalties_adicional, observacao) " &
            "VALUES (@p0, @p1, @p2, @p3, '1', @p2, @p4, 1, 1, @p5, @p5, @p6, @p6, 0, @p7)", fechamento, licenciado, Mes, numero, cliente, devolvido, royalties, observacao)
    End Sub

    Private Shared Function AbrirMes(licenciado As Integer) As frmFechamentoLicenciado
        ' The form loads its month on Show. The caller owns the form and disposes it, usually in a
        ' Using block.
        Dim frm As New frmFechamentoLicenciado With {.idLicenciado = licenciado, .dataMes = Mes}
        frm.Show()
        Return frm
    End Function

    ''' <summary>Registers the month's preview and confirms the closing.</summary>
    Private Shared Sub FecharMes(licenciado As Integer)
        Using respostas As New Respostas, frm = AbrirMes(licenciado)
            ' A preview must be registered first: the tests show btnSalvar becomes visible only
            ' once a preview exists.
            frm.btnRegistrarPrevia.PerformClick()
            frm.btnSalvar.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub PendentesAbreOMesComSuasVendasEDevolucoes()
        Dim lic = NovoLicenciado(), cliente = NovoCliente("SP")
        NovaNota(lic, "101", cliente)
        NovaNota(lic, "201", cliente, "101")
        Using msgs As New Mensagens
            Dim pendentes = AbrirPeloMenu(Of frmFechamentoPendente)(Function(m) m.PendentesToolStripMenuItem1)
            ' The pending list is matched by the licensee id kept in the cLicenciado Tag; Single
            ' also checks the licensee is listed once.
            Dim linha = pendentes.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("cLicenciado").Tag) = lic)
            Assert.Equal(Format(Mes, "MM/yyyy"), linha.Cells("cMes").Value)
            Assert.Equal(2, linha.Cells("cNotas").Value)
            ' Double-clicking the row opens the closing form of that month, reached afterwards
            ' through Forms.frmFechamentoLicenciado.
            Clicar(pendentes.dtgDados, 0, linha.Index, duplo:=True)
            Dim fechamento = Forms.frmFechamentoLicenciado
            Assert.Equal(1, fechamento.dtgVendas.RowCount)
            Assert.Equal(1, fechamento.dtgDevolucao.RowCount)
            ' The month total is the sale's 50 royalties less the return's 25.
            Assert.Equal(Format(25, "N2"), fechamento.lblTotal.Text)
            fechamento.Close()
        End Using
    End Sub

    <Fact>
    Public Sub NotaComItensDeDoisMovimentosAbreComOTotalDeTodos()
        Dim lic = NovoLicenciado(), cliente = NovoCliente("SP")
        Dim venda = NovaNota(lic, "106", cliente)
        Dim entrada = Sql("INSERT INTO sim_tipo_nota (sim_tipo, sim_descricao, sim_tipo_movimento) VALUES ('ENTRADA 106', 'Teste', 'ENTRADA') RETURNING id")
        ' The extra item has no royalties fields; its type has movement ENTRADA, unlike the sale's
        ' type.
        Sql("INSERT INTO invoice_item (invoice_id, amount, unitvalue, discount, ipi, icmss, suframavalue, type_id) VALUES (@p0, 1, 100, 0, 0, 0, 0, @p1)", venda, entrada)
        Using msgs As New Mensagens, frm = AbrirMes(lic)
            Clicar(frm.dtgVendas, 0, 0, duplo:=True)
            ' The detail total counts the items of both movements: 2 × 500 + 100 = 1100.
            Assert.Equal(Format(1100, "N2"), Forms.frmDetalhaItensNota.txtVlrTotalNota.Text)
            Forms.frmDetalhaItensNota.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RegraComDoisPercentuaisFicaEmDuasLinhasDoMes()
        Dim lic = NovoLicenciado(), cliente = NovoCliente("SP")
        ' A code of its own: the month's sales also join sim_cfop by code, for every licensee.
        Dim cfop = Sql("INSERT INTO sim_cfop (id, licensed_id, sim_codigo) SELECT COALESCE(MAX(id), 0) + 1, @p0, @p1 FROM sim_cfop RETURNING id", lic, CInt("5" & Digitos(7)))
        For Each percentual In {5, 8}
            ' Both invoices share one CFOP and one rule name, at 5 % and 8 %. The rule grid must
            ' still keep one line per rate instead of merging them by name.
            Sql("UPDATE invoice_item SET sim_cfop_id=@p1, sim_regra_royalties='REGRA X', sim_perc_royalties=@p2 WHERE invoice_id=@p0", NovaNota(lic, "10" & percentual, cliente), cfop, percentual)
        Next
        Using msgs As New Mensagens, frm = AbrirMes(lic)
            Assert.Equal({"REGRA X", "REGRA X"}, Coluna(frm.dtgRegraVenda, "regra"))
        End Using
    End Sub

    <Fact>
    Public Sub PreviaRegistradaPrendeAsNotasECanceladaAsSolta()
        Dim lic = NovoLicenciado(), cliente = NovoCliente("SP")
        Dim venda = NovaNota(lic, "102", cliente)
        NovaNota(lic, "202", cliente, "102")
        Using respostas As New Respostas, frm = AbrirMes(lic)
            frm.btnRegistrarPrevia.PerformClick()
            ' Registering the preview records one row per invoice, the sale and the return.
            Assert.Equal(2L, Sql("SELECT COUNT(*) FROM fechamento_previa_notas WHERE licensed_id=@p0 AND mes_previa=@p1", lic, Mes))
            ' A preview marks its invoices with fechamento_id −10 until a real closing replaces
            ' it.
            Assert.Equal(-10, Sql("SELECT fechamento_id FROM invoice WHERE id=@p0", venda))
            Assert.True(frm.btnSalvar.Visible)

            ' Cancelling deletes the preview and its notes and sets the invoices' fechamento_id
            ' back to null, which the DBNull check confirms.
            frm.btnCancelarPrevia.PerformClick()
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM fechamento_previa WHERE licensed_id=@p0", lic))
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM fechamento_previa_notas WHERE licensed_id=@p0", lic))
            Assert.IsType(Of DBNull)(Sql("SELECT fechamento_id FROM invoice WHERE id=@p0", venda))
            Assert.False(frm.btnSalvar.Visible)
            ' After cancelling, the sales grid is loaded again, with the sale still open for
            ' closing.
            Assert.Equal(1, frm.dtgVendas.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub PreviaRegistradaDuasVezesFicaUmaSoComCadaNotaUmaVez()
        Dim lic = NovoLicenciado(), cliente = NovoCliente("SP")
        Dim venda = NovaNota(lic, "103", cliente)
        ' A second item of the same invoice that the closing groups apart: the invoice fills two rows.
        Sql("INSERT INTO invoice_item (invoice_id, amount, unitvalue, discount, ipi, icmss, suframavalue, sim_valor_base, sim_royalties, sim_royalties_marketing, sim_royalties_adc, type_id, cfopcode, nao_rateia_mkt) " &
            "SELECT invoice_id, 1, 100, 0, 0, 0, 0, 100, 5, 0, 0, type_id, cfopcode, 'True' FROM invoice_item WHERE invoice_id=@p0", venda)
        ' Both forms are opened on the same month before either registers. The second registration
        ' is then refused with the "Já existe uma prévia registrada" message instead of adding a
        ' copy.
        Using respostas As New Respostas, primeira = AbrirMes(lic), segunda = AbrirMes(lic)
            Assert.Equal(2, primeira.dtgVendas.RowCount)
            primeira.btnRegistrarPrevia.PerformClick()
            segunda.btnRegistrarPrevia.PerformClick()
            Assert.Contains(respostas.Textos, Function(t) t.Contains("Já existe uma prévia registrada"))
        End Using
        ' Only one preview remains, and the invoice appears once in it even though it fills two
        ' rows of the sales grid.
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM fechamento_previa WHERE licensed_id=@p0", lic))
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM fechamento_previa_notas WHERE licensed_id=@p0", lic))
    End Sub

    <Fact>
    Public Sub ConfirmarGravaOFechamentoPrendeAsNotasECalculaAsComissoes()
        Dim lic = NovoLicenciado(), cliente = NovoCliente("SP")
        Dim venda = NovaNota(lic, "104", cliente)
        Dim devolucao = NovaNota(lic, "204", cliente, "104")
        Dim comissionado = NovoComissionado(lic, 10, 20, "")
        ' FecharMes runs the whole path: a preview, then the save that writes
        ' fechamento_licenciado.
        FecharMes(lic)
        Dim id = Sql("SELECT id FROM fechamento_licenciado WHERE licensed_id=@p0 AND mes_fechamento=@p1", lic, Mes)
        ' The balance is the sale's 50 less the return's 25.
        Assert.Equal(25D, Sql("SELECT royalties_saldo FROM fechamento_licenciado WHERE id=@p0", id))
        Assert.Equal(id, Sql("SELECT fechamento_id FROM invoice WHERE id=@p0", venda))
        Assert.Equal(id, Sql("SELECT fechamento_id FROM invoice WHERE id=@p0", devolucao))
        ' 25 of royalties, less 20 %, at 10 %.
        Assert.Equal(2D, Sql("SELECT valor_comissao FROM fechamento_licenciado_comissoes WHERE fechamento_id=@p0 AND comissionado_id=@p1", id, comissionado))
        ' Pending closings are reloaded by hand; a closed month must drop the licensee from the
        ' list.
        Forms.frmFechamentoPendente.carregaFechamentosPedentes()
        Assert.DoesNotContain(Forms.frmFechamentoPendente.dtgDados.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells("cLicenciado").Tag) = lic)
    End Sub

    <Fact>
    Public Sub MinimoGarantidoNaoAtingidoGuardaOQueFaltouAosRoyalties()
        Dim lic = NovoLicenciado(), cliente = NovoCliente("SP")
        NovaNota(lic, "105", cliente)
        ' The minimum covers exactly the closed month, from its first to its last day.
        Sql("INSERT INTO licensed_minimo_garantido (licensed_id, data_inicial, data_final, royalties_anual) VALUES (@p0, @p1, @p2, 1000)", lic, Mes, Ultis.lastDayOfMonth(Mes))
        FecharMes(lic)
        ' A minimum of 1000 against 50 of royalties.
        Assert.Equal(950D, Sql("SELECT saldo_minimo_obrigatorio FROM fechamento_licenciado WHERE licensed_id=@p0", lic))
    End Sub

    <Fact>
    Public Sub ComissoesSomamOsRoyaltiesDoFechamentoDentroDosLimitesDeCadaRegra()
        Dim lic = NovoLicenciado(), sp = NovoCliente("SP"), rj = NovoCliente("RJ")
        Dim id = NovoFechamento(lic, 140)
        NotaVendaFechada(id, lic, "1", sp, 1000, 100)
        NotaVendaFechada(id, lic, "2", rj, 600, 60)
        NotaDevolucaoFechada(id, lic, "3", sp, 200, 20, "")
        NotaDevolucaoFechada(id, lic, "4", rj, 300, 30, "Devolução fora Do prazo")
        Dim todos = NovoComissionado(lic, 10, 20, "")
        Dim soSP = NovoComissionado(lic, 5, 0, "SP")
        ' Called twice on purpose. The row count below is 2, one per agent, so a second
        ' calculation replaces the rows instead of adding more.
        calculaComissoes(id, lic, Mes)
        calculaComissoes(id, lic, Mes)
        ' comissao reads one field of the commission row of a given agent in this closing.
        Dim comissao = Function(c As Integer, campo As String) Sql("SELECT " & campo & " FROM fechamento_licenciado_comissoes WHERE fechamento_id=@p0 AND comissionado_id=@p1", id, c)
        ' 100 + 60 - 20 (the late return stays out), less 20 %, at 10 %.
        Assert.Equal(140D, comissao(todos, "royalties"))
        Assert.Equal(11.2D, comissao(todos, "valor_comissao"))
        ' São Paulo only: 100 - 20, at 5 %.
        Assert.Equal(80D, comissao(soSP, "royalties"))
        Assert.Equal(4D, comissao(soSP, "valor_comissao"))
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM fechamento_licenciado_comissoes WHERE fechamento_id=@p0", id))
    End Sub

    <Fact>
    Public Sub MesSemVendasNaoDaComissao()
        Dim lic = NovoLicenciado(), sp = NovoCliente("SP")
        ' The month has only a return, so the balance is −20.
        Dim id = NovoFechamento(lic, -20)
        NotaDevolucaoFechada(id, lic, "6", sp, 200, 20, "")
        Dim comissionado = NovoComissionado(lic, 10, 0, "")
        calculaComissoes(id, lic, Mes)
        ' Negative royalties are kept as the base, but the commission is 0, not −2.
        Assert.Equal(-20D, Sql("SELECT royalties FROM fechamento_licenciado_comissoes WHERE fechamento_id=@p0 AND comissionado_id=@p1", id, comissionado))
        Assert.Equal(0D, Sql("SELECT valor_comissao FROM fechamento_licenciado_comissoes WHERE fechamento_id=@p0 AND comissionado_id=@p1", id, comissionado))
    End Sub

    <Fact>
    Public Sub ConsultaComissoesRecalculaAsComissoesParaOAdministrador()
        Dim lic = NovoLicenciado(), sp = NovoCliente("SP")
        Dim id = NovoFechamento(lic, 100)
        NotaVendaFechada(id, lic, "11", sp, 1000, 100)
        Dim comissionado = NovoComissionado(lic, 10, 0, "")
        calculaComissoes(id, lic, Mes)
        ' The rule is raised to 20 % after the first calculation; only a recalculation can change
        ' the stored value.
        Sql("UPDATE comissionados_comissoes SET perc_comissao=20 WHERE comissionado_id=@p0", comissionado)
        Using respostas As New Respostas
            Dim frm = AbrirPeloMenu(Of frmConsultaComissoes)(Function(m) m.ConsultaComissõesToolStripMenuItem)
            ' The licensee is picked in the combo by the id held in each MeuItemData's Valor.
            frm.cbxLicenciado.SelectedItem = frm.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) CInt(i.Valor) = lic)
            frm.dtpInicial.Value = Mes
            frm.dtpFinal.Value = Mes
            frm.btnConsultar.PerformClick()
            ' The administrator's recalculation should answer "Concluído" and store 100 × 20 % =
            ' 20.
            frm.btnRecalcularComissoes.PerformClick()
            Assert.Contains("Concluído", respostas.Textos)
        End Using
        Assert.Equal(20D, Sql("SELECT valor_comissao FROM fechamento_licenciado_comissoes WHERE fechamento_id=@p0 AND comissionado_id=@p1", id, comissionado))
    End Sub

    <Fact>
    Public Sub RelatorioMostraOFechamentoGuardadoECalculaAsComissoes()
        Dim lic = NovoLicenciado(), sp = NovoCliente("SP")
        Dim id = NovoFechamento(lic, 140)
        NotaVendaFechada(id, lic, "7", sp, 1000, 100)
        NotaVendaFechada(id, lic, "8", sp, 600, 60)
        NotaDevolucaoFechada(id, lic, "9", sp, 200, 20, "")
        ' An increase of 10 is added to the month, so the report's total becomes 140 + 10 = 150.
        Sql("INSERT INTO fechamento_ajuste (licensed_id, mes_fechamento, tipo, valor) VALUES (@p0, @p1, 'A', 10)", lic, Mes)
        Dim comissionado = NovoComissionado(lic, 10, 0, "")
        Using respostas As New Respostas, frm As New frmFechamentoRelatorio With {.idLicenciado = lic, .dataMes = Mes}
            frm.Show()
            Assert.Equal(2, frm.dtgVendas.RowCount)
            Assert.Equal(1, frm.dtgDevolucao.RowCount)
            ' Row 3 of the summary grid shows the stored balance of 140, that is 100 + 60 − 20.
            Assert.Equal(140D, frm.dtgResumo("royaltiesSaldo", 3).Value)
            Assert.Equal(Format(150, "N2"), frm.lblTotal.Text)
            frm.btnCalculaComissoes.PerformClick()
            ' The report is written to RelatorioFechamento.xlsx in the temporary folder, which is
            ' opened below.
            frm.btnGerarRelatorio.PerformClick()
        End Using
        Using livro As New XLWorkbook(IO.Path.Combine(IO.Path.GetTempPath(), "RelatorioFechamento.xlsx"))
            Assert.EndsWith("Total de Royalties: " & Format(150, "N2"), livro.Worksheet(1).Cell(1, 1).GetString())
        End Using
        ' The commission base is the notes' 140, without the adjustment: 140 × 10 % = 14.
        Assert.Equal(14D, Sql("SELECT valor_comissao FROM fechamento_licenciado_comissoes WHERE fechamento_id=@p0 AND comissionado_id=@p1", id, comissionado))
    End Sub

    <Fact>
    Public Sub AjusteFinanceiroEntraNoTotalDoMes()
        Dim lic = NovoLicenciado(), cliente = NovoCliente("SP")
        NovaNota(lic, "110", cliente)
        Using respostas As New Respostas, frm = AbrirMes(lic)
            ' A click on the add-increase column of the first row opens frmAjusteFinanceiro,
            ' reached through Forms.
            Clicar(frm.dtgAjusteFinanceiro, frm.incluirAcrescimo.Index, 0)
            Forms.frmAjusteFinanceiro.txtValor.Text = "100"
            Forms.frmAjusteFinanceiro.btnSalvar.PerformClick()
            ' The month total becomes the sale's 50 royalties plus the new increase of 100.
            Assert.Equal(Format(150, "N2"), frm.lblTotal.Text)
        End Using
        Assert.Equal(100D, Sql("SELECT valor FROM fechamento_ajuste WHERE licensed_id=@p0 AND mes_fechamento=@p1 AND tipo='A'", lic, Mes))
    End Sub

    <Fact>
    Public Sub ConsultaSaldosListaOsCreditosDosClientesDoLicenciado()
        Dim lic = NovoLicenciado(), cliente = NovoCliente("SP")
        ' A credit of 37.5 for one client of the licensee, which the query must list as its only
        ' row.
        Sql("INSERT INTO fechamento_saldo (licensed_id, inscription, saldo) VALUES (@p0, @p1, 37.5)", lic, cliente)
        Using msgs As New Mensagens
            Dim saldos = AbrirPeloMenu(Of frmFechamentoSaldo)(Function(m) m.ConsultaSaldosToolStripMenuItem2)
            saldos.cbxLicenciado.SelectedItem = saldos.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) CInt(i.Valor) = lic)
            saldos.btnConsultar.PerformClick()
            Assert.Equal(1, saldos.dtgDados.RowCount)
            Assert.Equal(cliente, saldos.dtgDados("cCnpj", 0).Value)
            Assert.Equal(37.5D, saldos.dtgDados("cSaldo", 0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub FechamentoManualSalvaOsTotaisERecalculaAsComissoes()
        Dim lic = NovoLicenciado()
        ' A manual closing already stored with 50 of royalties, which the form must show when
        ' opened.
        Sql("INSERT INTO fechamento_licenciado_manual (licensed_id, mes_fechamento, valor_faturado, valor_devolucao, royalties) VALUES (@p0, @p1, 1000, 0, 50)", lic, Mes)
        Dim comissionado = NovoComissionado(lic, 10, 0, "SP")
        Using respostas As New Respostas, frm As New frmFechamentoLicenciadoManual With {.licensed_id_externo = lic, .dataFechamento = Mes}
            frm.Show()
            Assert.Equal(Format(50, "N2"), frm.txtRoyalties.Text)
            frm.txtRoyalties.Text = "300"
            frm.btnSalvar.PerformClick()
        End Using
        Assert.Equal(300D, Sql("SELECT royalties FROM fechamento_licenciado_manual WHERE licensed_id=@p0", lic))
        ' The commission is recalculated on saving, from the new 300: 300 × 10 % = 30.
        Assert.Equal(30D, Sql("SELECT valor_comissao FROM fechamento_licenciado_comissoes_manual WHERE licensed_id=@p0 AND comissionado_id=@p1", lic, comissionado))
    End Sub

    <Fact>
    Public Sub CadastroComissoesGravaOComissionadoESuasRegras()
        Dim lic = NovoLicenciado()
        Dim nome = "Comissionado " & Guid.NewGuid.ToString("N").Substring(0, 10)
        Using respostas As New Respostas
            Dim lista = AbrirPeloMenu(Of frmComissoes)(Function(m) m.ComissõesToolStripMenuItem2)
            lista.btnNovo.PerformClick()
            Dim frm = Forms.frmCadastrarComissoes
            frm.txtNome.Text = nome
            frm.txtCpfCnpj.Text = "98765432100"
            frm.cbxLicenciado.SelectedItem = frm.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) CInt(i.Valor) = lic)
            frm.btnIncluirRegra.PerformClick()
            ' Typed into the new row's cell, as the user does.
            frm.dtgRegras.CurrentCell = frm.dtgRegras(frm.cPercComissao.Index, 0)
            frm.dtgRegras.BeginEdit(True)
            ' The comma is the decimal separator the form parses, so "7,5" is saved as 7.5.
            frm.dtgRegras.EditingControl.Text = "7,5"
            frm.dtgRegras(frm.cEstados.Index, 0).Value = "sp, rj"
            frm.btnSalvar.PerformClick()
            frm.Close()
            Assert.Contains(lista.dtgDados.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells(lista.nome.Index).Value = nome)
        End Using
        Assert.Equal(7.5D, Sql("SELECT cc.perc_comissao FROM comissionados_comissoes cc JOIN comissionados c ON c.id=cc.comissionado_id WHERE c.name=@p0 AND cc.licensed_id=@p1", nome, lic))
        ' The states typed in lower case are saved in upper case, with the separator kept as ", ".
        Assert.Equal("SP, RJ", Sql("SELECT cc.estados FROM comissionados_comissoes cc JOIN comissionados c ON c.id=cc.comissionado_id WHERE c.name=@p0", nome))
    End Sub

    <Fact>
    Public Sub TaxaDeAdesaoNovaApareceNaLista()
        Dim lic = NovoLicenciado()
        Using respostas As New Respostas
            Dim lista = AbrirPeloMenu(Of frmTaxaDeAdesao)(Function(m) m.TaxaDeAdesãoToolStripMenuItem)
            lista.btnNovo.PerformClick()
            Dim frm = Forms.frmCadastrarTaxaAdesao
            frm.cbxLicenciado.SelectedItem = frm.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) CInt(i.Valor) = lic)
            frm.dtpInicial.Value = Mes
            frm.dtpFinal.Value = Mes.AddYears(1)
            frm.txtValorTotal.Text = "1200"
            frm.txtParcelas.Text = "12"
            frm.btnSalvar.PerformClick()
            Dim linha = lista.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(lista.cLicenciado.Index).Tag) = lic)
            ' The instalment value shown is the total divided by the count: 1200 / 12 = 100.
            Assert.Equal(100D, linha.Cells(lista.cValorParcela.Index).Value)
        End Using
    End Sub

    <Fact>
    Public Sub MinimosGarantidosListaOLicenciadoEAbreSeuCadastro()
        Dim lic = NovoLicenciado()
        Using respostas As New Respostas
            Dim lista = AbrirPeloMenu(Of frmMinimoGarantido)(Function(m) m.MínimosGaraantidosToolStripMenuItem)
            Dim linha = lista.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("cLicenciado").Tag) = lic)
            ' Double-clicking the licensee's row opens its minimum-guarantee registration through
            ' Forms.
            Clicar(lista.dtgDados, 0, linha.Index, duplo:=True)
            Dim frm = Forms.frmCadastrarMinimoGarantido
            frm.dtpInicial.Value = Mes
            frm.dtpFinal.Value = Ultis.lastDayOfMonth(Mes)
            frm.txtRoyaltiesAnual.Text = "1200"
            frm.btnSalvar.PerformClick()
            frm.Close()
            linha = lista.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("cLicenciado").Tag) = lic)
            ' After saving, the list shows one period with the annual royalties of 1200.
            Assert.Equal(1, linha.Cells("cPeriodos").Value)
            Assert.Equal(1200D, linha.Cells("cRoyalties").Value)
        End Using
    End Sub

    <Fact>
    Public Sub FechamentoCobPreencheOModeloComAsReferenciasDoMes()
        Dim lic = NovoLicenciado(), cliente = NovoCliente("SP")
        ' A 13-character product code joins the invoice item to the product, whose reference
        ' REF-COB is searched for in the spreadsheet.
        Dim ean = Guid.NewGuid.ToString("N").Substring(0, 13)
        Sql("INSERT INTO product (ean, reference, description) VALUES (@p0, 'REF-COB', 'Produto COB')", ean)
        Dim nota = NovaNota(lic, "120", cliente)
        ' The item gets 20 of additional royalties at 2 % and 40 of final COB at 4 %; these are
        ' the values expected in columns 12 and 15.
        Sql("UPDATE invoice_item SET producteanonclient=@p1, sim_perc_royalties_adc=2, sim_royalties_adc=20, sim_perc_cob_final=4, sim_valor_cob_final=40 WHERE invoice_id=@p0", nota, ean)
        Dim id = NovoFechamento(lic, 50)
        ' The invoice is tied to the stored closing by hand, and the closing's sale row of the
        ' same number follows.
        Sql("UPDATE invoice SET fechamento_id=@p0 WHERE id=@p1", id, nota)
        Sql("INSERT INTO fechamento_notas_venda (fechamento_id, licensed_id, mes_fechamento, number, serie, date, inscription) VALUES (@p0, @p1, @p2, '120', '1', @p3, @p4)",
            id, lic, Mes, Mes.AddDays(4), cliente)
        ' The program reads the template from its own folder, which under the test runner is the runner's.
        Dim modelo = IO.Path.Combine(Application.StartupPath, "COB.xlsx")
        IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(FechamentosTests).Assembly.Location), "COB.xlsx"), modelo, True)
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "COB.xlsx")
        ' Any earlier output is deleted, so the workbook opened below can only be the one this
        ' click generated.
        IO.File.Delete(arquivo)
        Using msgs As New Mensagens
            Dim cob = AbrirPeloMenu(Of frmFechamentoCob)(Function(m) m.FechamentoCOBToolStripMenuItem)
            cob.cbxLicenciado.SelectedItem = cob.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) CInt(i.Valor) = lic)
            cob.dtpInicial.Value = Mes
            cob.dtpFinal.Value = Mes
            cob.btnGerarRelatorio.PerformClick()
        End Using
        Using livro As New XLWorkbook(arquivo)
            Dim planilha = livro.Worksheet("Analítico")
            ' Cell 4,14 shows the chosen period as start and end months joined by " - ".
            Assert.Equal(Format(Mes, "MM/yyyy") & " - " & Format(Mes, "MM/yyyy"), planilha.Cell(4, 14).GetString())
            Dim detalhe = planilha.CellsUsed(Function(c) c.GetString() = "REF-COB").Single()
            ' The template's blank row below the column titles is the one removed, not the titles.
            Assert.Equal("Referência", planilha.Cell(detalhe.Address.RowNumber - 1, detalhe.Address.ColumnNumber).GetString())
            Assert.Equal(20.0, planilha.Cell(detalhe.Address.RowNumber, 12).GetDouble())
            Assert.Equal(40.0, planilha.Cell(detalhe.Address.RowNumber, 15).GetDouble())
        End Using
    End Sub
End Class
