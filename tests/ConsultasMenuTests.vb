Imports ClosedXML.Excel
Imports SIM_Galrovio

''' <summary>
''' The menu's lists on frmConsultaTabela (agents, price tables, open invoices to recalculate,
''' pending XMLs, approved SKUs, franchise representation and commissions, the closings and what
''' they stored), the minimum-price analysis and the price-table spreadsheet import, each opened
''' through its item and driven against rows the test inserts.
''' </summary>
Public Class ConsultasMenuTests
    Implements IDisposable

    ''' <summary>
    ''' Holds the first day of the previous month, computed once for the class. It serves as every
    ''' closing's month and as the start of the filtered periods.
    ''' </summary>
    Private Shared ReadOnly Mes As Date = Ultis.firstDayOfMonth(Today.AddMonths(-1))

    ''' <summary>
    ''' Inserts an active, oficial licensee whose name carries ten digits from Digitos, and returns
    ''' its id. The cnpj is passed through as given.
    ''' </summary>
    Private Shared Function NovoLicenciado(Optional cnpj As String = Nothing) As Integer
        Return CInt(Sql("INSERT INTO licensed (name, cnpj, active, oficial) VALUES (@p0, @p1, TRUE, TRUE) RETURNING id", "Licenciado Consulta " & Digitos(10), cnpj))
    End Function

    ''' <summary>
    ''' Creates a product for the licensee with an integrationid prefixed "INT-" plus Unico(). It
    ''' returns that integrationid, which NovaVenda and the price-table items use to find the
    ''' product.
    ''' </summary>
    Private Shared Function NovoProduto(licenciado As Integer, referencia As String) As String
        Dim integracao = "INT-" & Unico()
        Sql("INSERT INTO product (licensed_id, reference, description, ean, integrationid) VALUES (@p0, @p1, 'Camiseta Consulta', @p2, @p3)", licenciado, referencia, "789" & Digitos(10), integracao)
        Return integracao
    End Function

    ''' <summary>
    ''' Creates a note type that charges royalties, named after the movement plus Unico(), and
    ''' returns its id.
    ''' </summary>
    Private Shared Function NovoTipo(movimento As String) As Integer
        Return CInt(Sql("INSERT INTO sim_tipo_nota (sim_tipo, sim_tipo_movimento, sim_cobra_royalties) VALUES (@p0, @p1, TRUE) RETURNING id", movimento & " " & Unico(), movimento))
    End Function

    ''' <summary>An invoice of one item of the product (by integrationid) to the client; returns the item's id.</summary>
    Private Shared Function NovaVenda(licenciado As Integer, cliente As String, integracao As String, data As Date, qtde As Decimal, unitario As Decimal, percRoyalties As Decimal,
                                      Optional fechamento As Object = Nothing) As Integer
        ' Inserts a non-cancelled invoice with a nine-digit number from Digitos and serie '1'. A
        ' fechamento id passed here ties the invoice to that closing, which the recalculation test
        ' uses to tell closed sales from open ones.
        Dim nota = Sql("INSERT INTO invoice (licensed_id, number, serie, date, clientinscriptiononclient, cancelled, fechamento_id) VALUES (@p0, @p1, '1', @p2, @p3, FALSE, @p4) RETURNING id",
                       licenciado, Digitos(9), data, cliente, fechamento)
        ' The item's base is computed in SQL as amount times unit value, so 2 x 50 gives 100.
        ' Royalties start at 0, so a later recalculation shows up as a change. Each item gets its
        ' own new SAIDA type, and its product id comes from a lookup by integrationid.
        Return CInt(Sql("INSERT INTO invoice_item (invoice_id, product_id, amount, unitvalue, discount, sim_perc_royalties, sim_valor_base, sim_royalties, sim_royalties_marketing, type_id)" &
                        " VALUES (@p0, (SELECT id FROM product WHERE integrationid=@p1), @p2, @p3, 0, @p4, @p2 * @p3, 0, 0, @p5) RETURNING id",
                        nota, integracao, qtde, unitario, percRoyalties, NovoTipo("SAIDA")))
    End Function

    ''' <summary>
    ''' The id is one past the current maximum, or 1 on an empty table. The amounts are fixed (1000
    ''' billed, 100 returned, 45 royalties, marketing 30 split 12/9/9) and are the numbers the
    ''' closing and apportionment tests assert.
    ''' </summary>
    Private Shared Function NovoFechamento(licenciado As Integer, Optional notaFiscal As String = Nothing) As Integer
        Return CInt(Sql("INSERT INTO fechamento_licenciado (id, licensed_id, mes_fechamento, valor_faturado, valor_devolucao, royalties_saldo, nota_fiscal, valor_marketing, valor_marketing_nao_emitido," &
                        " valor_marketing_trade, valor_marketing_midia, valor_marketing_franquias) SELECT COALESCE(MAX(id), 0) + 1, @p0, @p1, 1000, 100, 45, @p2, 30, 0, 12, 9, 9 FROM fechamento_licenciado RETURNING id",
                        licenciado, Mes, notaFiscal))
    End Function

    ''' <summary>Opens the item's list, picks the licensee (when the list filters by it) and the period, and consults.</summary>
    Private Shared Function Consultar(Of T As Form)(item As Func(Of frmMenu, ToolStripMenuItem), licenciado As Integer, Optional inicio As Date = Nothing, Optional fim As Date = Nothing) As T
        Dim tela = AbrirPeloMenu(Of T)(item)
        Filtrar(tela, licenciado, inicio, fim)
        Return tela
    End Function

    Private Shared Sub Filtrar(tela As Form, licenciado As Integer, Optional inicio As Date = Nothing, Optional fim As Date = Nothing)
        ' Controls.Find searches nested containers. Indexing (0) throws when the form lacks the
        ' control, so every form passed here needs cbxLicenciado and btnConsultar, plus the date
        ' pickers whenever dates are given.
        Dim combo = DirectCast(tela.Controls.Find("cbxLicenciado", True)(0), ComboBox)
        ' Values are compared as strings, so the match works whatever type Valor holds. When no
        ' item matches, SingleOrDefault returns Nothing and the selection is cleared.
        combo.SelectedItem = combo.Items.OfType(Of MeuItemData).SingleOrDefault(Function(i) CStr(i.Valor) = CStr(licenciado))
        ' An omitted Date is Nothing, that is Date.MinValue, so the pickers keep the form's own
        ' defaults unless a date is given.
        If inicio <> Nothing Then DirectCast(tela.Controls.Find("dtpInicial", True)(0), DateTimePicker).Value = inicio
        If fim <> Nothing Then DirectCast(tela.Controls.Find("dtpFinal", True)(0), DateTimePicker).Value = fim
        DirectCast(tela.Controls.Find("btnConsultar", True)(0), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Reads a cell by column name and converts it with CDec, which fails on an empty or DBNull
    ''' cell.
    ''' </summary>
    Private Shared Function Valor(grade As DataGridView, coluna As String, Optional linha As Integer = 0) As Decimal
        Return CDec(grade(coluna, linha).Value)
    End Function

    ''' <summary>
    ''' xUnit disposes the instance after each test. Forms other than the menu and login are
    ''' disposed, and ToList takes a snapshot first because disposing a form changes OpenForms.
    ''' Clearing the tabs means the next test's SelectedTab can only be its own form.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each frm In Application.OpenForms.Cast(Of Form).Where(Function(f) TypeOf f IsNot frmMenu AndAlso TypeOf f IsNot frmLogin).ToList()
            frm.Dispose()
        Next
        Menu().tbcGuias.TabPages.Clear()
    End Sub

    <Fact>
    Public Sub RepresentantesListaOAgenteAbreOEditorEONovoSalvoApareceNaLista()
        Dim nome = "REPRESENTANTE " & Unico()
        Dim cnpj = NovaInscricao()
        ' The agent id is MAX+1, and the editor is later expected to propose id + 1. That holds
        ' only if no other agent is inserted meanwhile.
        Dim id = CInt(Sql("INSERT INTO agent (id, corporatename, inscription, city, state, active) SELECT COALESCE(MAX(id), 0) + 1, @p0, @p1, 'Blumenau', 'SC', TRUE FROM agent RETURNING id", nome, cnpj))
        Dim lista = AbrirPeloMenu(Of frmConsultaTabela)(Function(m) m.RepresentantesToolStripMenuItem)
        Assert.False(lista.cbxLicenciado.Visible)
        ' The grid also lists other agents, so the row is found by its Código. IndexOf returns -1
        ' when the id is absent, which makes the following cell read fail.
        Dim linha = Array.IndexOf(Coluna(lista.dtgDados, "Código"), CStr(id))
        Assert.Equal({nome, cnpj, "SIM"}, {lista.dtgDados("Razão Social", linha).Value, lista.dtgDados("CNPJ/CPF", linha).Value, lista.dtgDados("Ativo", linha).Value})
        Clicar(lista.dtgDados, 0, linha, duplo:=True)
        Assert.Equal(nome, Forms.frmCadastrarRepresentantes.txtRazaoSocial.Text)
        Forms.frmCadastrarRepresentantes.Close()

        Dim novo = "NOVO REPRESENTANTE " & Unico()
        lista.btnNovo.PerformClick()
        Dim editor = Forms.frmCadastrarRepresentantes
        ' A new editor shows the next free id, one past the agent inserted above.
        Assert.Equal(CStr(id + 1), editor.lblId.Text)
        editor.txtRazaoSocial.Text = novo
        ' The punctuated CNPJ is typed here, and the check at the end expects it stored as digits
        ' only.
        editor.txtCnpjCpf.Text = "11.222.333/0001-81"
        Using r As New Respostas
            editor.btnSalvar.PerformClick()
            Assert.Contains("Representante Cadastrado com Sucesso.", r.Textos)
        End Using
        ' The list must already contain the saved agent without a new consult.
        Assert.Equal(novo, lista.dtgDados("Razão Social", Array.IndexOf(Coluna(lista.dtgDados, "Código"), CStr(id + 1))).Value)
        Assert.Equal("11222333000181", Sql("SELECT inscription FROM agent WHERE id=@p0", id + 1))
    End Sub

    <Fact>
    Public Sub TabelasDePrecoListamPorTabelaEPorReferenciaEAbremATabela()
        ' semTabela has no price table. It proves that the table list filters by licensee.
        Dim lic = NovoLicenciado(), semTabela = NovoLicenciado(), referencia = "REF-" & Unico(), nome = "TABELA " & Unico()
        Dim tabela = CInt(Sql("INSERT INTO sim_tabela_preco (id, licensed_id, sim_nome, sim_descricao, sim_active, sim_data_inicial, sim_data_final) SELECT COALESCE(MAX(id), 0) + 1, @p0, @p1, 'Tabela da consulta', TRUE, @p2, @p3 FROM sim_tabela_preco RETURNING id",
                              lic, nome, Mes, Mes.AddYears(1)))
        ' Two products share one reference, priced 100/80 and 120/90. Each item's id is copied
        ' from its product's id.
        For Each precos In {({100D, 80D}), ({120D, 90D})}
            Sql("INSERT INTO sim_tabela_preco_itens (id, sim_tabela_id, sim_product_integrationid, sim_preco, sim_preco_franquia, sim_active) SELECT id, @p0, @p1, @p2, @p3, TRUE FROM product WHERE integrationid=@p1",
                tabela, NovoProduto(lic, referencia), precos(0), precos(1))
        Next
        Dim porReferencia = Consultar(Of frmConsultaTabela)(Function(m) m.ReferênciaToolStripMenuItem, lic)
        Assert.Equal({referencia}, Coluna(porReferencia.dtgDados, "Referência"))
        ' Grouped by reference: two EANs, with prices 100 and 80, the lower value of each pair.
        Assert.Equal({2D, 100D, 80D}, {Valor(porReferencia.dtgDados, "EANs"), Valor(porReferencia.dtgDados, "Preço"), Valor(porReferencia.dtgDados, "Preço Franquia")})

        Dim tabelas = Consultar(Of frmConsultaTabela)(Function(m) m.EANToolStripMenuItem, semTabela)
        Assert.Equal(0, tabelas.dtgDados.RowCount)
        ' The same form is filtered again, now to the licensee that owns the table.
        Filtrar(tabelas, lic)
        Assert.Equal({nome}, Coluna(tabelas.dtgDados, "Nome"))
        Assert.Equal(2D, Valor(tabelas.dtgDados, "Itens"))
        Clicar(tabelas.dtgDados, 0, 0, duplo:=True)
        Assert.Equal(tabela, Forms.frmCadastrarTabelaPreco.tabelaID)
        ' The editor opens inside the menu, as the first control of the selected tab page.
        Assert.Same(Forms.frmCadastrarTabelaPreco, Menu.tbcGuias.SelectedTab.Controls(0))
        Assert.Equal(2, Forms.frmCadastrarTabelaPreco.dtgDados.RowCount)
    End Sub

    <Fact>
    Public Sub RecalcularRoyaltiesRecalculaOsItensDasNotasAbertasDoLicenciado()
        Dim lic = NovoLicenciado(), integracao = NovoProduto(lic, "REF-" & Unico())
        ' The open sale is 2 x 50, a base of 100 at 10%. The closed sale is 3 x 50 and is attached
        ' to a new closing.
        Dim aberto = NovaVenda(lic, Digitos(14), integracao, Today, 2, 50, 10)
        Dim fechado = NovaVenda(lic, Digitos(14), integracao, Today, 3, 50, 10, NovoFechamento(lic))
        Dim tela = Consultar(Of frmConsultaTabela)(Function(m) m.RecalcularRoyaltiesToolStripMenuItem, lic, Today, Today)
        ' Only the open sale is listed, with royalties still at the 0 that NovaVenda stores.
        Assert.Equal(1, tela.dtgDados.RowCount)
        Assert.Equal({100D, 0D}, {Valor(tela.dtgDados, "Base"), Valor(tela.dtgDados, "Royalties")})
        Using msgs As New Mensagens
            tela.btnAcao.PerformClick()
            Assert.Equal({"Concluído."}, msgs.Textos)
        End Using
        ' After the action, 10% of 100 gives 10, both in the grid and in the database. The closed
        ' sale's item keeps 0.
        Assert.Equal(10D, Valor(tela.dtgDados, "Royalties"))
        Assert.Equal(10D, CDec(Sql("SELECT sim_royalties FROM invoice_item WHERE id=@p0", aberto)))
        Assert.Equal(0D, CDec(Sql("SELECT sim_royalties FROM invoice_item WHERE id=@p0", fechado)))
    End Sub

    <Fact>
    Public Sub XmlsPendentesESkusAprovadosListamSoOsDoLicenciadoQueOFiltroPede()
        Dim cnpj = NovaInscricao(), lic = NovoLicenciado(cnpj)
        ' Both keys embed the licensee's CNPJ. Only the first has importado NULL, and only it must
        ' be listed.
        Dim pendente = "42" & "2501" & cnpj & "55001" & Digitos(10) & Digitos(9)
        Sql("INSERT INTO chaves_xml_grendene (chave, importado) VALUES (@p0, NULL), (@p1, TRUE)", pendente, "42" & "2501" & cnpj & "55001" & Digitos(10) & Digitos(9))
        Dim xmls = Consultar(Of frmConsultaTabela)(Function(m) m.XMLsPendentesToolStripMenuItem, lic)
        Assert.Equal({pendente}, Coluna(xmls.dtgDados, "Chave"))
        Assert.Equal(cnpj, xmls.dtgDados("CNPJ Emitente", 0).Value)

        Dim aprovado = "789" & Digitos(10)
        ' Three products: validated five days ago, validated forty days ago, and not validated.
        ' Only the first falls inside a 30-day window and is validated.
        For Each produto In {({aprovado, True, -5}), ({"789" & Digitos(10), True, -40}), ({"789" & Digitos(10), False, -5})}
            Sql("INSERT INTO product (licensed_id, ean, reference, description, validated, registrationdate) VALUES (@p0, @p1, 'REF-SKU', 'Produto SKU', @p2, @p3)",
                lic, produto(0), produto(1), Today.AddDays(CInt(produto(2))))
        Next
        Dim skus = Consultar(Of frmConsultaTabela)(Function(m) m.SKUsAprovadosUltimos30DiasToolStripMenuItem, lic)
        ' The window is fixed, so the period pickers are hidden.
        Assert.False(skus.dtpInicial.Visible)
        Assert.Equal({aprovado}, Coluna(skus.dtgDados, "EAN"))
    End Sub

    <Fact>
    Public Sub RepresentacaoProjecaoEComissoesDasFranquiasSomamAsVendasAsFranquias()
        Dim lic = NovoLicenciado(), franquia = NovaInscricao(), integracao = NovoProduto(lic, "REF-" & Unico())
        ' A 5% representation on billing, with terms wide enough to cover any test month.
        Sql("INSERT INTO licensed_representacao (licensed_id, comissao, tipo, prazo_inicial, prazo_final, ativo) VALUES (@p0, 5, 'Faturamento', '2000-01-01 00:00:00', '2100-12-31 00:00:00', TRUE)", lic)
        Sql("INSERT INTO client (inscription, corporatename, franquia_ativa, classification_id) VALUES (@p0, 'Franquia Projetada', TRUE, 6)", franquia)
        ' The franchise buys 2 x 100 and then 1 x 200 in the month, 400 in all. The 5 x 100 sale
        ' goes to another inscription and is left out, so the commission is 5% of 400 = 20.
        NovaVenda(lic, franquia, integracao, Mes, 2, 100, 10)
        NovaVenda(lic, franquia, integracao, Mes.AddDays(3), 1, 200, 10)
        NovaVenda(lic, Digitos(14), integracao, Mes, 5, 100, 10)
        Dim projecao = Consultar(Of frmConsultaTabela)(Function(m) m.RepresentaçãoProjeçãoToolStripMenuItem, lic, Mes, Ultis.lastDayOfMonth(Mes))
        Assert.Equal({"Franquia Projetada"}, Coluna(projecao.dtgDados, "Franquia"))
        Assert.Equal({400D, 5D, 20D}, {Valor(projecao.dtgDados, "Faturado"), Valor(projecao.dtgDados, "%"), Valor(projecao.dtgDados, "Comissão")})

        Dim nome = "Comissionado Projeção " & Unico()
        ' The commissioned person gets 10% plus a fixed 50. On the 20 of representation that gives
        ' 2 + 50 = 52.
        Sql("INSERT INTO comissionados_franquias (id, name, perc_comissao, valor_fixo, ativo) SELECT COALESCE(MAX(id), 0) + 1, @p0, 10, 50, TRUE FROM comissionados_franquias", nome)
        Dim comissoes = Consultar(Of frmConsultaTabela)(Function(m) m.tsiConsultaComissoesFranquia, lic, Mes, Ultis.lastDayOfMonth(Mes))
        Dim linha = Array.IndexOf(Coluna(comissoes.dtgDados, "Comissionado"), nome)
        Assert.Equal({20D, 52D}, {Valor(comissoes.dtgDados, "Representação", linha), Valor(comissoes.dtgDados, "Comissão", linha)})
    End Sub

    <Fact>
    Public Sub ConsultaFechamentosENotasEmitidasMostramANotaEAbremOFechamento()
        Dim lic = NovoLicenciado(), nota = Digitos(8)
        NovoFechamento(lic, nota)
        Dim fechamentos = Consultar(Of frmConsultaTabela)(Function(m) m.ConsultaFechamentosToolStripMenuItem, lic, Mes, Ultis.lastDayOfMonth(Mes))
        Assert.Equal({nota}, Coluna(fechamentos.dtgDados, "Nota Fiscal"))
        ' These are the fixed amounts NovoFechamento stores.
        Assert.Equal({1000D, 100D, 45D}, {Valor(fechamentos.dtgDados, "Faturado"), Valor(fechamentos.dtgDados, "Devolução"), Valor(fechamentos.dtgDados, "Royalties")})
        Using msgs As New Mensagens
            ' A double-click opens the closing report, loaded with the row's licensee and note
            ' number.
            Clicar(fechamentos.dtgDados, 0, 0, duplo:=True)
            Assert.True(Forms.frmFechamentoRelatorio.Visible)
            Assert.Equal(lic, Forms.frmFechamentoRelatorio.idLicenciado)
            Assert.Equal(nota, Forms.frmFechamentoRelatorio.txtNotaFiscal.Text)
            Forms.frmFechamentoRelatorio.Close()
        End Using

        ' The second licensee's closing has no note number, so neither Notas Emitidas list shows a
        ' row for it.
        Dim semNota = NovoLicenciado()
        NovoFechamento(semNota)
        ' Both menu items are checked against the same expectations.
        For Each item In New Func(Of frmMenu, ToolStripMenuItem)() {Function(m) m.NotasEmitidasToolStripMenuItem1, Function(m) m.NotasEmitidasToolStripMenuItem}
            Dim notas = Consultar(Of frmConsultaTabela)(item, lic, Mes, Ultis.lastDayOfMonth(Mes))
            Assert.Equal({nota}, Coluna(notas.dtgDados, "Nota Fiscal"))
            Filtrar(notas, semNota)
            Assert.Equal(0, notas.dtgDados.RowCount)
        Next
    End Sub

    <Fact>
    Public Sub ContaCorrenteRateioEResumoOrigemMostramOQueOFechamentoGravou()
        Dim lic = NovoLicenciado(), cliente = NovaInscricao(), fechamento = NovoFechamento(lic)
        ' The first row credits 7.5 on note 501, and the second debits 2.5 on note 502.
        Sql("INSERT INTO fechamento_credito (fechamento_id, licensed_id, mes_fechamento, inscription, nota, serie, nota_origem, serie_origem, credito, debito, media_royalties)" &
            " VALUES (@p0, @p1, @p2, @p3, '501', '1', '400', '1', 7.5, 0, 5), (@p0, @p1, @p2, @p3, '502', '1', '0', '0', 0, 2.5, 5)", fechamento, lic, Mes, cliente)
        Dim conta = Consultar(Of frmConsultaTabela)(Function(m) m.ConsultaContaCorrenteToolStripMenuItem2, lic, Mes, Ultis.lastDayOfMonth(Mes))
        ' Row order is not fixed, so notes are sorted and amounts summed across both rows.
        Assert.Equal({"501", "502"}, Coluna(conta.dtgDados, "Nota").OrderBy(Function(n) n))
        Assert.Equal(7.5D, Enumerable.Range(0, 2).Sum(Function(i) Valor(conta.dtgDados, "Crédito", i)))
        Assert.Equal(2.5D, Enumerable.Range(0, 2).Sum(Function(i) Valor(conta.dtgDados, "Débito", i)))

        Dim rateio = Consultar(Of frmConsultaTabela)(Function(m) m.ConsultaRateioMktToolStripMenuItem, lic, Mes, Ultis.lastDayOfMonth(Mes))
        ' These are the marketing figures NovoFechamento stores: 30 issued, split 12 trade, 9
        ' media, 9 franchises.
        Assert.Equal({30D, 12D, 9D, 9D}, {Valor(rateio.dtgDados, "Marketing Emitido"), Valor(rateio.dtgDados, "Trade"), Valor(rateio.dtgDados, "Mídia"), Valor(rateio.dtgDados, "Franquias")})

        ' One product belongs to the licensee and the other to a new licensee, so the summary
        ' splits the sales into own and third-party.
        Dim proprio = NovoProduto(lic, "REF-" & Unico()), terceiro = NovoProduto(NovoLicenciado(), "REF-" & Unico())
        NovaVenda(lic, cliente, proprio, Mes, 2, 50, 10, fechamento)
        NovaVenda(lic, cliente, proprio, Mes, 1, 30, 10, fechamento)
        NovaVenda(lic, cliente, terceiro, Mes, 4, 10, 10, fechamento)
        ' NovaVenda leaves royalties at 0. This sets them to a tenth of the base for every item of
        ' this closing.
        Sql("UPDATE invoice_item SET sim_royalties=sim_valor_base/10 WHERE invoice_id IN (SELECT id FROM invoice WHERE fechamento_id=@p0)", fechamento)
        Dim origem = Consultar(Of frmConsultaTabela)(Function(m) m.ConsultaResumoOrigemToolStripMenuItem, lic, Mes, Ultis.lastDayOfMonth(Mes))
        Assert.Equal({"PROPRIOS", "TERCEIROS"}, Coluna(origem.dtgDados, "Origem"))
        ' Own sales: two notes with a base of 2 x 50 + 1 x 30 = 130 and royalties of 13.
        ' Third-party: one note, 4 x 10 = 40, royalties 4.
        Assert.Equal({2D, 130D, 13D}, {Valor(origem.dtgDados, "Notas"), Valor(origem.dtgDados, "Base"), Valor(origem.dtgDados, "Royalties")})
        Assert.Equal({1D, 40D, 4D}, {Valor(origem.dtgDados, "Notas", 1), Valor(origem.dtgDados, "Base", 1), Valor(origem.dtgDados, "Royalties", 1)})
    End Sub

    <Fact>
    Public Sub AnalisePrecoMinimoMostraAVendaAbaixoDoMinimoComADiferencaEADiferencaDeRoyalties()
        Dim lic = NovoLicenciado(), referencia = "REF-" & Unico(), franquia = NovaInscricao(), multi = Digitos(14)
        ' The table runs from the month before Mes to the end of Mes, so it covers the analysed
        ' period.
        Dim tabela = CInt(Sql("INSERT INTO sim_tabela_preco (id, licensed_id, sim_nome, sim_active, sim_data_inicial, sim_data_final) SELECT COALESCE(MAX(id), 0) + 1, @p0, 'MINIMOS', TRUE, @p1, @p2 FROM sim_tabela_preco RETURNING id",
                              lic, Mes.AddMonths(-1), Ultis.lastDayOfMonth(Mes)))
        Dim itens As New List(Of String)
        For Each precos In {({100D, 80D}), ({120D, 90D})}
            itens.Add(NovoProduto(lic, referencia))
            Sql("INSERT INTO sim_tabela_preco_itens (id, sim_tabela_id, sim_product_integrationid, sim_preco, sim_preco_franquia, sim_active) SELECT id, @p0, @p1, @p2, @p3, TRUE FROM product WHERE integrationid=@p1", tabela, itens.Last, precos(0), precos(1))
        Next
        ' One client is inserted with classification 6 and the other with 1. The grid splits
        ' franchise from multi-brand sales along this difference.
        Sql("INSERT INTO client (inscription, corporatename, city, state, classification_id) VALUES (@p0, 'Franquia Abaixo', 'Blumenau', 'SC', 6), (@p1, 'Multimarca Abaixo', 'Joinville', 'SC', 1)", franquia, multi)
        NovaVenda(lic, franquia, itens(0), Mes, 5, 70, 8)
        NovaVenda(lic, franquia, itens(1), Mes, 1, 85, 8)
        NovaVenda(lic, multi, itens(1), Mes, 3, 90, 10)
        NovaVenda(lic, multi, itens(0), Mes, 2, 110, 10)

        Dim porReferencia = Consultar(Of frmAnalisePrecoMinimo)(Function(m) m.ReferênciaToolStripMenuItem1, lic, Mes, Ultis.lastDayOfMonth(Mes))
        Dim g = porReferencia.dtgDados, m0 = Format(Mes, "yyyyMM")
        Assert.Equal({referencia}, Coluna(g, "referencia"))
        ' Franchise: 5 x (80 - 70) = 50, at 8% 4; multi: 3 x (100 - 90) = 30, at 10% 3; 1 x 85 and 2 x 110 are not below.
        Assert.Equal({5D, 350D, 50D, 4D}, {Valor(g, "qtdeFranquia"), Valor(g, "valorFranquia"), Valor(g, "diferencaFranquia"), Valor(g, "diferencaRoyFranquia")})
        ' 270 is 3 x 90. 350, above, is 5 x 70.
        Assert.Equal({3D, 270D, 30D, 3D}, {Valor(g, "qtdeMulti"), Valor(g, "valorMulti"), Valor(g, "diferencaMulti"), Valor(g, "diferencaRoyMulti")})
        ' Month columns carry Mes as yyyyMM. The minimums are the lowest franchise and regular
        ' prices (80 and 100) and the highest regular price (120). The month difference is 50 + 30
        ' = 80, and its royalties 4 + 3 = 7.
        Assert.Equal({80D, 100D, 120D, 80D, 7D}, {Valor(g, "minFranquia" & m0), Valor(g, "minMulti" & m0), Valor(g, "maxMulti" & m0), Valor(g, "diferenca" & m0), Valor(g, "diferencaRoy" & m0)})

        Dim porCliente = Consultar(Of frmAnalisePrecoMinimo)(Function(m) m.ClienteToolStripMenuItem1, lic, Mes, Ultis.lastDayOfMonth(Mes))
        g = porCliente.dtgDados
        Assert.Equal({"Franquia Abaixo", "Multimarca Abaixo"}, Coluna(g, "cliente"))
        Assert.Equal({50D, 4D, 0D}, {Valor(g, "diferencaFranquia"), Valor(g, "diferencaRoyFranquia"), Valor(g, "diferencaMulti")})
        ' The second row is the multi-brand client. It carries the whole 30 difference and 3 of
        ' royalties, compared here as strings.
        Assert.Equal({"Joinville", "30", "3"}, {g("cidade", 1).Value, CStr(Valor(g, "diferencaMulti", 1)), CStr(Valor(g, "diferencaRoyMulti", 1))})
    End Sub

    <Fact>
    Public Sub ImportacaoExcelGravaOsItensDaPlanilhaQueAparecemNosItensPendentes()
        Dim lic = NovoLicenciado(), integracao = NovoProduto(lic, "REF-" & Unico())
        ' A unique name keeps runs from reusing one file.
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "tabela-" & Unico() & ".xlsx")
        Using livro As New XLWorkbook()
            Dim planilha = livro.AddWorksheet("Plan1")
            planilha.Cell(1, 1).Value = "IntegrationID"
            planilha.Cell(2, 1).Value = integracao
            ' Columns 2 to 8 hold c x 10 + 0.5, that is 20.5 through 80.5.
            For c = 2 To 8
                planilha.Cell(1, c).Value = "Preço " & c
                planilha.Cell(2, c).Value = c * 10 + 0.5
            Next
            livro.SaveAs(arquivo)
        End Using
        ' Reset before importing, so the tab the import opens is checked against a new form.
        Forms.frmItensPendentesTabelaPreco = Nothing
        Using r As New Respostas(arquivo)
            Menu.ImportaçãoEXCELToolStripMenuItem.PerformClick()
            Assert.Equal({"Itens importados: 1"}, r.Textos)
        End Using
        Dim pendentes = DirectCast(Menu.tbcGuias.SelectedTab.Controls(0), frmItensPendentesTabelaPreco)
        ' FindString matches the start of the item text. The trailing hyphen keeps id 12 from
        ' matching an item starting "123".
        pendentes.cbxLicenciado.SelectedIndex = pendentes.cbxLicenciado.FindString(lic & "-")
        Assert.Equal({integracao}, Coluna(pendentes.dtgDados, "integrationid"))
        ' preco, preco7 and precoEcom hold the values of sheet columns 2, 3 and 8.
        Assert.Equal({20.5D, 30.5D, 80.5D}, {CDec(pendentes.dtgDados("preco", 0).Value), CDec(pendentes.dtgDados("preco7", 0).Value), CDec(pendentes.dtgDados("precoEcom", 0).Value)})
    End Sub
End Class
