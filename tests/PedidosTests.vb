Imports System.Reflection
Imports iTextSharp.text.pdf
Imports SIM_Galrovio

''' <summary>
''' Orders, order balances, price tables, sales exclusivity, automatic reports and the EAN change,
''' driven from frmMenu's items and the screens' own buttons.
''' </summary>
Public Class PedidosTests
    Implements IDisposable

    Private Shared Function Unico(prefixo As String) As String
        ' Appends the first 10 hex digits of a new GUID to the prefix, so every code, name and
        ' reference a test writes is its own and a query on it finds only that test's rows.
        Return prefixo & Guid.NewGuid.ToString("N").Substring(0, 10)
    End Function

    ''' <summary>A new licensee, never id 94: CalculoPedido keeps that licensee's cancelled lines among the active ones.</summary>
    Private Shared Function NovoLicenciado() As Integer
        ' Inserts an active, official licensee with a unique name and takes the id from RETURNING.
        Dim id = CInt(Sql("INSERT INTO licensed (name, active, oficial) VALUES (@p0, TRUE, TRUE) RETURNING id", Unico("Licenciado ")))
        ' If the serial hands out 94, that row is left behind and the function calls itself for
        ' the next id. It recurses until the id differs from 94.
        Return If(id = 94, NovoLicenciado(), id)
    End Function

    Private Shared Function NovoProduto(licenciado As Integer, referencia As String) As Integer
        Return CInt(Sql("INSERT INTO product (licensed_id, reference, description, ean, integrationid) VALUES (@p0, @p1, @p2, @p3, @p4) RETURNING id",
                        licenciado, referencia, "Produto " & referencia, Unico("789"), Unico("INT-")))
    End Function

    Private Shared Function NovoPedido(licenciado As Integer, codigo As String, Optional tipo As Object = Nothing, Optional integracao As String = Nothing) As Integer
        ' Every order is unvalidated and at version '1', emitted today. The client inscription is
        ' "CNPJ" plus the code, which the opened order is checked against. The type and
        ' integration id stay NULL unless given.
        Return CInt(Sql("INSERT INTO orders (licensed_id, code, emissiondate, clientinscriptiononclient, type_id, validated, integrationid, versionnumber) VALUES (@p0, @p1, @p2, @p3, @p4, FALSE, @p5, '1') RETURNING id",
                        licenciado, codigo, Today, "CNPJ" & codigo, tipo, integracao))
    End Function

    Private Shared Function NovoItem(pedido As Integer, produto As Integer, qtde As Decimal, preco As Decimal, Optional motivo As String = Nothing,
                                     Optional desconto As Decimal = 0, Optional ipi As Decimal = 0, Optional ean As String = Nothing) As Integer
        ' Reason, discount, IPI and client EAN default to NULL or 0. A non-NULL reason is what the
        ' audit and balance tests use to mark a line as cancelled.
        Return CInt(Sql("INSERT INTO order_item (order_id, product_id, amount, price, cancelationreason, discount, ipi, producteanonclient) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7) RETURNING id",
                        pedido, produto, qtde, preco, motivo, desconto, ipi, ean))
    End Function

    Private Shared Sub DuploClique(dtg As DataGridView, linha As Integer)
        ' Calls the grid's protected OnCellDoubleClick through reflection on column 0 of the given
        ' row. The form's CellDoubleClick handlers therefore run just as for a real double-click,
        ' with no mouse input.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dtg, {New DataGridViewCellEventArgs(0, linha)})
    End Sub

    ''' <summary>Orders query → double-click on the order's row, as the user opens an order.</summary>
    Private Shared Function AbrirPedido(codigo As String) As frmDetalhaItensPedido
        ' Opens the query from its menu item and filters it by this order's code.
        Dim consulta = AbrirPeloMenu(Of frmConsultaPedidos)(Function(m) m.ConsultaPedidoTempToolStripMenuItem)
        consulta.txtPedido.Text = codigo
        consulta.btnConsultar.PerformClick()
        ' Exactly one row is required, so the double-click below opens this order and not another
        ' test's.
        Assert.Equal(1, consulta.dtgDados.RowCount)
        DuploClique(consulta.dtgDados, 0)
        ' The double-click handler is expected to show the default instance, so the form is read
        ' from Forms and not from the grid.
        Return Forms.frmDetalhaItensPedido
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the collection first, because disposing a form takes it out of OpenForms
        ' while the loop is still walking it. The menu is skipped here and reset at the end.
        For Each frm In Application.OpenForms.Cast(Of Form).Where(Function(f) TypeOf f IsNot frmMenu).ToList()
            frm.Dispose()
        Next
        ' Screens hosted as child controls inside the menu's tab pages are not in OpenForms, so
        ' they are gathered from every TabPage and disposed separately.
        For Each frm In Forms.frmMenu.tbcGuias.TabPages.Cast(Of TabPage).SelectMany(Function(a) a.Controls.OfType(Of Form)).ToList()
            frm.Dispose()
        Next
        ' Clearing the default menu instance makes the next test build a new frmMenu with empty
        ' tabs.
        SIM_Galrovio.My.MyProject.Forms.frmMenu = Nothing
    End Sub

    <Fact>
    Public Sub PedidoAbertoDaConsultaMostraOsItensESalvarGravaTipoEConferido()
        Dim lic = NovoLicenciado()
        Dim tipoAntigo = CInt(Sql("INSERT INTO order_type (name) VALUES (@p0) RETURNING id", Unico("Venda ")))
        Dim tipoNovo = CInt(Sql("INSERT INTO order_type (name) VALUES (@p0) RETURNING id", Unico("Bonificação ")))
        Dim referencia = Unico("REF")
        Dim codigo = Unico("P")
        Dim pedido = NovoPedido(lic, codigo, tipoAntigo)
        Dim produto = NovoProduto(lic, referencia)
        NovoItem(pedido, produto, 10, 12.5D)
        ' A line whose reason was left blank is not cancelled.
        NovoItem(pedido, produto, 2, 12.5D, motivo:="")

        ' The order detail should show one row per product, with the two lines summed.
        Dim detalhe = AbrirPedido(codigo)
        Assert.Equal("CNPJ" & codigo, detalhe.txtCnpj.Text)
        Assert.Equal(1, detalhe.dtgDados.RowCount)
        Assert.Equal(referencia, detalhe.dtgDados.Item("referencia", 0).Value)
        ' The summed lines give 10 + 2 = 12 units at 12,50, so the total is 150,00. The value is
        ' formatted with a comma separator and two decimals.
        Assert.Equal("150,00", detalhe.dtgDados.Item("valorTotal", 0).Value)

        ' Type items read "id-name", so the search for the new id followed by "-" selects the new
        ' type.
        detalhe.cbxTipoPedido.SelectedIndex = detalhe.cbxTipoPedido.FindString(tipoNovo & "-")
        detalhe.ckConferido.Checked = True
        ' The save's messages are collected inside Mensagens for as long as the click runs.
        Using m As New Mensagens
            detalhe.btnSalvar.PerformClick()
        End Using
        Assert.Equal(tipoNovo, CInt(Sql("SELECT type_id FROM orders WHERE id=@p0", pedido)))
        Assert.True(CBool(Sql("SELECT conferred FROM orders WHERE id=@p0", pedido)))
        ' After the save, the query behind the detail has to show the new type in its first row,
        ' so the save also refreshes that grid.
        Assert.Equal(tipoNovo, CInt(Forms.frmConsultaPedidos.dtgDados.Item("type_id", 0).Value))
    End Sub

    <Fact>
    Public Sub GerarRelatorioEscreveUmPdfComOsItensDoPedido()
        Dim lic = NovoLicenciado()
        Dim referencia = Unico("PDF")
        Dim codigo = Unico("P")
        NovoItem(NovoPedido(lic, codigo), NovoProduto(lic, referencia), 3, 20D)
        ' The file is deleted first, so reading it below proves that this click wrote it.
        Dim arquivo = IO.Path.Combine(Application.StartupPath, "relatorioPedido.pdf")
        IO.File.Delete(arquivo)

        ' run.sh gives the tests an xdg-open that logs each name it is given.
        Dim registro = IO.Path.Combine(If(Environment.GetEnvironmentVariable("STUB_DIR"), "/tmp/simgalrovio-stubs"), "bin", "xdg-open.log")
        ' Counts how often the log already holds this exact path, so earlier runs do not make the
        ' assertion pass.
        Dim antes = If(IO.File.Exists(registro), IO.File.ReadAllLines(registro).Count(Function(l) l = arquivo), 0)

        Dim detalhe = AbrirPedido(codigo)
        detalhe.btnGerarRelatorio.PerformClick()

        ' iTextSharp returns the raw content stream of page 1. It is decoded as code page 1252 so
        ' the shown text can be matched as "(…)Tj" operators.
        Dim conteudo = Text.Encoding.GetEncoding(1252).GetString(New PdfReader(arquivo).GetPageContent(1))
        Assert.Contains("(Produto " & referencia & ")Tj", conteudo)
        ' 3 units at 20 gives the 60,00 line total.
        Assert.Contains("(60,00)Tj", conteudo)
        ' The opener's log must hold the PDF's path exactly once more than before the click.
        Assert.True(Registrou(registro, arquivo, antes + 1))
    End Sub

    ''' <summary>
    ''' CalculoPedido totals the items of the previous revision: cancellations come off the balance and
    ''' the discount and IPI are prorated to it; a product whose balance changed since is highlighted.
    ''' </summary>
    <Fact>
    Public Sub ItensAuditadosSomamPeloCalculoPedidoEDestacamOQueMudou()
        Dim lic = NovoLicenciado()
        Dim refMudou = Unico("AUD")
        Dim refIgual = Unico("AUD")
        Dim codigo = Unico("P")
        Dim pedido = NovoPedido(lic, codigo)
        Dim produtoMudou = NovoProduto(lic, refMudou)
        Dim produtoIgual = NovoProduto(lic, refIgual)
        Dim itemMudou = NovoItem(pedido, produtoMudou, 12, 11.2D, desconto:=1, ipi:=5)
        Dim itemIgual = NovoItem(pedido, produtoIgual, 2, 5D)
        ' The order has audit revisions 1 and 2. Every item audit row below is written only under
        ' revision 1, the earlier one.
        Sql("INSERT INTO orders_aud (id, rev, revtype) VALUES (@p0, 1, 0), (@p0, 2, 1)", pedido)
        Dim aud = "INSERT INTO order_item_aud (id, rev, revtype, order_id, product_id, amount, price, discount, ipi, cancelationreason) VALUES (@p0, 1, 0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)"
        ' In revision 1 the changed product had 10 units with discount 1 and IPI 5. It now has 12,
        ' which is why it gets highlighted.
        Sql(aud, itemMudou, pedido, produtoMudou, 10, 11.2D, 1, 5, Nothing)
        ' Adding 100000 gives an audit id that no live item has. This line exists only in the
        ' revision, cancelled with 3 units.
        Sql(aud, itemMudou + 100000, pedido, produtoMudou, 3, 11.2D, 1, 0, "Cliente desistiu")
        Sql(aud, itemIgual, pedido, produtoIgual, 2, 5D, 0, 0, Nothing)

        Dim detalhe = AbrirPedido(codigo)
        Dim rev = detalhe.dtgDadosRev
        Dim total = rev.Rows(rev.RowCount - 1)
        Assert.Equal("TOTAL:", total.Cells("rev_referencia").Value)
        ' The balance is 10 − 3 cancelled + 2 = 9.
        Assert.Equal(9D, CDec(total.Cells("rev_Saldo").Value))
        Assert.Equal("7,00", total.Cells("rev_descontototal").Value)
        ' The expected figures work out as 7 × 11,20 − 7 discount + 2 × 5 = 81,40. The 84,90 with
        ' IPI adds 3,50, which is the IPI of 5 taken as 5 × 7 / 10.
        Assert.Equal("81,40", total.Cells("rev_valorTotal").Value)
        Assert.Equal("84,90", total.Cells("rev_totalIpi").Value)

        ' Single fails unless the reference appears in exactly one row of the current-items grid.
        Dim linha = Function(r As String) detalhe.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(l) l.Cells("referencia").Value = r)
        ' The highlight is the reference cell's back colour. The unchanged product, with 2 units
        ' in both places, must not get it.
        Assert.Equal(Drawing.Color.RoyalBlue, linha(refMudou).Cells("referencia").Style.BackColor)
        Assert.NotEqual(Drawing.Color.RoyalBlue, linha(refIgual).Cells("referencia").Style.BackColor)
    End Sub

    <Fact>
    Public Sub SaldoDoPedidoDetalhaPedidoCanceladoEFaturadoPorProduto()
        Dim lic = NovoLicenciado()
        Dim referencia = Unico("SAL")
        Dim codigo = Unico("P")
        Dim pedido = NovoPedido(lic, codigo)
        Dim produto = NovoProduto(lic, referencia)
        Dim item = NovoItem(pedido, produto, 10, 4D)
        ' A cancelled line of 3 units of the same product. The balance screen reports it apart
        ' from the 10 ordered.
        NovoItem(pedido, produto, 3, 4D, "Cliente desistiu")
        ' An uncancelled invoice of this licensee. Its single item of 4 units is linked only to
        ' the 10-unit line.
        Dim nota = CInt(Sql("INSERT INTO invoice (licensed_id, number, date, cancelled) VALUES (@p0, '1', @p1, FALSE) RETURNING id", lic, Today))
        Dim itemNota = CInt(Sql("INSERT INTO invoice_item (invoice_id, amount) VALUES (@p0, 4) RETURNING id", nota))
        Sql("INSERT INTO invoice_item_order_item (invoice_item_id, orderitems_id) VALUES (@p0, @p1)", itemNota, item)

        Dim saldos = AbrirPeloMenu(Of frmConsultaPedidosSaldos)(Function(m) m.ConsultaSaldoPedidosToolStripMenuItem)
        ' Licensee items are MeuItemData; the one whose Valor is this licensee's id is selected.
        saldos.cbxLicenciado.SelectedItem = saldos.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) i.Valor = lic)
        saldos.btnConsultar.PerformClick()
        Assert.Equal(1, saldos.dtgDados.RowCount)
        ' The order's value is its balance, 3 units × 4 = 12.
        Assert.Equal(12D, CDec(saldos.dtgDados.Item("cValorProdutos", 0).Value))
        DuploClique(saldos.dtgDados, 0)

        Dim itens = Forms.frmDetalhaItensSaldoPedido.dtgDados
        Assert.Equal(1, itens.RowCount)
        Assert.Equal(referencia, itens.Item("referencia", 0).Value)
        ' Ordered 10, cancelled 3 and invoiced 4 leave a balance of 10 − 3 − 4 = 3.
        Assert.Equal({10, 3, 4, 3}, {CInt(itens.Item("qtdePedido", 0).Value), CInt(itens.Item("qtdeCancelada", 0).Value), CInt(itens.Item("qtdeFaturada", 0).Value), CInt(itens.Item("saldo", 0).Value)})
        Assert.Equal(12D, CDec(itens.Item("valorSaldo", 0).Value))
    End Sub

    <Fact>
    Public Sub ConsultaSaldoPedidosExportaAGradeParaOExcel()
        Dim lic = NovoLicenciado()
        Dim codigo = Unico("P")
        NovoItem(NovoPedido(lic, codigo), NovoProduto(lic, Unico("XLS")), 2, 5D)
        ' The export's file in the temp folder is deleted first, so only this click can produce
        ' it.
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "ExportacaoSIM.xls")
        IO.File.Delete(arquivo)
        Dim saldos = AbrirPeloMenu(Of frmConsultaPedidosSaldos)(Function(m) m.ConsultaSaldoPedidosToolStripMenuItem)
        saldos.cbxLicenciado.SelectedItem = saldos.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) i.Valor = lic)
        saldos.btnConsultar.PerformClick()
        ' Whatever messages the export raises are gathered by Mensagens around the click.
        Using m As New Mensagens
            saldos.btnExportarExcel.PerformClick()
        End Using
        Using lido = IO.File.OpenRead(arquivo), livro As New ClosedXML.Excel.XLWorkbook(lido)
            ' Row 2 is the first data row under the header. Columns are 1-based in ClosedXML, so
            ' the grid column index is offset by one.
            Assert.Equal(codigo, livro.Worksheet(1).Cell(2, saldos.cNumero.Index + 1).GetString())
        End Using
    End Sub

    Private Shared Function ItemPendente(lic As Integer, preco As Decimal) As String
        ' Makes a new product for the licensee and reads back its generated integration id. The id
        ' is what links the pending row to the product.
        Dim integracao = CStr(Sql("SELECT integrationid FROM product WHERE id=@p0", NovoProduto(lic, Unico("TAB"))))
        ' The same price fills both price columns, so the value read back as preco7 is the one
        ' given.
        Sql("INSERT INTO sim_tabela_preco_temp (sim_product_integrationid, sim_preco, sim_preco_7) VALUES (@p0, @p1, @p1)", integracao, preco)
        Return integracao
    End Function

    Private Shared Function GerarTabelaDosPendentes(lic As Integer) As frmCadastrarTabelaPreco
        Dim pendentes = AbrirPeloMenu(Of frmItensPendentesTabelaPreco)(Function(m) m.ItensPendentesToolStripMenuItem)
        ' Licensee items read "id-name", so the search for the id followed by "-" picks this
        ' licensee.
        pendentes.cbxLicenciado.SelectedIndex = pendentes.cbxLicenciado.FindString(lic & "-")
        ' A new licensee has only the one pending item just made.
        Assert.Equal(1, pendentes.dtgDados.RowCount)
        ' Only ticked rows go into the generated table.
        pendentes.dtgDados.Item("selecionar", 0).Value = True
        pendentes.btnGerarTabela.PerformClick()
        Return Forms.frmCadastrarTabelaPreco
    End Function

    <Fact>
    Public Sub ItensPendentesMarcadosAbremUmaTabelaNovaComEles()
        Dim lic = NovoLicenciado()
        Dim integracao = ItemPendente(lic, 49.9D)

        Dim tabela = GerarTabelaDosPendentes(lic)
        Assert.Equal(1, tabela.dtgDados.RowCount)
        Assert.Equal(integracao, tabela.dtgDados.Item("integrationid", 0).Value)
        Assert.Equal(49.9D, CDec(tabela.dtgDados.Item("preco7", 0).Value))
        ' The new table opens with the pending items' licensee already chosen.
        Assert.StartsWith(lic & "-", tabela.cbxLicenciado.Text)
    End Sub

    <Fact>
    Public Sub ItemPendenteJaAtivoEmOutraTabelaNaoEntraNaNovaEContinuaPendente()
        Dim lic = NovoLicenciado()
        Dim integracao = ItemPendente(lic, 10D)
        Dim ativa = Unico("TABELA ")
        ' The next id as the program takes it (MAX + 1), not the serial's.
        Dim idAtiva = CInt(Sql("INSERT INTO sim_tabela_preco (id, licensed_id, sim_nome, sim_active) SELECT COALESCE(MAX(id), 0) + 1, @p0, @p1, TRUE FROM sim_tabela_preco RETURNING id", lic, ativa))
        ' The item row's id is taken from the product's id, which is unique per product. It
        ' activates this product's integration id in the existing active table.
        Sql("INSERT INTO sim_tabela_preco_itens (id, sim_tabela_id, sim_product_integrationid, sim_active) SELECT id, @p0, @p1, TRUE FROM product WHERE integrationid=@p1", idAtiva, integracao)

        Dim tabela = GerarTabelaDosPendentes(lic)
        tabela.txtNome.Text = Unico("NOVA ")
        tabela.txtDescricao.Text = "Tabela do teste"
        Using m As New Mensagens
            tabela.btnSalvar.PerformClick()
            ' The save is refused with one message naming the table that already holds the item.
            Assert.EndsWith(" já está ativo na tabela " & ativa, m.Textos.Single())
        End Using
        ' The name is looked up in upper case, which is the form in which a saved table would be
        ' stored. No table with it may exist.
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM sim_tabela_preco WHERE sim_nome=@p0", tabela.txtNome.Text.ToUpper())))
        ' The refused item keeps its row in the pending table.
        Assert.Equal(1L, CLng(Sql("SELECT COUNT(*) FROM sim_tabela_preco_temp WHERE sim_product_integrationid=@p0", integracao)))
    End Sub

    <Fact>
    Public Sub TabelasGeradasDosPendentesSalvamCadaUmaComSeuId()
        Dim ids As New List(Of Integer)
        ' Two licensees, each with one pending item, go through the same save so that their two
        ' tables can be compared.
        For vez = 1 To 2
            Dim lic = NovoLicenciado()
            Dim integracao = ItemPendente(lic, 10D)
            Dim tabela = GerarTabelaDosPendentes(lic)
            tabela.txtNome.Text = Unico("NOVA ")
            tabela.txtDescricao.Text = "Tabela do teste"
            Using m As New Mensagens
                tabela.btnSalvar.PerformClick()
                Assert.Equal({"Tabela cadastrada com sucesso."}, m.Textos)
            End Using
            ids.Add(CInt(Sql("SELECT sim_tabela_id FROM sim_tabela_preco_itens WHERE sim_product_integrationid=@p0", integracao)))
        Next
        ' Neither item may point at table 0, and the two tables must have different ids. This
        ' checks that each save takes a new id.
        Assert.DoesNotContain(0, ids)
        Assert.NotEqual(ids(0), ids(1))
    End Sub

    <Fact>
    Public Sub ExclusividadeListaAsRegrasEAbreARegraParaEdicao()
        Dim lic = NovoLicenciado()
        Dim regra = Unico("Regra ")
        ' An active rule with every order and invoice date set to today.
        Sql("INSERT INTO exclusividade_venda (licensed_id, descricao, ativo, data_inicial_pedido, data_final_pedido, data_inicial_nota, data_final_nota) VALUES (@p0, @p1, TRUE, @p2, @p2, @p2, @p2)", lic, regra, Today)

        Dim lista = AbrirPeloMenu(Of frmExclusividadeVendas)(Function(m) m.CadastrarExclusividadeToolStripMenuItem)
        Dim linha = lista.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("descricao").Value = regra)
        ' The list shows "X" in the active column for an active rule.
        Assert.Equal("X", linha.Cells("ativo").Value)
        DuploClique(lista.dtgDados, linha.Index)

        ' The editor is looked up in OpenForms and must be the only open instance.
        Dim editor = Application.OpenForms.OfType(Of frmCadastrarExclusividadeVendas).Single()
        Assert.Equal(regra, editor.txtNomeRegra.Text)
    End Sub

    ''' <summary>Acts once on the first visible form of type T, from inside the modal loop that shows it.</summary>
    Private Class NaJanela(Of T As Form)
        Implements IDisposable
        ''' <summary>
        ''' Polls every 50 ms from the moment the helper is built, before the click that opens the
        ''' dialog.
        ''' </summary>
        Private WithEvents relogio As New Timer With {.Interval = 50}
        Private ReadOnly acao As Action(Of T)

        Sub New(acao As Action(Of T))
            Me.acao = acao
            relogio.Start()
        End Sub

        Private Sub relogio_Tick(sender As Object, e As EventArgs) Handles relogio.Tick
            Dim frm = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
            If frm Is Nothing Then Exit Sub
            ' Stopping before the action runs makes it run only once. A button inside the action
            ' that closes or reopens the form cannot trigger it again.
            relogio.Stop()
            acao(frm)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stops the timer when the form never appeared, so it does not fire in a later test.
            relogio.Stop()
        End Sub
    End Class

    <Fact>
    Public Sub BuscaProdutoAchaSoOsProdutosDosLicenciadosDaRegraEDevolveAReferencia()
        Dim lic = NovoLicenciado()
        Dim prefixo = Unico("BUS")
        NovoProduto(lic, prefixo & "A")
        ' A product with the same prefix but from another licensee. The search must leave it out.
        NovoProduto(NovoLicenciado(), prefixo & "B")
        Dim editor As New frmCadastrarExclusividadeVendas()
        editor.Show()
        ' Each licensee row keeps its id in Tag. Ticking cell 0 adds only this licensee to the
        ' rule.
        editor.dtgLicenciados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Tag) = lic).Cells(0).Value = True
        editor.TabControl1.SelectedTab = editor.TabPage2

        ' Stays at -1 unless the action ran, so a dialog that never opened fails the assertion on
        ' the count.
        Dim achados As Integer = -1
        Using m As New Mensagens, busca As New NaJanela(Of frmBuscaProduto)(
            Sub(frm)
                frm.txtPesquisa.Text = prefixo
                frm.btnPesquisar.PerformClick()
                achados = frm.dtgDados.RowCount
                frm.dtgDados.Rows(0).Selected = True
                frm.btnSelecionar.PerformClick()
            End Sub)
            ' The product search opens modally from this click. NaJanela fills it, selects row 0
            ' and confirms it inside that modal loop.
            editor.btnPesquisarProduto.PerformClick()
        End Using
        Assert.Equal(1, achados)
        ' The selected product's reference is written into the references field.
        Assert.Equal(prefixo & "A", editor.txtReferencias.Text)
    End Sub

    Private Shared Function LogSimMaster() As String
        ' STUB_SIMMASTER_LOG overrides the path. Otherwise the log is simmaster.log in STUB_DIR,
        ' or in /tmp/simgalrovio-stubs.
        Dim arquivo = If(Environment.GetEnvironmentVariable("STUB_SIMMASTER_LOG"),
                         IO.Path.Combine(If(Environment.GetEnvironmentVariable("STUB_DIR"), "/tmp/simgalrovio-stubs"), "simmaster.log"))
        ' Returns an empty string when nothing was logged, so a missing call fails the Contains
        ' assertion and does not throw.
        Return If(IO.File.Exists(arquivo), IO.File.ReadAllText(arquivo), "")
    End Function

    <Fact>
    Public Sub AlterarEanDoPedidoGravaLogERevalidaNoSimMaster()
        Dim lic = NovoLicenciado()
        Dim eanAntigo = Unico("789")
        Dim integracao = Unico("TOKEN:")
        ' The order is given an integration id starting with "TOKEN:". The revalidation call is
        ' expected to log it below.
        Dim pedido = NovoPedido(lic, Unico("P"), integracao:=integracao)
        ' The item's client EAN is the old one, which the screen's search by EAN finds.
        Dim item = NovoItem(pedido, NovoProduto(lic, Unico("EAN")), 1, 1D, ean:=eanAntigo)

        Dim tela = AbrirPeloMenu(Of frmAlterarEanNotaPedido)(Function(m) m.AlterarEANPedidoNotaToolStripMenuItem)
        tela.cbxLicenciado.SelectedItem = tela.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) i.Valor = lic)
        tela.txtEan.Text = eanAntigo
        tela.btnConsultar.PerformClick()
        Assert.Equal(1, tela.dtgPedidos.RowCount)
        ' Only ticked orders are changed.
        tela.dtgPedidos.Item("cpCheck", 0).Value = True
        tela.txtEanNovo.Text = "7890000000017"
        tela.txtMotivo.Text = "EAN trocado pelo fornecedor"
        Using m As New Mensagens
            tela.btnSalvar.PerformClick()
            Assert.Equal("Concluído", m.Textos.Single())
        End Using

        Assert.Equal("7890000000017", CStr(Sql("SELECT producteanonclient FROM order_item WHERE id=@p0", item)))
        ' The change is logged as a 'PEDIDO' entry for the licensee, with the EAN it replaced.
        Assert.Equal(eanAntigo, CStr(Sql("SELECT ean_anterior FROM log_alteracao_ean WHERE licensed_id=@p0 AND tipo='PEDIDO'", lic)))
        ' The log must hold a tab-separated line made of revalidateOrder, TOKEN and the order's
        ' full integration id.
        Assert.Contains("revalidateOrder" & vbTab & "TOKEN" & vbTab & integracao, LogSimMaster())
    End Sub

    <Fact>
    Public Sub VerLogListaAsAlteracoesDeEan()
        Dim eanNovo = Unico("790")
        ' The log row is written directly, as user id 1 with a unique new EAN, so it can be picked
        ' out of the list.
        Sql("INSERT INTO log_alteracao_ean (data, usuario_id, tipo, licensed_id, numero_pedido_nota, ean_anterior, ean_novo, motivo) VALUES (@p0, 1, 'NOTA', @p1, '123', '7890000000000', @p2, 'Troca no teste')",
            Now, NovoLicenciado(), eanNovo)

        Dim tela = AbrirPeloMenu(Of frmAlterarEanNotaPedido)(Function(m) m.AlterarEANPedidoNotaToolStripMenuItem)
        tela.btnVerLog.PerformClick()

        Dim linha = Forms.frmLogAlteracaoEan.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("eanNovo").Value = eanNovo)
        ' The log shows the user's name, and the user with id 1 is expected to be named
        ' Administrador.
        Assert.Equal("Administrador", linha.Cells("usuario").Value)
        Assert.Equal("7890000000000", linha.Cells("eanAnterior").Value)
    End Sub

    <Fact>
    Public Sub OportunidadeLicenciadosNovoRelatorioSalvoApareceNaLista()
        Dim lic = NovoLicenciado()
        Dim email = Unico("oportunidade") & "@teste.local"
        Dim lista = AbrirPeloMenu(Of frmOportunidadeLicenciados)(Function(m) m.OportunidadeLicenciadosToolStripMenuItem)
        lista.btnNovo.PerformClick()

        Dim editor = Forms.frmCadastrarRelatorioOportunidadeLicenciado
        editor.cbxLicenciado.SelectedItem = editor.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) i.Valor = lic)
        ' The licensee is ticked in the checklist at the index of its own MeuItemData item.
        editor.chkLicenciado.SetItemChecked(editor.chkLicenciado.Items.IndexOf(editor.chkLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) i.Valor = lic)), True)
        editor.txtDiasPesquisa.Text = "30"
        ' The ticket is typed with a comma decimal separator and is later read back as 1500.5.
        editor.txtTicket.Text = "1500,50"
        editor.txtEmail.Text = email
        Using m As New Mensagens
            editor.btnSalvar.PerformClick()
        End Using

        Dim linha = lista.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("email").Value = email)
        Assert.Equal(30, CInt(linha.Cells("diasPesquisa").Value))
        Assert.Equal("X", linha.Cells("ativo").Value)
        ' Reopening the saved report by double-click and saving it again must succeed with exactly
        ' one message.
        DuploClique(lista.dtgDados, linha.Index)
        Using m As New Mensagens
            Forms.frmCadastrarRelatorioOportunidadeLicenciado.btnSalvar.PerformClick()
            Assert.Equal({"Relatório registrado com sucesso."}, m.Textos)
        End Using
        Assert.Equal(1500.5D, CDec(Sql("SELECT ticket_medio_minimo FROM relatorio_oportunidade_licenciado WHERE email=@p0", email)))
    End Sub

    <Fact>
    Public Sub RecuperacaoClienteNovoRelatorioSalvoApareceNaLista()
        Dim lic = NovoLicenciado()
        Dim email = Unico("recuperacao") & "@teste.local"
        Dim lista = AbrirPeloMenu(Of frmRecuperacaoCliente)(Function(m) m.RecuperaçãoDeClientesToolStripMenuItem)
        lista.btnNovo.PerformClick()

        Dim editor = Forms.frmCadastrarRelatorioRecuperacaoCliente
        editor.cbxLicenciado.SelectedItem = editor.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) i.Valor = lic)
        editor.txtDiasPesquisa.Text = "90"
        editor.txtDiasSemCompra.Text = "60"
        editor.txtTicket.Text = "1500,50"
        editor.txtEstado.Text = "RJ,SP"
        editor.txtEmail.Text = email
        Using m As New Mensagens
            editor.btnSalvar.PerformClick()
        End Using

        Dim linha = lista.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("email").Value = email)
        ' The list's diasSemCompras column shows the 60 days typed in txtDiasSemCompra.
        Assert.Equal(60, CInt(linha.Cells("diasSemCompras").Value))
        Assert.Equal("X", linha.Cells("ativo").Value)
        DuploClique(lista.dtgDados, linha.Index)
        Using m As New Mensagens
            Forms.frmCadastrarRelatorioRecuperacaoCliente.btnSalvar.PerformClick()
        End Using
        ' The ticket is stored with two decimals. The states typed as "RJ,SP" are stored as the
        ' quoted list 'RJ','SP'.
        Assert.Equal("1500.50|'RJ','SP'", Sql("SELECT ticket_medio_minimo || '|' || estado FROM relatorio_recuperacao_cliente WHERE email=@p0", email))
    End Sub
End Class
