Imports System.Reflection
Imports FirebirdSql.Data.FirebirdClient
Imports SIM_Galrovio

''' <summary>
''' Financeiro and Administração screens opened from the menu: the franchise commission, representation,
''' financial-complement and closing-product lists with their editors, the e-commerce closing (pending
''' closing, adjustment, manual order, confirmation, realized detail), and Bloqueados com Estoque, which
''' reads the franchise ERP. The complements and franchise ERPs are the Firebird stand-ins of stubs/firebird.
''' </summary>
Public Class FinanceiroTests
    Private Shared Function Unico() As String
        Return Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function

    ''' <summary>A client of the complements ERP with the given code; returns its internal number.</summary>
    Private Shared Function NovoClienteComplementos(codigo As String) As Integer
        Dim cliente = CInt(SqlFb(ConexaoDB.GetConnectionComplementos(True), "SELECT COALESCE(MAX(CLIENTE), 0) + 1 FROM CLIENTES"))
        SqlFb(ConexaoDB.GetConnectionComplementos(True), "INSERT INTO CLIENTES (CLIENTE, COD_CLIENTE) VALUES (@p0, @p1)", cliente, codigo)
        Return cliente
    End Function

    Private Shared Function NovoLicenciado(nome As String) As Integer
        Return CInt(Sql("INSERT INTO licensed (name, cnpj, active) VALUES (@p0, '11222333000181', TRUE) RETURNING id", nome))
    End Function

    ''' <summary>
    ''' Finds the single row whose cell in the named column equals valor, and Single throws when
    ''' there is no match or more than one. Equals compares boxed values including their type, so an
    ''' Integer 5 does not match a cell holding a Long 5.
    ''' </summary>
    Private Shared Function Linha(grade As DataGridView, coluna As String, valor As Object) As DataGridViewRow
        Return grade.Rows.Cast(Of DataGridViewRow).Single(Function(r) Equals(r.Cells(coluna).Value, valor))
    End Function

    ''' <summary>Selects the row and clicks Editar, as the user does.</summary>
    Private Shared Sub Editar(grade As DataGridView, linha As DataGridViewRow, botao As Button)
        ' Setting CurrentCell moves the grid's current row to linha before the click, so the
        ' button acts with that row current, as after a user's click on it.
        grade.CurrentCell = linha.Cells(1)
        botao.PerformClick()
    End Sub

    ''' <summary>
    ''' linha here is a row index, not a row. OnCellDoubleClick is protected, so reflection invokes
    ''' it to raise CellDoubleClick for column 0 of that row without any mouse input.
    ''' </summary>
    Private Shared Sub DuploClique(grade As DataGridView, linha As Integer)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grade, {New DataGridViewCellEventArgs(0, linha)})
    End Sub

    ''' <summary>Focus leaves the control (its Leave event), as when the user tabs out.</summary>
    Private Shared Sub Sair(controle As Control)
        ' OnLeave is protected on Control, so it is invoked through reflection, and it raises
        ' Leave with empty arguments.
        GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controle, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' OpenForms keeps forms in the order they were opened, so Last gives the newest instance of T
    ''' when earlier ones are still open. It throws if none is open.
    ''' </summary>
    Private Shared Function Aberto(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).Last
    End Function

    ''' <summary>
    ''' Fills and saves a modal dialog of type T while the screen waits on its ShowDialog: a timer,
    ''' ticking inside the modal loop, runs preencher once on the dialog as soon as it is shown.
    ''' </summary>
    Private Class Dialogo(Of T As Form)
        Implements IDisposable
        ''' <summary>
        ''' A Windows Forms Timer ticks through the UI thread's message loop, and ShowDialog's modal
        ''' loop pumps that loop. This lets the tick run while the screen's code is blocked in
        ''' ShowDialog.
        ''' </summary>
        Private WithEvents relogio As New Timer With {.Interval = 50}
        Private ReadOnly preencher As Action(Of T)
        ''' <summary>
        ''' Set on the first tick that finds a dialog, so preencher runs at most once even if the
        ''' dialog stays visible over later ticks.
        ''' </summary>
        Private feito As Boolean

        Friend Sub New(preencher As Action(Of T))
            Me.preencher = preencher
            ' The timer starts here, so the Dialogo must exist before the click that calls
            ' ShowDialog. The tests create it in a Using block and click inside it.
            relogio.Start()
        End Sub

        Private Sub relogio_Tick(sender As Object, e As EventArgs) Handles relogio.Tick
            ' Only visible instances count: a form of type T that exists but is not shown yet is
            ' skipped until ShowDialog makes it visible.
            Dim frm = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
            If feito OrElse frm Is Nothing Then Exit Sub
            feito = True
            preencher(frm)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stops the ticks, so a later dialog of the same type is not picked up by this
            ' instance.
            relogio.Stop()
        End Sub
    End Class

    ''' <summary>A licensee of the main database and a supplier of the franchise ERP with the same name.</summary>
    Friend Shared Function NovoFornecedorFranquias(nome As String) As Integer
        ' The next FORNECEDOR is MAX+1, and COALESCE makes it 1 on an empty table. The franchise
        ' ERP's supplier and the main database's licensee are tied only by the shared name.
        Dim fornecedor = CInt(SqlFb(ConexaoDB.GetConnectionFranquias(), "SELECT COALESCE(MAX(FORNECEDOR), 0) + 1 FROM FORNECEDORES"))
        SqlFb(ConexaoDB.GetConnectionFranquias(), "INSERT INTO FORNECEDORES (FORNECEDOR, FANTASIA) VALUES (@p0, @p1)", fornecedor, nome)
        ' A PRODUTOS row that carries only this supplier's number.
        SqlFb(ConexaoDB.GetConnectionFranquias(), "INSERT INTO PRODUTOS (FORNECEDOR) VALUES (@p0)", fornecedor)
        ' Returns the main database's licensee id, not the franchise ERP's supplier number.
        Return NovoLicenciado(nome)
    End Function

    ''' <summary>A product of the licensee with stock in a store's showcase 2.</summary>
    Friend Shared Sub NovoEstoqueVitrine(licenciado As Integer, ean As String, bloqueado As Boolean, estoque As Integer)
        ' The product row ties the EAN to the licensee. The stock row then puts it in store
        ' BNU-001-CENTRO, showcase 2, with incluir FALSE, and only bloqueado and estoque change
        ' from call to call.
        Sql("INSERT INTO product (licensed_id, ean, description) VALUES (@p0, @p1, @p2)", licenciado, ean, "Produto " & ean)
        Sql("INSERT INTO produto_vitrine_estoque (ean, referencia, loja, estoque, bloqueado, incluir, vitrine, cor, tamanho) " &
            "VALUES (@p0, 'REF1', 'BNU-001-CENTRO', @p1, @p2, FALSE, 2, 'AZUL', 'M')", ean, estoque, bloqueado)
    End Sub

    <Fact>
    Public Sub CadastroComissoesFranquiasListaOComissionadoEOEditorSalvaEAtualizaALista()
        Dim nome = "Comissionado " & Unico()
        ' The id is supplied explicitly as MAX+1 and read back through RETURNING. The row starts
        ' with a fixed value of 100 and a 5% commission.
        Dim id = CInt(Sql("INSERT INTO comissionados_franquias (id, name, inscription, valor_fixo, perc_comissao, ativo) " &
                          "VALUES ((SELECT COALESCE(MAX(id), 0) + 1 FROM comissionados_franquias), @p0, '12345678901', 100, 5, TRUE) RETURNING id", nome))
        Using msgs As New Mensagens
            Menu.ComissõesToolStripMenuItem1.PerformClick()
            Dim lista = Forms.frmComissoesFranquias
            ' The unique name makes the search return exactly this one row, whatever other tests
            ' left in the table.
            lista.txtPesquisa.Text = nome
            lista.btnPesquisa.PerformClick()
            Assert.Equal(1, lista.dtgDados.RowCount)
            Assert.Equal("12345678901", lista.dtgDados.Rows(0).Cells("cCpfCnpj").Value)

            Editar(lista.dtgDados, lista.dtgDados.Rows(0), lista.btnEditar)
            Dim editor = Forms.frmCadastrarComissoesFranquias
            Assert.Equal(nome, editor.txtNome.Text)
            ' Written with a comma as the decimal separator. The assertions expect 7.5, so the
            ' editor reads the comma as the decimal point.
            editor.txtPercComissao.Text = "7,5"
            editor.btnSalvar.PerformClick()
            editor.Close()

            ' The change is checked twice, in the stored row and in the list's row, which must
            ' show 7.5 after the editor closes.
            Assert.Equal(7.5D, CDec(Sql("SELECT perc_comissao FROM comissionados_franquias WHERE id=@p0", id)))
            Assert.Equal(7.5D, lista.dtgDados.Rows(0).Cells("cPercComissao").Value)
        End Using
    End Sub

    <Fact>
    Public Sub RepresentacaoListaOAcordoEOEditorSalvaAComissao()
        Dim nome = "Licenciada Representada " & Unico()
        Dim licenciado = NovoLicenciado(nome)
        ' A representation agreement with a 3% commission, type Liquidação, a yearly term and
        ' active.
        Sql("INSERT INTO licensed_representacao (licensed_id, comissao, tipo, prazo_inicial, prazo_final, ativo) " &
            "VALUES (@p0, 3, 'Liquidação', '2025-01-01 00:00:00', '2025-12-31 00:00:00', TRUE)", licenciado)
        Using msgs As New Mensagens
            Menu.RepresentaçãoToolStripMenuItem1.PerformClick()
            Dim lista = Forms.frmRepresentacao
            ' licenciado is an Integer, so the licensed_id cell must hold an Integer for Linha to
            ' match it.
            Dim linhaLista = Linha(lista.dtgDados, "licensed_id", licenciado)
            Assert.Equal(nome, linhaLista.Cells("licenciado").Value)
            Assert.Equal("Liquidação", linhaLista.Cells("tipo").Value)

            Editar(lista.dtgDados, linhaLista, lista.btnEditar)
            Dim editor = Aberto(Of frmCadastrarRepresentacao)()
            Assert.Equal(nome, editor.cbxLicenciado.Text)
            editor.txtComissao.Text = "4,5"
            editor.btnSalvar.PerformClick()

            ' The commission goes from 3 to 4.5 both in the table and in the refreshed list row.
            Assert.Equal(4.5D, CDec(Sql("SELECT comissao FROM licensed_representacao WHERE licensed_id=@p0", licenciado)))
            Assert.Equal(4.5D, Linha(lista.dtgDados, "licensed_id", licenciado).Cells("comissao").Value)
        End Using
    End Sub

    <Fact>
    Public Sub ComplementoFinanceiroMostraOCodigoDoClienteDoBancoDeComplementosEGravaONovo()
        Dim codigoAtual = "CA" & Unico(), codigoNovo = "CN" & Unico()
        ' Two clients in the complements ERP: the one the licensee points to now, and the one the
        ' editor will switch to.
        Dim clienteAtual = NovoClienteComplementos(codigoAtual)
        Dim clienteNovo = NovoClienteComplementos(codigoNovo)
        Dim nome = "Licenciada Complemento " & Unico()
        Dim licenciado = NovoLicenciado(nome)
        ' Inserts Brasil only when it is absent, so repeated runs leave one row for the country
        ' that licensed_fina uses.
        Sql("INSERT INTO fap_pais_origem (pais) SELECT 'Brasil' WHERE NOT EXISTS (SELECT 1 FROM fap_pais_origem WHERE pais='Brasil')")
        ' licensed_fina.cliente stores the complements ERP's internal client number as text, not
        ' the client code the user types.
        Sql("INSERT INTO licensed_fina (licensed_id, street, street_number, state, city, neighborhood, zipcode, phone, country, nome_nota, cliente, modificationdate, registrationdate) " &
            "VALUES (@p0, 'Rua A', '10', 'SC', 'Blumenau', 'Centro', '89010-000', '4733330000', 'Brasil', @p1, @p2, now(), now())", licenciado, nome, CStr(clienteAtual))
        Using msgs As New Mensagens
            Menu.ComplementoFechamentosToolStripMenuItem.PerformClick()
            Dim lista = Forms.frmComplementoFechamento
            Dim linhaLista = Linha(lista.dtgDados, "licensed_id", licenciado)
            Assert.Equal("Blumenau", linhaLista.Cells("cidade").Value)

            Editar(lista.dtgDados, linhaLista, lista.btnEditar)
            Dim editor = Aberto(Of frmCadastrarComplementoFechamento)()
            ' The editor turns the stored number back into its code, so it shows codigoAtual.
            Assert.Equal(codigoAtual, editor.txtCodCliente.Text)
            editor.txtCodCliente.Text = codigoNovo
            editor.btnSalvar.PerformClick()

            Assert.Empty(msgs.Textos)
            ' After saving by code, the column holds the new client's internal number as text, and
            ' Textos stays empty.
            Assert.Equal(CStr(clienteNovo), Sql("SELECT cliente FROM licensed_fina WHERE licensed_id=@p0", licenciado))
        End Using
    End Sub

    <Fact>
    Public Sub ComplementoFranquiasNovoGravaOClienteDoBancoDeComplementosEApareceNaLista()
        Dim codigo = "CF" & Unico()
        Dim cliente = NovoClienteComplementos(codigo)
        Dim nome = "Franquia " & Unico()
        ' A franchise is a client row with franquia_ativa TRUE.
        Dim franquia = CInt(Sql("INSERT INTO client (corporatename, inscription, franquia_ativa) VALUES (@p0, '55666777000199', TRUE) RETURNING id", nome))
        Using msgs As New Mensagens
            Menu.ComplementoFranquiasToolStripMenuItem.PerformClick()
            Dim lista = Forms.frmComplementoFranquia
            lista.btnNovo.PerformClick()
            Dim editor = Aberto(Of frmCadastrarComplementoFranquia)()
            ' The combo box can hold items of other types. AndAlso checks the type first, so the
            ' late-bound i.id is only read on Cliente items.
            editor.cbxFranquia.SelectedItem = editor.cbxFranquia.Items.Cast(Of Object).Single(Function(i) TypeOf i Is Cliente AndAlso i.id = franquia)
            editor.txtEmailRoy.Text = "royalties@franquia.local"
            editor.txtCodCliente.Text = codigo
            editor.btnSalvar.PerformClick()
            editor.Close()

            Assert.Empty(msgs.Textos)
            ' Saving by client code stores the complements ERP's internal number for that code.
            Assert.Equal(CStr(cliente), Sql("SELECT cliente FROM licensed_franquia WHERE franquia_id=@p0", franquia))
            Dim linhaLista = Linha(lista.dtgDados, "franquia_id", franquia)
            ' The list shows the franchise's corporate name in the nomeNota column.
            Assert.Equal(nome, linhaLista.Cells("nomeNota").Value)
            Assert.Equal("royalties@franquia.local", linhaLista.Cells("emailRoy").Value)
        End Using
    End Sub

    <Fact>
    Public Sub ProdutoFechamentoListaOProdutoEOEditorSalvaADescricao()
        Dim codigo = "PF" & Unico()
        Dim id = CInt(Sql("INSERT INTO licensed_product_fina (codigo, descricao, tipo, centro_custo, plano_contas) VALUES (@p0, 'Royalties mensais', 'Royalties', '10', '3.1') RETURNING id", codigo))
        Using msgs As New Mensagens
            Menu.ProdutoFechamentoToolStripMenuItem.PerformClick()
            Dim lista = Forms.frmProdutoFechamento
            Dim linhaLista = Linha(lista.dtgDados, "id", id)
            Assert.Equal(codigo, linhaLista.Cells("codigo").Value)

            Editar(lista.dtgDados, linhaLista, lista.btnEditar)
            Dim editor = Aberto(Of frmCadastrarProdutoFechamento)()
            ' The stored tipo comes back as the text of the editor's cbxTipo.
            Assert.Equal("Royalties", editor.cbxTipo.Text)
            editor.txtDescricao.Text = "Royalties trimestrais"
            editor.btnSalvar.PerformClick()

            Assert.Equal("Royalties trimestrais", Sql("SELECT descricao FROM licensed_product_fina WHERE id=@p0", id))
            Assert.Equal("Royalties trimestrais", Linha(lista.dtgDados, "id", id).Cells("descricao").Value)
        End Using
    End Sub

    <Fact>
    Public Sub FechamentoEcommercePendenteRecebeAjusteEPedidoManualEConfirmadoApareceNosRealizados()
        ' The first day of the closing month.
        Dim mes = New Date(2024, 3, 1)
        ' The CNPJ is 9, then eight characters, then 00001, which keeps it unique to this run.
        Dim cnpj = "9" & Unico() & "00001"
        ' The marketplace code, which also starts every order code of this test.
        Dim prefixo = "T" & Unico()
        ' The doca has data_fechamento 10.
        Dim loja = CInt(SqlEcom("INSERT INTO lojas (ativo, cnpj, descricao, data_fechamento) VALUES ('t', @p0, @p1, 10) RETURNING id", cnpj, "Doca " & cnpj))
        Dim marketplace = CInt(SqlEcom("INSERT INTO marketplace (ativo, cod, descricao) VALUES ('t', @p0, @p1) RETURNING id_mkt", prefixo, "Marketplace " & prefixo))
        ' "repassa" as the relation screen stores it.
        Dim relacao = SqlEcom("INSERT INTO lojas_marketplace (ativo, fk_lojas, fk_marketplace, percentual, base_comissao, retem_repassa) VALUES (TRUE, @p0, @p1, 10, 'produtos', 'repassa') RETURNING id", loja, marketplace)
        ' Two extra commissions of the relation, 1% and 2%, and a marketplace whose shorter code also starts the order codes.
        SqlEcom("WITH v AS (INSERT INTO lojas_marketplace_comissoes_valores (valor_percentual) VALUES (1), (2) RETURNING id) INSERT INTO relacoes_lojas_marketplace_comissoes (id_comissao, id_loja_marketplace) SELECT id, @p0 FROM v", relacao)
        ' The second marketplace's code is prefixo minus its last character. The expected totals
        ' hold only if orders are matched to prefixo's marketplace, the one whose relation carries
        ' the 10% and extra commissions.
        SqlEcom("INSERT INTO marketplace (ativo, cod, descricao) VALUES ('t', @p0, 'Marketplace curto')", prefixo.Remove(prefixo.Length - 1))
        ' One order with freight 20 and no discount, its invoice dated on day 10 of the month,
        ' under prefixo & "001".
        Dim pedido = CInt(SqlEcom("INSERT INTO pedidos (cnpj_loja, cod_pedido, cpf, cliente, data_emissao_nf, desconto, frete, id_tipo, nota) " &
                                  "VALUES (@p0, @p1, '12345678901', 'Cliente Ecom', @p2, 0, 20, 2, '1001') RETURNING id", cnpj, prefixo & "001", mes.AddDays(9)))
        ' One item of 2 × 100, so 200 in products.
        SqlEcom("INSERT INTO item_pedido (id_pedido, preco, qty) VALUES (@p0, 100, 2)", pedido)
        ' The manual order will take the id of an order of another doca with two items, as when the two tables' counters meet.
        Dim outraCnpj = "8" & Unico() & "00001", outra = CInt(SqlEcom("INSERT INTO lojas (ativo, cnpj, descricao) VALUES ('t', @p0, 'Outra doca') RETURNING id", outraCnpj))
        ' GREATEST of both nextvals gives an id that neither sequence has issued yet.
        Dim mesmoId = CInt(SqlEcom("SELECT GREATEST(nextval('pedidos_id_seq'), nextval('pedidos_manuais_id_seq'))"))
        ' setval with two arguments marks the value as called. If GREATEST gave 500,
        ' pedidos_id_seq next issues 501 and pedidos_manuais_id_seq next issues 500, the id of
        ' OUTRA-001.
        SqlEcom("SELECT setval('pedidos_id_seq', @p0), setval('pedidos_manuais_id_seq', @p0 - 1)", mesmoId)
        SqlEcom("INSERT INTO pedidos (id, cnpj_loja, cod_pedido, data_emissao_nf) VALUES (@p0, @p1, 'OUTRA-001', @p2)", mesmoId, outraCnpj, mes)
        ' Two items of 50. If the manual order pulled in this order's items through the shared id,
        ' the sale count and the total would change.
        SqlEcom("INSERT INTO item_pedido (id_pedido, preco, qty) VALUES (@p0, 50, 1), (@p0, 50, 1)", mesmoId)

        Using msgs As New Mensagens
            Menu.FechamentosPendentesToolStripMenuItem.PerformClick()
            Dim pendentes = Forms.frmFechamentosEcomPendentes
            ' The pending query starts on day 15 of the month.
            pendentes.dtpInicial.Value = mes.AddDays(14)
            pendentes.btnConsultar.PerformClick()
            ' Double-clicking the doca's row opens the closing preview for it.
            DuploClique(pendentes.dtgDados, Linha(pendentes.dtgDados, "cCnpjDoca", cnpj).Index)

            Dim previa = Forms.frmFechamentoPrevia
            Assert.Equal(1, previa.dtgVendas.RowCount)
            ' Built before the click, so its timer fills the adjustment dialog while
            ' btnAdicionarAjuste waits in ShowDialog.
            Using New Dialogo(Of frmAjusteFinanceiroEcommerce)(Sub(frm)
                                                                   frm.txtValor.Text = "15"
                                                                   frm.txtObservacao.Text = "Reembolso de frete"
                                                                   frm.btnSalvar.PerformClick()
                                                               End Sub)
                previa.btnAdicionarAjuste.PerformClick()
            End Using
            Using New Dialogo(Of frmCadastrarPedidoManualEcommerce)(Sub(frm)
                                                                        frm.txtCodPedido.Text = prefixo & "M01"
                                                                        ' Leave runs on the order code before the value is
                                                                        ' filled, in the order a user tabbing through the
                                                                        ' form would trigger it.
                                                                        Sair(frm.txtCodPedido)
                                                                        frm.txtValor.Text = "100"
                                                                        frm.btnSalvar.PerformClick()
                                                                    End Sub)
                ' Button1 opens the manual order dialog that the Dialogo above fills.
                previa.Button1.PerformClick()
            End Using
            Assert.Equal("Reembolso de frete", previa.dtgAjuste.Item(previa.aObservacao.Index, 0).Value)
            ' The original order plus the manual one.
            Assert.Equal(2, previa.dtgVendas.RowCount)
            ' Order: 200 - 10% commission - 3% of 220 in extra commissions + 20 freight passed on = 193.40; manual order: 100 - 10% = 90; adjustment 15.
            Assert.Equal(298.4D, CDec(previa.dtgResumo.Item(previa.rValor.Index, previa.dtgResumo.RowCount - 1).Value))
            previa.btnSalvar.PerformClick()
            ' The saved closing's valor_final_repasse equals the preview's last summary row.
            Assert.Equal(298.4D, CDec(SqlEcom("SELECT valor_final_repasse FROM fechamento WHERE id_loja=@p0", loja)))

            Menu.FechamentosRealizadosToolStripMenuItem.PerformClick()
            Dim realizados = Forms.frmConsultaFechamentosEcomRealizados
            ' The range covers the whole closing month, from its first day to its last.
            realizados.dtpInicial.Value = mes
            realizados.dtpFinal.Value = mes.AddMonths(1).AddDays(-1)
            ' cbxDoca items are MeuItemData whose Valor is the store id as text.
            realizados.cbxDoca.SelectedItem = realizados.cbxDoca.Items.Cast(Of MeuItemData).Single(Function(i) i.Valor = CStr(loja))
            realizados.btnConsultar.PerformClick()
            Assert.Equal(298.4D, Linha(realizados.dtgDados, "cCnpj", cnpj).Cells("cValorFinalRepasse").Value)
            DuploClique(realizados.dtgDados, Linha(realizados.dtgDados, "cCnpj", cnpj).Index)
            Using detalhe = Forms.frmFechamentoEcomRealizado
                Assert.Equal({prefixo & "001", prefixo & "M01"}, Coluna(detalhe.dtgVendas, "vPedido"))
                ' The manual order is listed as Venda, the same as the original sale.
                Assert.Equal({"Venda", "Venda"}, Coluna(detalhe.dtgVendas, "vTipoMovimento"))
                ' txtAnoMes shows the closing's month as MM/yyyy.
                Assert.Equal({"Doca " & cnpj, "03/2024"}, {detalhe.txtLicenciado.Text, detalhe.txtAnoMes.Text})
            End Using
            realizados.cbxDoca.SelectedItem = realizados.cbxDoca.Items.Cast(Of MeuItemData).Single(Function(i) i.Valor = CStr(outra))
            realizados.btnConsultar.PerformClick()
            ' The other doca, whose order shares the manual order's id, gets no closing.
            Assert.Equal(0, realizados.dtgDados.RowCount)
        End Using
        ' Setting My.Forms default instances to Nothing disposes them, so later tests get fresh
        ' dialogs.
        Forms.frmAjusteFinanceiroEcommerce = Nothing
        Forms.frmCadastrarPedidoManualEcommerce = Nothing
    End Sub

    <Fact>
    Public Sub AjusteEcommerceComValorZeroERecusadoENadaEGravado()
        Dim loja = CInt(SqlEcom("INSERT INTO lojas (ativo, cnpj, descricao) VALUES ('t', @p0, 'Doca Ajuste') RETURNING id", "8" & Unico()))
        ' The form is created directly and shown without a dialog, with id_loja and data set
        ' before Show.
        Using msgs As New Mensagens, frm As New frmAjusteFinanceiroEcommerce
            frm.id_loja = loja
            frm.data = New Date(2024, 4, 1)
            frm.Show()
            frm.txtValor.Text = "0"
            frm.btnSalvar.PerformClick()
            ' A value of zero yields exactly one message, and the count below shows nothing was
            ' stored.
            Assert.Single(msgs.Textos)
        End Using
        Assert.Equal(0L, SqlEcom("SELECT COUNT(*) FROM ajustes_financeiros WHERE id_loja=@p0", loja))
    End Sub

    <Fact>
    Public Sub ComplementoComCodigoDeClienteQueNaoEstaNoBancoDeComplementosNaoEGravado()
        Dim franquia = CInt(Sql("INSERT INTO client (corporatename, inscription, franquia_ativa) VALUES (@p0, '55666777000199', TRUE) RETURNING id", "Franquia " & Unico()))
        Using msgs As New Mensagens, editor As New frmCadastrarComplementoFranquia()
            editor.Show()
            editor.cbxFranquia.SelectedItem = editor.cbxFranquia.Items.Cast(Of Object).Single(Function(i) TypeOf i Is Cliente AndAlso i.id = franquia)
            ' A client code that was never inserted into the complements ERP.
            editor.txtCodCliente.Text = "SEM" & Unico()
            editor.btnSalvar.PerformClick()
            Assert.Single(msgs.Textos)
        End Using
        ' The refused save leaves no licensed_franquia row for the franchise.
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM licensed_franquia WHERE franquia_id=@p0", franquia))
    End Sub

    <Fact>
    Public Sub BloqueadosComEstoqueListaOsProdutosBloqueadosComEstoqueDoFornecedorDaFranquia()
        Dim nome = "Licenciada Vitrine " & Unico()
        ' The licensee is also a supplier of the franchise ERP under the same name.
        Dim licenciado = NovoFornecedorFranquias(nome)
        Dim eanBloqueado = "789" & Unico(), eanSemEstoque = "788" & Unico(), eanLivre = "787" & Unico()
        ' Only the blocked EAN with stock should be listed. The blocked one with zero stock and
        ' the unblocked one with stock are there to be left out.
        NovoEstoqueVitrine(licenciado, eanBloqueado, True, 5)
        NovoEstoqueVitrine(licenciado, eanSemEstoque, True, 0)
        NovoEstoqueVitrine(licenciado, eanLivre, False, 8)
        Using msgs As New Mensagens
            Menu.BloqueadosComEstoqueToolStripMenuItem.PerformClick()
            Dim tela = Forms.frmProdutosBloqueadosVitrineEstoque
            ' cbxLicenciado holds plain name strings, so selecting by the name string works.
            tela.cbxLicenciado.SelectedItem = nome
            tela.btnConsultar.PerformClick()
            Assert.Equal({eanBloqueado}, tela.dtgDados.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ean").Value)).ToArray)
            ' Stock comes back as the text "5".
            Assert.Equal("5", tela.dtgDados.Rows(0).Cells("estoque").Value)
            ' Ocultar este ean permanentemente: the hidden EAN stays out of the next query.
            tela.dtgDados.CurrentCell = tela.dtgDados.Rows(0).Cells("ean")
            ' The first item of the grid's context menu acts on the current cell's EAN.
            tela.dtgDados.ContextMenuStrip.Items(0).PerformClick()
            tela.btnConsultar.PerformClick()
            Assert.Equal(0, tela.dtgDados.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub BloqueadosComEstoqueSemLicenciadoEscolhidoListaSoOsFornecedoresDaFranquia()
        Dim eanFornecedor = "786" & Unico(), eanOutro = "785" & Unico()
        NovoEstoqueVitrine(NovoFornecedorFranquias("Licenciada Fornecedora " & Unico()), eanFornecedor, True, 3)
        ' A licensee that is not a supplier in the franchise ERP, with a blocked EAN that has
        ' stock.
        NovoEstoqueVitrine(NovoLicenciado("Licenciada Fora da Franquia " & Unico()), eanOutro, True, 3)
        Using msgs As New Mensagens, tela As New frmProdutosBloqueadosVitrineEstoque
            tela.Show()
            tela.btnConsultar.PerformClick()
            ' Contains and DoesNotContain are used because other tests' rows may also be listed
            ' when no licensee is chosen.
            Dim eans = tela.dtgDados.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ean").Value)).ToList
            Assert.Contains(eanFornecedor, eans)
            Assert.DoesNotContain(eanOutro, eans)
        End Using
    End Sub
End Class
