Imports SIM_Galrovio

''' <summary>
''' The menu's screens that no other test opens through their item: each is opened with the item's
''' PerformClick and its main job driven through its controls against rows the test inserts; then
''' Ctrl+Enter on Consulta Notas and the tabs' close cross.
''' </summary>
Public Class MenuTests
    ''' <summary>
    ''' The month before the current one, as Ultis.firstDayOfMonth gives it. Being Shared ReadOnly,
    ''' it is computed once for the class, so the commission test inserts its closing and queries
    ''' its range with the same date even if the run crosses a month boundary.
    ''' </summary>
    Private Shared ReadOnly Mes As Date = Ultis.firstDayOfMonth(Today.AddMonths(-1))

    ''' <summary>
    ''' Inserts an active, oficial licensee and returns its new id, which RETURNING hands back and
    ''' CInt turns into an Integer. The Digitos suffix keeps the name apart from other tests' rows,
    ''' and grandeMercado sets grande_mercado so the Grande Mercado screen picks up this licensee's
    ''' orders.
    ''' </summary>
    Private Shared Function NovoLicenciado(Optional grandeMercado As Boolean = False) As Integer
        Return CInt(Sql("INSERT INTO licensed (name, active, oficial, grande_mercado) VALUES (@p0, TRUE, TRUE, @p1) RETURNING id", "Licenciado Menu " & Digitos(10), grandeMercado))
    End Function

    ''' <summary>
    ''' Same pattern as NovoLicenciado: one active classification with a suffixed name, returning
    ''' its id so screens can be driven through Item.
    ''' </summary>
    Private Shared Function NovaClassificacao() As Integer
        Return CInt(Sql("INSERT INTO classification (name, active) VALUES (@p0, TRUE) RETURNING id", "Classe Menu " & Digitos(10)))
    End Function

    ''' <summary>An invoice of one item (2 × 50,00, base 100, royalties 5) of the given movement; returns its number.</summary>
    Private Shared Function NovaNota(licenciado As Integer, data As Date, Optional movimento As String = "SAIDA", Optional referencia As String = Nothing, Optional cfop As String = "5102") As String
        ' The one number ties all the rows together: it names the note type, builds the default
        ' reference and makes up the integrationid. It is also what the tests later look for in
        ' the grids' "numero" column.
        Dim numero = Digitos(9)
        ' Each invoice gets its own note type. sim_cobra_royalties is true only when the movement
        ' is "SAIDA", so an "ENTRADA" invoice comes from a type that does not charge royalties.
        ' Discounting is fixed to 'DEVOLVE' for both.
        Dim tipo = Sql("INSERT INTO sim_tipo_nota (sim_tipo, sim_tipo_movimento, sim_cobra_royalties, sim_desconta_royalties) VALUES (@p0, @p1, @p2, 'DEVOLVE') RETURNING id", movimento & " " & numero, movimento, movimento = "SAIDA")
        ' The EAN is "789" plus ten digits, thirteen characters in all. The reference defaults to
        ' "REF-" plus the number unless the caller passes one; the item query test passes its own
        ' so it can search by it.
        Dim produto = Sql("INSERT INTO product (ean, reference, description) VALUES (@p0, @p1, 'Camiseta Menu') RETURNING id", "789" & Digitos(10), If(referencia, "REF-" & numero))
        ' The invoice is created neither cancelled nor validated, with zero freight, and with a
        ' fourteen-digit client inscription. Its integrationid is "licensee:number", for example
        ' "12:123456789".
        Dim nota = Sql("INSERT INTO invoice (licensed_id, number, serie, date, clientinscriptiononclient, cancelled, validated, freightvalue, bonificacao_autorizada, integrationid) VALUES (@p0, @p1, '1', @p2, @p3, FALSE, FALSE, 0, FALSE, @p4) RETURNING id",
                       licenciado, numero, data, Digitos(14), licenciado & ":" & numero)
        ' Amount 2 at unit value 50, with zero discount and taxes, matches the stored base of 100;
        ' royalties are 5. type_id links the item to the movement type above, and the CFOP comes
        ' from the caller: "5102" unless the bonified-invoice test passes "5910".
        Sql("INSERT INTO invoice_item (invoice_id, product_id, amount, unitvalue, discount, ipi, icmss, suframavalue, sim_valor_base, sim_royalties, sim_royalties_marketing, type_id, cfopcode) VALUES (@p0, @p1, 2, 50, 0, 0, 0, 0, 100, 5, 0, @p2, @p3)",
            nota, produto, tipo, cfop)
        Return numero
    End Function

    ''' <summary>
    ''' Finds the combo entry whose Valor equals the given id. Both sides are compared as strings,
    ''' so the match holds whatever numeric type Valor holds. Single throws when the id is absent or
    ''' repeated, so a test fails right here if the combo did not load the inserted row.
    ''' </summary>
    Private Shared Function Item(combo As ComboBox, valor As Integer) As Object
        Return combo.Items.OfType(Of MeuItemData).Single(Function(i) CStr(i.Valor) = CStr(valor))
    End Function

    <Fact>
    Public Sub ConsultaItensDeNotaListaOsItensDaReferencia()
        Dim lic = NovoLicenciado(), referencia = "REF-" & Digitos(10)
        Dim numero = NovaNota(lic, Today.AddDays(-2), referencia:=referencia)
        Using msgs As New Mensagens
            Dim tela = AbrirPeloMenu(Of frmConsultaItensNota)(Function(m) m.ConsultaItensDeNotaToolStripMenuItem)
            ' FindString matches by prefix, so the search text is the id followed by "-". That way
            ' licensee 12 matches "12-…" but never "123-…".
            tela.cbxLicenciado.SelectedIndex = tela.cbxLicenciado.FindString(lic & "-")
            tela.txtReferencia.Text = referencia
            tela.btnConsultar.PerformClick()
            ' The grid holds the one item row and then a total row whose reference cell reads
            ' "TOTAL:".
            Assert.Equal({referencia, "TOTAL:"}, Coluna(tela.dtgDados, "referencia"))
            Assert.Equal(numero, tela.dtgDados("numero", 0).Value)
            ' The total row carries the invoice's 2 × 50 = 100, shown with a comma decimal as
            ' "100,00".
            Assert.Equal("100,00", tela.dtgDados("valorTotal", 1).Value)
            ' Mensagens collects every message box raised during the query, so an empty list means
            ' the query ran without any warning or error.
            Assert.Empty(msgs.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub ConsultaAtualizaClassificacoesAbreOClienteEGravaANovaClassificacao()
        Dim antiga = NovaClassificacao(), nova = NovaClassificacao(), cnpj = Digitos(14)
        Sql("INSERT INTO client (inscription, corporatename, classification_id) VALUES (@p0, 'Loja Reclassificada', @p1)", cnpj, antiga)
        ' Gives the client an invoice five days back alongside its old classification. With that
        ' row present, the consultation for the old class is expected to list exactly this client.
        Sql("INSERT INTO invoice (clientinscriptiononclient, date) VALUES (@p0, @p1)", cnpj, Today.AddDays(-5))
        Using r As New Respostas
            Dim tela = AbrirPeloMenu(Of frmConsultaClienteClassificacao)(Function(m) m.ConsultaAtualizaClassificaçõesToolStripMenuItem)
            tela.cbxClassificacao.SelectedItem = Item(tela.cbxClassificacao, antiga)
            tela.btnConsultar.PerformClick()
            Assert.Equal({cnpj}, Coluna(tela.dtgDados, tela.cCpfCnpj.Name))
            ' A double-click on the CPF/CNPJ cell of the first row opens the change form. That
            ' form is reached through its default instance in Forms, whose fields the next lines
            ' read.
            Clicar(tela.dtgDados, tela.cCpfCnpj.Index, 0, duplo:=True)
            Dim altera = Forms.frmAlteraClassificacao
            Assert.Equal("Loja Reclassificada", altera.txtRazaoSocial.Text)
            altera.cbxClassificacao.SelectedItem = Item(altera.cbxClassificacao, nova)
            altera.btnSalvar.PerformClick()
            ' Respostas answers the prompts and records their texts, so the save's confirmation
            ' text must be among them.
            Assert.Contains("Salvo com sucesso.", r.Textos)
        End Using
        ' Read after the Using ends, this proves the new classification reached the client table
        ' and not only the form.
        Assert.Equal(nova, Sql("SELECT classification_id FROM client WHERE inscription=@p0", cnpj))
    End Sub

    ''' <summary>Grande Mercado lists the clients of its licensees' orders; Canada EPI, the same screen on its own block, those of every licensee.</summary>
    <Fact>
    Public Sub ClassificarGrandeMercadoECanadaEpiListamOsClientesDosPedidosComSeuBloqueio()
        Dim classe = NovaClassificacao(), grande = Digitos(14), canada = Digitos(14)
        ' The two clients share the class and have mirrored blocks. The first has the Grande
        ' Mercado block true and Canada EPI NULL; the second has Grande Mercado false and Canada
        ' EPI true.
        Sql("INSERT INTO client (inscription, corporatename, classification_id, state, bloqueio_grande_mercado, bloqueio_canada_epi) VALUES (@p0, 'Atacado Grande', @p2, 'SP', TRUE, NULL), (@p1, 'Loja Canada', @p2, 'SP', FALSE, TRUE)", grande, canada, classe)
        ' The two orders are dated three days back. Parameters run in order: the GM order comes
        ' from a grande_mercado licensee for the first client, and the EPI order from an ordinary
        ' licensee for the second.
        Sql("INSERT INTO orders (licensed_id, code, emissiondate, clientinscriptiononclient) VALUES (@p0, 'GM', @p2, @p3), (@p1, 'EPI', @p2, @p4)", NovoLicenciado(grandeMercado:=True), NovoLicenciado(), Today.AddDays(-3), grande, canada)
        ' Both menu items open the same form type, so one lambda opens it through the given item,
        ' filters by the test's class and queries.
        Dim consultar = Function(menuItem As Func(Of frmMenu, ToolStripMenuItem))
                            Dim tela = AbrirPeloMenu(Of frmClassificarClientesGrandeMercado)(menuItem)
                            tela.cbxClassificacao.SelectedItem = Item(tela.cbxClassificacao, classe)
                            tela.btnConsultar.PerformClick()
                            Return tela
                        End Function
        Using msgs As New Mensagens
            Dim grandeMercado = consultar(Function(m) m.ClassificarGrandeMercadoToolStripMenuItem)
            ' Grande Mercado is expected to list only the client whose order came from the
            ' grande_mercado licensee. Its block column reads "SIM" from bloqueio_grande_mercado.
            Assert.Equal({grande}, Coluna(grandeMercado.dtgDados, grandeMercado.cCnpj.Name))
            Assert.Equal({"SIM"}, Coluna(grandeMercado.dtgDados, grandeMercado.cBloqueio.Name))
            Dim canadaEpi = consultar(Function(m) m.ClassaficarCanadaEPIToolStripMenuItem)
            ' Canada EPI lists both clients and reads bloqueio_canada_epi instead. The NULL block
            ' shows as an empty cell and the true one as "SIM".
            Assert.Equal({grande, canada}, Coluna(canadaEpi.dtgDados, canadaEpi.cCnpj.Name))
            Assert.Equal({"", "SIM"}, Coluna(canadaEpi.dtgDados, canadaEpi.cBloqueio.Name))
            Assert.Empty(msgs.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub ConsultaComissoesListaAComissaoDoMesEAbreOFechamento()
        Dim lic = NovoLicenciado(), nome = "Comissionado Menu " & Digitos(10)
        Dim comissionado = Sql("INSERT INTO comissionados (name, ativo) VALUES (@p0, TRUE) RETURNING id", nome)
        ' The id is written explicitly as MAX(id)+1 in the same statement, with COALESCE so an
        ' empty table starts at 1. The royalty balance is 50.
        Dim fechamento = Sql("INSERT INTO fechamento_licenciado (id, licensed_id, mes_fechamento, royalties_saldo) SELECT COALESCE(MAX(id), 0) + 1, @p0, @p1, 50 FROM fechamento_licenciado RETURNING id", lic, Mes)
        ' A commission of 12.5 recorded against 1000 billed and 50 royalties, in the same month as
        ' the closing it belongs to.
        Sql("INSERT INTO fechamento_licenciado_comissoes (fechamento_id, licensed_id, comissionado_id, mes_fechamento, faturado, devolvido, royalties, valor_comissao) VALUES (@p0, @p1, @p2, @p3, 1000, 0, 50, 12.5)",
            fechamento, lic, comissionado, Mes)
        Using msgs As New Mensagens
            Dim tela = AbrirPeloMenu(Of frmConsultaComissoes)(Function(m) m.ConsultaComissõesToolStripMenuItem)
            tela.cbxLicenciado.SelectedItem = Item(tela.cbxLicenciado, lic)
            tela.dtpInicial.Value = Mes
            tela.dtpFinal.Value = Mes
            tela.btnConsultar.PerformClick()
            ' The commission column shows 12,50 twice: once on the commissioned person's row and
            ' once on the row below it.
            Assert.Equal({"12,50", "12,50"}, Coluna(tela.dtgDados, tela.cComissoes.Name))
            Assert.Equal(nome, tela.dtgDados(tela.cComissionado.Index, 0).Value)
            ' Double-clicking the billed cell opens the closing report for that row. The next
            ' assertions prove it is visible and bound to this licensee.
            Clicar(tela.dtgDados, tela.cFaturado.Index, 0, duplo:=True)
            Assert.True(Forms.frmFechamentoRelatorio.Visible)
            Assert.Equal(lic, Forms.frmFechamentoRelatorio.idLicenciado)
            ' Closed inside the Using block, so any message it raises while closing is still
            ' captured.
            Forms.frmFechamentoRelatorio.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PrevisaoDeFechamentosListaOMesAbertoLiquidoDasDevolucoes()
        Dim lic = NovoLicenciado()
        ' A sale and a return on the same day, each with base 100 and royalties 5. Only the sale's
        ' type charges royalties, through sim_cobra_royalties.
        NovaNota(lic, Today)
        NovaNota(lic, Today, "ENTRADA")
        Using msgs As New Mensagens
            Dim tela = AbrirPeloMenu(Of frmFechamentosPrevisao)(Function(m) m.ConsutaPrevisãoFechamentossToolStripMenuItem)
            tela.cbxLicenciado.SelectedItem = Item(tela.cbxLicenciado, lic)
            tela.dtpInicial.Value = Ultis.firstDayOfMonth(Today)
            tela.dtpFinal.Value = Today
            tela.btnConsultar.PerformClick()
            Assert.Equal(2, tela.dtgDados.RowCount)
            ' The open month shows billing 100, returns 100 and royalties 0: the sale's 5 is
            ' cancelled out by the returned 5.
            Assert.Equal(100D, tela.dtgDados(tela.faturado.Index, 0).Value)
            Assert.Equal(100D, tela.dtgDados(tela.devolucao.Index, 0).Value)
            Assert.Equal(0D, tela.dtgDados(tela.royalties.Index, 0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub MinimosXFechamentosMostraORealizadoContraOMinimoCadastrado()
        Dim lic = NovoLicenciado()
        ' An existing closing for March 2024 with 1000 billed, nothing returned and 80 of
        ' royalties. It is the realised figure that the minimums are compared against.
        Sql("INSERT INTO fechamento_licenciado (id, licensed_id, mes_fechamento, valor_faturado, valor_devolucao, royalties_fechamento) SELECT COALESCE(MAX(id), 0) + 1, @p0, '2024-03-01', 1000, 0, 80 FROM fechamento_licenciado", lic)
        Using r As New Respostas
            Dim lista = AbrirPeloMenu(Of frmMinimoGarantido)(Function(m) m.MínimosGaraantidosToolStripMenuItem)
            ' Double-clicks column 0 of the single row whose cLicenciado cell carries this
            ' licensee's id in its Tag. That opens the registration form for it.
            Clicar(lista.dtgDados, 0, lista.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(l) CInt(l.Cells("cLicenciado").Tag) = lic).Index, duplo:=True)
            Dim cadastro = Forms.frmCadastrarMinimoGarantido
            cadastro.dtpInicial.Value = #1/1/2024#
            cadastro.dtpFinal.Value = #12/31/2024#
            ' Annual minimums of 12000 billed and 1200 of royalties. Spread over twelve months,
            ' that is 1000 and 100 a month.
            cadastro.txtFaturamentoAnual.Text = "12000"
            cadastro.txtRoyaltiesAnual.Text = "1200"
            cadastro.btnSalvar.PerformClick()
            cadastro.Close()
            Dim tela = AbrirPeloMenu(Of frmAcompanhaMinimosGarantidos)(Function(m) m.MinimosXFechamentosToolStripMenuItem)
            tela.cbxLicenciado.SelectedItem = Item(tela.cbxLicenciado, lic)
            tela.txtAno.Text = "2024"
            tela.btnConsultar.PerformClick()
            ' The year's minimums are spread evenly over its twelve months.
            Assert.Equal(4, tela.dtgDados.RowCount)
            ' Column 0 holds the row labels, columns 1 to 12 are the months keyed "yyyyMM", and
            ' column 13 comes after December.
            Assert.Equal({"Jan/2024", "Mar/2024", "Dez/2024"}, {tela.dtgDados.Columns(1).HeaderText, tela.dtgDados.Columns("202403").HeaderText, tela.dtgDados.Columns(12).HeaderText})
            Assert.Equal(1000D, tela.dtgDados("202403", 0).Value)
            ' Row 1 is the billing minimum, 12000 / 12 = 1000, formatted as "1.000,00" next to the
            ' realised 1000 in row 0.
            Assert.Equal("1.000,00", tela.dtgDados("202403", 1).FormattedValue)
            Assert.Equal(80D, tela.dtgDados("202403", 2).Value)
            Assert.Equal("100,00", tela.dtgDados("202403", 3).FormattedValue)
            ' Column 13 on the royalty-minimum row carries the annual figure, 1.200,00, and not a
            ' monthly share.
            Assert.Equal("1.200,00", tela.dtgDados(13, 3).FormattedValue)
            ' March's realised royalties of 80 fall short of the monthly minimum of 100, so that
            ' cell is painted red.
            Assert.Equal(Drawing.Color.Red, tela.dtgDados("202403", 2).Style.ForeColor)
            ' Exactly these two prompts, in this order: the confirmation and then the success
            ' message. The closing of the form adds none.
            Assert.Equal({"Confirma cadastro?", "Mínimos cadastrados com sucesso."}, r.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub CadastrarDocaGravaADocaAtivaListaMarcadaERemovePeloX()
        Dim cnpj = Digitos(14), descricao = "Doca Menu " & Digitos(10)
        Using r As New Respostas
            Dim tela = AbrirPeloMenu(Of frmCadastrarDoca)(Function(m) m.CadastrarDocaToolStripMenuItem)
            tela.txtCnpj.Text = cnpj
            tela.txtDescricao.Text = descricao
            tela.chkAtivo.Checked = True
            tela.btnSalvar.PerformClick()
            Assert.Contains("Salvo com sucesso.", r.Textos)
            ' Single finds the saved dock by its CNPJ, proving the list was reloaded with exactly
            ' one row for it.
            Dim linha = tela.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(l) CStr(l.Cells(tela.cCnpj.Index).Value) = cnpj)
            Assert.Equal(descricao, linha.Cells(tela.cDescricao.Index).Value)
            Assert.Equal(True, linha.Cells(tela.cAtivo.Index).Value)
            ' SqlEcom reads the e-commerce database, where the dock's ativo column holds 't' after
            ' the save.
            Assert.Equal("t", SqlEcom("SELECT ativo FROM lojas WHERE cnpj=@p0", cnpj))
            ' A single click on the remove column deletes the row; no double-click is needed.
            ' Respostas answers any prompt this raises.
            Clicar(tela.dtgDados, tela.cRemover.Index, linha.Index)
            Assert.DoesNotContain(cnpj, Coluna(tela.dtgDados, tela.cCnpj.Name))
        End Using
        ' Checked after the block, this shows the removal also deleted the row in the database.
        Assert.Equal(0L, SqlEcom("SELECT COUNT(*) FROM lojas WHERE cnpj=@p0", cnpj))
    End Sub

    <Fact>
    Public Sub CadastrarMarketplaceGravaOMarketplaceAtivoListaMarcadoERemovePeloX()
        Dim codigo = "MK" & Digitos(10), descricao = "Marketplace Menu " & Digitos(10)
        Using r As New Respostas
            Dim tela = AbrirPeloMenu(Of frmCadastrarMarketplace)(Function(m) m.CadastrarMarketplaceToolStripMenuItem)
            tela.txtCodigo.Text = codigo
            tela.txtDescricao.Text = descricao
            tela.chkAtivo.Checked = True
            tela.btnSalvar.PerformClick()
            Assert.Contains("Salvo com sucesso.", r.Textos)
            ' Same flow as the dock test, keyed on the marketplace code. The row must appear
            ' exactly once after the save.
            Dim linha = tela.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(l) CStr(l.Cells(tela.cCod.Index).Value) = codigo)
            Assert.Equal(descricao, linha.Cells(tela.cDescricao.Index).Value)
            Assert.Equal(True, linha.Cells(tela.cAtivo.Index).Value)
            ' ativo is stored as 't', the same as for docks.
            Assert.Equal("t", SqlEcom("SELECT ativo FROM marketplace WHERE cod=@p0", codigo))
            Clicar(tela.dtgDados, tela.cRemover.Index, linha.Index)
            Assert.DoesNotContain(codigo, Coluna(tela.dtgDados, tela.cCod.Name))
        End Using
        Assert.Equal(0L, SqlEcom("SELECT COUNT(*) FROM marketplace WHERE cod=@p0", codigo))
    End Sub

    <Fact>
    Public Sub RelacaoDocaXMarketplaceGravaAComissaoUmaVezListaNaDocaERemovePeloX()
        ' The dock and the marketplace are inserted straight into the e-commerce database, so the
        ' relation screen must list them in its combos.
        Dim loja = CInt(SqlEcom("INSERT INTO lojas (ativo, cnpj, descricao) VALUES ('t', @p0, @p1) RETURNING id", Digitos(14), "Doca Relacao " & Digitos(10)))
        Dim descricao = "Marketplace Relacao " & Digitos(10)
        Dim marketplace = CInt(SqlEcom("INSERT INTO marketplace (ativo, cod, descricao) VALUES ('t', @p0, @p1) RETURNING id_mkt", "R" & Digitos(10), descricao))
        Using r As New Respostas
            Dim tela = AbrirPeloMenu(Of frmCadastrarMarketplaceLoja)(Function(m) m.CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem)
            tela.cbxLoja.SelectedItem = Item(tela.cbxLoja, loja)
            tela.cbxMarketplace.SelectedItem = Item(tela.cbxMarketplace, marketplace)
            tela.txtPercentual.Text = "10"
            tela.cbxRetemRepassa.SelectedItem = "repassa"
            tela.cbxBaseComissao.SelectedItem = "produtos"
            tela.chkAtivo.Checked = True
            tela.btnSalvar.PerformClick()
            ' Saving the same dock and marketplace pair a second time with "12,5", a comma
            ' decimal, must update the relation rather than add one. The grid is expected to end
            ' with a single row at 12.5.
            tela.txtPercentual.Text = "12,5"
            tela.btnSalvar.PerformClick()
            Assert.Contains("Salvo com sucesso.", r.Textos)
            Assert.Equal({descricao}, Coluna(tela.dtgDados, tela.cDescricao.Name))
            Assert.Equal(12.5D, tela.dtgDados(tela.cPercentual.Index, 0).Value)
            ' Concatenation reads the three fields in one value. The choices from the two combos
            ' and the active flag must all have been stored; ativo prints as "true" here.
            Assert.Equal("repassa|produtos|true", SqlEcom("SELECT retem_repassa || '|' || base_comissao || '|' || ativo FROM lojas_marketplace WHERE fk_lojas=@p0 AND fk_marketplace=@p1", loja, marketplace))
            Clicar(tela.dtgDados, tela.cRemover.Index, 0)
            ' Removing the only relation leaves the dock's grid empty. The database count below
            ' confirms the delete.
            Assert.Equal(0, tela.dtgDados.RowCount)
        End Using
        Assert.Equal(0L, SqlEcom("SELECT COUNT(*) FROM lojas_marketplace WHERE fk_lojas=@p0", loja))
    End Sub

    <Fact>
    Public Sub PainelConferenciaAbreAsNotasInvalidasDoDiaNumaGuia()
        Dim numero = NovaNota(NovoLicenciado(), Today)
        Using msgs As New Mensagens
            Dim painel = AbrirPeloMenu(Of frmPainelConferencia)(Function(m) m.PainelConferenciaToolStripMenuItem)
            ' Finds the one label titled "Notas até 2 dias" among the labels of the panel's
            ' panels. Single fails if none or several carry that title.
            Dim titulo = painel.Controls.OfType(Of Panel).SelectMany(Function(p) p.Controls.OfType(Of Label)).Single(Function(l) l.Text = "Notas até 2 dias")
            ' Evento raises the protected OnClick handler, which a plain property setter cannot
            ' reach.
            Evento(titulo, "OnClick", EventArgs.Empty)
            Assert.Equal("Notas inválidas 2 dias", Forms.frmMenu.tbcGuias.SelectedTab.Text)
            ' The new tab hosts a frmConsultaNotas as its first control. Its grid must already
            ' hold today's unvalidated invoice.
            Dim notas = DirectCast(Forms.frmMenu.tbcGuias.SelectedTab.Controls(0), frmConsultaNotas)
            Assert.Contains(numero, Coluna(notas.dtgDados, "numero"))
        End Using
    End Sub

    <Fact>
    Public Sub AtualizarReceitaListaOClienteEGravaAClassificacaoDoMarcado()
        Dim cnpj = Digitos(14), classe = NovaClassificacao()
        ' The client starts unvalidated, so the last assertion proves that classifying it also
        ' validates it.
        Sql("INSERT INTO client (inscription, corporatename, validated) VALUES (@p0, 'Cliente Receita', FALSE)", cnpj)
        Using r As New Respostas
            Dim tela = AbrirPeloMenu(Of frmClientesReceita)(Function(m) m.AtualizarReceitaToolStripMenuItem)
            tela.txtCnpjCpf.Text = cnpj
            tela.btnConsultar.PerformClick()
            Assert.Equal({FormatarCnpjCpf(cnpj)}, Coluna(tela.dtgDados, "cnpjCpf"))
            ' Ticks the check cell of the only listed row; the classify button acts on the ticked
            ' rows.
            tela.dtgDados(tela.cCheck.Index, 0).Value = True
            tela.cbxClassificar.SelectedItem = Item(tela.cbxClassificar, classe)
            tela.btnClassificar.PerformClick()
            Assert.Contains("Comando executado com sucesso.", r.Textos)
        End Using
        Assert.Equal(classe, Sql("SELECT classification_id FROM client WHERE inscription=@p0", cnpj))
        Assert.Equal(True, Sql("SELECT validated FROM client WHERE inscription=@p0", cnpj))
    End Sub

    <Fact>
    Public Sub CfgEmailsDeRelatoriosGravaOsDestinatariosEditados()
        Dim relatorio = "RELATORIO " & Digitos(10)
        Sql("INSERT INTO cfg_relatorios_emails (relatorio) VALUES (@p0)", relatorio)
        Using msgs As New Mensagens
            Dim tela = AbrirPeloMenu(Of frmCfgEmailsRelaatorios)(Function(m) m.CfgEmailsDeRelatóriosToolStripMenuItem)
            Dim linha = tela.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(l) CStr(l.Cells(tela.cRelatorio.Index).Value) = relatorio)
            ' Setting CurrentCell and then calling BeginEdit opens the cell's editor, so the text
            ' goes in as a user edit would.
            tela.dtgDados.CurrentCell = linha.Cells(tela.cEmailsPara.Index)
            tela.dtgDados.BeginEdit(True)
            tela.dtgDados.EditingControl.Text = "fiscal@galrovio.local;diretoria@galrovio.local"
            ' EndEdit commits the edit. The database read after the block shows that committing a
            ' cell is enough to save, with no save button.
            tela.dtgDados.EndEdit()
            Assert.Empty(msgs.Textos)
        End Using
        Assert.Equal("fiscal@galrovio.local;diretoria@galrovio.local", Sql("SELECT emails_para FROM cfg_relatorios_emails WHERE relatorio=@p0", relatorio))
    End Sub

    ''' <summary>
    ''' Ctrl+Enter reaches the menu first (KeyPreview) and runs Consulta Notas' query; each tab closes
    ''' with the cross drawn at its right edge, and the last one closing hides the tabs.
    ''' </summary>
    <Fact>
    Public Sub CtrlEnterConsultaAsNotasEACruzFechaAsGuiasAteEsconderAsGuias()
        Dim lic = NovoLicenciado(), numero = NovaNota(lic, Today.AddDays(-1))
        ' Clearing the default menu makes TestDb.Menu build a fresh one. The tab count and
        ' KeyPreview checked below then belong to this menu alone.
        Forms.frmMenu = Nothing
        Using msgs As New Mensagens
            Dim menu = TestDb.Menu()
            Dim notas = AbrirPeloMenu(Of frmConsultaNotas)(Function(m) m.RelatórioFaturamentoToolStripMenuItem)
            notas.cbxLicenciado.SelectedItem = Item(notas.cbxLicenciado, lic)
            notas.dtpInicial.Value = Today.AddDays(-5)
            notas.dtpFinal.Value = Today
            Assert.True(menu.KeyPreview)
            ' The key goes to the menu and not to the notes form. The grid filling proves the menu
            ' forwards Ctrl+Enter to the active tab's query.
            Evento(menu, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.Enter))
            Assert.Equal({numero}, Coluna(notas.dtgDados, "numero"))

            Dim abertas = menu.tbcGuias.TabCount
            Do While menu.tbcGuias.TabCount > 0
                ' Each pass uses the selected tab's rectangle and clicks 8 pixels left of its
                ' right edge and 10 below its top.
                Dim guia = menu.tbcGuias.GetTabRect(menu.tbcGuias.SelectedIndex)
                Evento(menu.tbcGuias, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, guia.Right - 8, guia.Top + 10, 0))
                abertas -= 1
                Assert.Equal(abertas, menu.tbcGuias.TabCount)
                ' The tab control stays visible while any tab remains and is hidden once the count
                ' reaches zero.
                Assert.Equal(abertas > 0, menu.tbcGuias.Visible)
            Loop
            ' Closing its tab disposes the hosted form, not just removes it.
            Assert.True(notas.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub ClientesExportacaoListaSoOsClientesDaClassificacaoExportacao()
        Dim nome = "Cliente Exterior " & Digitos(10), exportacao = Digitos(14), nacional = Digitos(14)
        ' One client carries classification 47 with an Argentine address; the other a fresh class
        ' in Brazil. Both share a name, so only the classification and country can set them apart.
        Sql("INSERT INTO client (inscription, corporatename, classification_id, country) VALUES (@p0, @p1, 47, 'ARGENTINA'), (@p2, @p1, @p3, 'BRASIL')", exportacao, nome, nacional, NovaClassificacao())
        Using msgs As New Mensagens
            Dim tela = AbrirPeloMenu(Of frmClientes)(Function(m) m.ClientesExportaçãoToolStripMenuItem)
            Dim cnpjs = Coluna(tela.dtgDados, "cnpjCpf")
            Assert.Contains(FormatarCnpjCpf(exportacao), cnpjs)
            Assert.DoesNotContain(FormatarCnpjCpf(nacional), cnpjs)
        End Using
    End Sub

    <Fact>
    Public Sub ExclusividadeEConsultaPedidosAntigaListamARegraEOPedido()
        Dim lic = NovoLicenciado(), descricao = "Regra Menu " & Digitos(10), codigo = "ANT-" & Digitos(10)
        Sql("INSERT INTO produto_exclusivo_regra (licensed_id, descricao, estado) VALUES (@p0, @p1, 'SC')", lic, descricao)
        Sql("INSERT INTO orders (licensed_id, code, emissiondate) VALUES (@p0, @p1, @p2)", lic, codigo, Today)
        Using msgs As New Mensagens
            Dim exclusivos = AbrirPeloMenu(Of frmProdutosExclusivos)(Function(m) m.ExclusividadeToolStripMenuItem)
            Assert.Contains(descricao, Coluna(exclusivos.dtgRegras, "descricao"))
            Dim pedidos = AbrirPeloMenu(Of frmConsultaPedidos)(Function(m) m.ConsultaPedidosToolStripMenuItem)
            ' The Consulta Pedidos item opens its tab under the title "Consulta Pedidos Antiga".
            Assert.Equal("Consulta Pedidos Antiga", Forms.frmMenu.tbcGuias.SelectedTab.Text)
            pedidos.txtPedido.Text = codigo
            pedidos.btnConsultar.PerformClick()
            Assert.Equal({codigo}, Coluna(pedidos.dtgDados, "pedido"))
        End Using
    End Sub

    <Fact>
    Public Sub ItensDisponiveisEVitrinadosXEstoqueLojasListamOsItensDaVitrine()
        Dim nome = "Licenciada Disponivel " & Digitos(10), livre = "784" & Digitos(10), bloqueado = "783" & Digitos(10), semEstoque = "782" & Digitos(10)
        Dim lic = FinanceiroTests.NovoFornecedorFranquias(nome)
        ' Three showcase stock rows: a free item with 8 units, a blocked one with 5, and a free
        ' one with none.
        FinanceiroTests.NovoEstoqueVitrine(lic, livre, False, 8)
        FinanceiroTests.NovoEstoqueVitrine(lic, bloqueado, True, 5)
        FinanceiroTests.NovoEstoqueVitrine(lic, semEstoque, False, 0)
        Using msgs As New Mensagens
            Dim disponiveis = AbrirPeloMenu(Of frmProdutosBloqueadosVitrineEstoque)(Function(m) m.ItensDisponíveisToolStripMenuItem)
            disponiveis.cbxLicenciado.SelectedItem = nome
            disponiveis.btnConsultar.PerformClick()
            ' The available-items screen lists only the free item that still has stock.
            Assert.Equal({livre}, Coluna(disponiveis.dtgDados, "ean"))
            ' The same form type, opened by the other item, lists every showcase item whatever its
            ' block or stock.
            Dim vitrinados = AbrirPeloMenu(Of frmProdutosBloqueadosVitrineEstoque)(Function(m) m.ItensVitrinadosEstoqueEmLojasToolStripMenuItem)
            vitrinados.cbxLicenciado.SelectedItem = nome
            vitrinados.btnConsultar.PerformClick()
            Assert.Equal({livre, bloqueado, semEstoque}, Coluna(vitrinados.dtgDados, "ean"))
        End Using
    End Sub

    <Fact>
    Public Sub ConsultaNotasBonificadasEDivergenciasXmlListamSuasNotas()
        Dim lic = NovoLicenciado()
        Dim bonificada = NovaNota(lic, Today.AddDays(-2), cfop:="5910"), venda = NovaNota(lic, Today.AddDays(-2))
        Dim xmlInvalido = NovaNota(lic, Today.AddDays(-40)), xmlAprovado = NovaNota(lic, Today.AddDays(-40))
        ' Every invoice of the licensee becomes validated. The invalid-XML one gets status 'I' and
        ' all others 'A', so only xmlInvalido should show as a divergence.
        Sql("UPDATE invoice SET validated=TRUE, statuscomferece=CASE number WHEN @p1 THEN 'I' ELSE 'A' END WHERE licensed_id=@p0", lic, xmlInvalido)
        Using msgs As New Mensagens
            Dim bonificadas = AbrirPeloMenu(Of frmConsultaNotas)(Function(m) m.ConsultaNotasAutorizadasToolStripMenuItem)
            ' Opened through this item, the notes form shows the bonification checkbox, and its
            ' query returns only the invoice made with CFOP 5910.
            Assert.True(bonificadas.chkBonificacao.Visible)
            bonificadas.cbxLicenciado.SelectedItem = Item(bonificadas.cbxLicenciado, lic)
            bonificadas.btnConsultar.PerformClick()
            Assert.Equal({bonificada}, Coluna(bonificadas.dtgDados, "numero"))
            Dim divergencias = AbrirPeloMenu(Of frmConsultaNotas)(Function(m) m.DivergenciasXMLToolStripMenuItem)
            Dim numeros = Coluna(divergencias.dtgDados, "numero")
            Assert.Contains(xmlInvalido, numeros)
            Assert.DoesNotContain(xmlAprovado, numeros)
            Assert.DoesNotContain(venda, numeros)
            Assert.Empty(msgs.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub MasterListaOWorkflowDoUsuarioEExportaAsListas()
        Dim chave = CInt(Digitos(8)), outra = CInt(Digitos(8))
        ' The CTE inserts two workflows and feeds their ids straight into their activities. The
        ' first gets user 1 and the other user 0, so the list is expected to show only the first
        ' key.
        Sql("WITH w AS (INSERT INTO workflow (program, record_id, startdate, status) VALUES ('FAP01', @p0, @p2, 1), ('FAP01', @p1, @p2, 1) RETURNING id, record_id) " &
            "INSERT INTO workflow_activity (workflow_id, users_id) SELECT id, CASE WHEN record_id=@p0 THEN 1 ELSE 0 END FROM w", chave, outra, Today)
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "Workflow Pendentes.xlsx")
        ' Deleting any earlier export first means the workbook opened below can only come from
        ' this run's export. File.Delete does nothing when the file is absent.
        IO.File.Delete(arquivo)
        Using msgs As New Mensagens
            Dim tela = AbrirPeloMenu(Of frmListaWorkflow)(Function(m) m.MasterToolStripMenuItem)
            tela.btnConsultar.PerformClick()
            Dim chaves = Coluna(tela.dtgDadosPendentes, "chave")
            Assert.Contains(CStr(chave), chaves)
            Assert.DoesNotContain(CStr(outra), chaves)
            tela.btnExportarExcel.PerformClick()
        End Using
        Using livro As New ClosedXML.Excel.XLWorkbook(arquivo)
            ' The export's first sheet carries the pending keys in its fourth column, read as
            ' strings.
            Assert.Contains(CStr(chave), livro.Worksheet(1).Column(4).CellsUsed().Select(Function(c) c.GetString()))
        End Using
    End Sub
End Class
