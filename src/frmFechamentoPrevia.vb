' Builds a preview of one store's monthly e-commerce closing and saves it as a closing on request.
' Orders and manual orders go into a sales grid with each order's commission and payout, financial
' adjustments go into a second grid, and the totals go into a summary grid. The caller sets data
' and cnpjLoja before showing the form. Load resolves the store id and calls reprocessar, which
' fills the form-level totals; carregaResumo shows them and btnSalvar_Click writes them, with
' every sales row, in one transaction. reprocessar runs again after each dialog closes and after
' an adjustment is removed.
Imports Npgsql

Public Class frmFechamentoPrevia
    ''' <summary>
    ''' Set by the caller before the form loads: data picks the month for order dates and the exact
    ''' date for manual orders and adjustments, and cnpjLoja picks the store.
    ''' </summary>
    Public data As Date
    Public cnpjLoja As String

    ''' <summary>
    ''' Running totals shared by the loaders, the summary and the save; the order loader resets its
    ''' totals and the adjustment loader resets its own on each run.
    ''' </summary>
    Dim strSQL As String
    Dim totalRepasse As Double = 0
    Dim totalProdutos As Double = 0
    Dim totalComissaoGalrovio As Double = 0
    Dim totalFreteRepasse As Double = 0
    Dim totalProdutosVenda As Double = 0
    Dim totalProdutosDevolucao As Double = 0
    Dim totalAjustesFinanceiros As Double = 0
    ''' <summary>
    ''' Set only in carregaPedidos, when the commission total reaches the threshold there.
    ''' </summary>
    Dim totalIR As Double = 0

    ''' <summary>
    ''' Resolved from cnpjLoja in Load; the manual-order and adjustment queries, both dialogs and
    ''' the saved closing all filter or link by it.
    ''' </summary>
    Dim id_loja As Integer = 0

    Private Sub frmFechamentoPrevia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgVendas.AllowUserToAddRows = False
        dtgVendas.RowHeadersVisible = False

        dtgResumo.AllowUserToAddRows = False
        dtgResumo.ColumnHeadersVisible = False
        dtgResumo.RowHeadersVisible = False

        dtgAjuste.AllowUserToAddRows = False
        dtgAjuste.RowHeadersVisible = False

        txtLicenciado.Enabled = False
        txtAnoMes.Enabled = False

        ' Must run before reprocessar, because carregaAjustes and the manual-order query filter on
        ' id_loja.
        id_loja = getIdLoja(cnpjLoja)

        reprocessar()
    End Sub

    ''' <summary>
    ''' carregaResumo must stay last, since it only displays totals that the two loaders above have
    ''' just recomputed; the two loaders fill separate totals, so their order between themselves
    ''' does not change the result.
    ''' </summary>
    Public Sub reprocessar()
        carregaAjustes()
        carregaPedidos()
        carregaResumo()
    End Sub

    ''' <summary>
    ''' Rebuilds the sales grid from two queries on one connection (store orders for the whole month
    ''' of data, then manual orders for that exact date) and accumulates product, sale, return,
    ''' freight, commission and payout totals row by row.
    ''' </summary>
    Public Sub carregaPedidos()
        dtgVendas.Rows.Clear()

        ' Faturado is the sum of preco*qty over the order's items. The marketplace is the one whose
        ' cod is the longest prefix of cod_pedido, and the extra commission values of the store's
        ' marketplace are added up, so each order gives one row.
        strSQL = "select
	p.id,
	p.cod_pedido,
	p.cnpj_loja,
	p.data_emissao_nf,
	p.cpf,
	p.cliente,
	p.nota,
	p.frete,
	p.desconto,
	p.ipi,
	p.id_sistema_pagamento,
	p.id_tipo,
	sp.descricao as desc_tipo_pgto,
	sp.desconto_fixo,
	sp.desconto_percentual,
    p.operacao,
	SUM(ip.preco*ip.qty) As Faturado,
    m.descricao as marketplace,	
	lm.percentual,
	lm.retem_repassa,
	lm.base_comissao,
	lmv.valor_percentual
from
	pedidos p
	left join item_pedido ip 
	on ip.id_pedido =p.id
	left join lojas l 
	on	l.cnpj = p.cnpj_loja
	left join sistemas_pagamento sp  
	on sp.id=p.id_sistema_pagamento 
    left join marketplace m 
	on m.id_mkt = (select id_mkt from marketplace where p.cod_pedido like cod ||'%' order by length(cod) desc limit 1)
	left join lojas_marketplace lm 
	on	lm.fk_lojas = l.id
	and lm.fk_marketplace = m.id_mkt
    left join (select lmc.id_loja_marketplace, sum(lmv.valor_percentual) as valor_percentual
    from relacoes_lojas_marketplace_comissoes lmc join lojas_marketplace_comissoes_valores lmv on lmv.id=lmc.id_comissao
    group by lmc.id_loja_marketplace) lmv
    on lmv.id_loja_marketplace=lm.id
where 
    data_emissao_nf >= " & cDateSQL(firstDayOfMonth(data)) & "
	and data_emissao_nf <= " & cDateSQL(lastDayOfMonth(data)) & "
	and p.cnpj_loja=" & cSQLString(cnpjLoja) & "
group by 	p.cod_pedido,
	p.id,
	p.cnpj_loja,
	p.data_emissao_nf,
	p.cpf,
	p.cliente,
	p.nota,
	p.frete,
	p.desconto,
	p.ipi,	
	p.id_sistema_pagamento,
	p.id_tipo,
	sp.descricao,
	sp.desconto_fixo,
	sp.desconto_percentual,
    p.operacao,
    m.descricao,
	lm.percentual,
	lm.retem_repassa,
	lm.base_comissao,
lmv.valor_percentual"
        ' Reset here because reprocessar runs many times on the same form; without this, each
        ' rerun would add onto the previous totals.
        totalComissaoGalrovio = 0
        totalProdutos = 0
        totalRepasse = 0
        totalProdutosDevolucao = 0
        totalProdutosVenda = 0
        totalFreteRepasse = 0

        ' Per-order working values, reset at the top of each row so a value from the previous
        ' order does not carry over.
        Dim desconto_fixo As Double = 0
        Dim faturado As Double = 0
        Dim comissao As Double = 0
        Dim repasse As Double = 0
        Dim desconto As Double = 0
        Dim frete As Double = 0
        Dim adicional As Double = 0

        Using conn = ConexaoDB.GetConnectionFechamentoEcommerce("")
            conn.Open()
            'CARREGA PEDIDOS
            Using dreader As IDataReader = getReader(conn, strSQL)
                While dreader.Read
                    desconto_fixo = 0
                    faturado = mCDec(dreader("Faturado"))
                    comissao = 0
                    repasse = 0
                    adicional = 0
                    desconto = mCDec(dreader("desconto"))
                    frete = mCDec(dreader("frete"))

                    dtgVendas.Rows.Add()

                    dtgVendas.Item(vPedido.Index, dtgVendas.RowCount - 1).Value = dreader("cod_pedido") & ""
                    ' The order id rides in the cell Tag and is saved later as id_pedido for the
                    ' closing row.
                    dtgVendas.Item(vPedido.Index, dtgVendas.RowCount - 1).Tag = mCInt(dreader("id"))
                    dtgVendas.Item(vCnpj.Index, dtgVendas.RowCount - 1).Value = dreader("cpf") & ""
                    dtgVendas.Item(vData.Index, dtgVendas.RowCount - 1).Value = CType(dreader("data_emissao_nf"), Date)
                    dtgVendas.Item(vCliente.Index, dtgVendas.RowCount - 1).Value = dreader("cliente") & ""
                    dtgVendas.Item(vFrete.Index, dtgVendas.RowCount - 1).Value = frete
                    dtgVendas.Item(vDesconto.Index, dtgVendas.RowCount - 1).Value = desconto
                    dtgVendas.Item(vIpi.Index, dtgVendas.RowCount - 1).Value = mCDec(dreader("ipi"))
                    dtgVendas.Item(vTipoPgto.Index, dtgVendas.RowCount - 1).Value = dreader("desc_tipo_pgto") & ""
                    dtgVendas.Item(vNota.Index, dtgVendas.RowCount - 1).Value = dreader("nota") & ""
                    dtgVendas.Item(vFaturado.Index, dtgVendas.RowCount - 1).Value = faturado
                    dtgVendas.Item(vRepasseFrete.Index, dtgVendas.RowCount - 1).Value = dreader("retem_repassa") & ""
                    dtgVendas.Item(vTipoCalculo.Index, dtgVendas.RowCount - 1).Value = dreader("base_comissao") & ""

                    ' Exact, case-sensitive match: only "produtos_frete" puts freight in the
                    ' commission base. Example: Faturado 200, frete 20, percentual 10 gives (200 +
                    ' 20) * 10 / 100 = 22; any other value gives 200 * 10 / 100 = 20.
                    If (dreader("base_comissao") & "") = "produtos_frete" Then
                        comissao = (mCDec(dreader("Faturado")) + mCDec(dreader("frete"))) * mCDec(dreader("percentual")) / 100
                    Else
                        comissao = mCDec(dreader("Faturado")) * mCDec(dreader("percentual")) / 100
                    End If

                    dtgVendas.Item(vPercentualComissao.Index, dtgVendas.RowCount - 1).Value = mCDec(dreader("percentual"))
                    dtgVendas.Item(vComissao.Index, dtgVendas.RowCount - 1).Value = comissao

                    dtgVendas.Item(vTotalFaturado.Index, dtgVendas.RowCount - 1).Value = faturado - desconto + frete

                    dtgVendas.Item(vMarketplace.Index, dtgVendas.RowCount - 1).Value = dreader("marketplace") & ""

                    ' Payment-system fees: the fixed fee plus a percentage of products and
                    ' freight. Example: fixed 2 and 1.5% of (200 + 20) gives 2 + 3.30 = 5.30. A
                    ' zero percentage adds nothing.
                    If mCDec(dreader("desconto_fixo")) > 0 Then
                        desconto_fixo += mCDec(dreader("desconto_fixo"))
                    End If

                    If mCDec(dreader("desconto_percentual")) >= 0 Then
                        desconto_fixo += ((faturado + frete) * (mCDec(dreader("desconto_percentual")) / 100))
                    End If

                    ' The extra commission is the summed extra percentage applied to the row's
                    ' total billed value, e.g. 210 * 1 / 100 = 2.10.
                    If Not mCDec(dreader("valor_percentual")) = 0 Then
                        adicional = dtgVendas.Item(vTotalFaturado.Index, dtgVendas.RowCount - 1).Value * (mCDec(dreader("valor_percentual")) / 100)
                    End If

                    dtgVendas.Item(vComissaoAdicional.Index, dtgVendas.RowCount - 1).Value = adicional

                    ' Example: 200 - 10 - 20 - 5.90 - 2.10 = 162. Freight is added only when the
                    ' relation passes it on ("repassa", in any case), giving 182.
                    repasse = faturado - desconto - comissao - desconto_fixo - adicional

                    If UCase(dreader("retem_repassa") & "") = "REPASSA" Then
                        repasse += frete
                        totalFreteRepasse += frete
                    End If

                    dtgVendas.Item(vRepasse.Index, dtgVendas.RowCount - 1).Value = repasse

                    ' id_tipo 1 marks a return and anything else a sale; only the sale/return
                    ' split and the label depend on it, while commission and payout are computed
                    ' the same way for both.
                    If mCInt(dreader("id_tipo")) = 1 Then
                        dtgVendas.Item(vComissao.Index, dtgVendas.RowCount - 1).Style.ForeColor = Color.Red
                        dtgVendas.Item(vTipoMovimento.Index, dtgVendas.RowCount - 1).Value = "Devolução"

                        totalProdutosDevolucao += (faturado - desconto)
                    Else
                        dtgVendas.Item(vTipoMovimento.Index, dtgVendas.RowCount - 1).Value = "Venda"
                        dtgVendas.Item(vComissao.Index, dtgVendas.RowCount - 1).Style.ForeColor = Color.Green

                        totalProdutosVenda += (faturado - desconto)
                    End If
                    dtgVendas.Item(vComissao.Index, dtgVendas.RowCount - 1).Style.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)

                    totalComissaoGalrovio += comissao
                    ' Sales and returns both add (faturado - desconto) here, so totalProdutos
                    ' equals totalProdutosVenda plus totalProdutosDevolucao.
                    totalProdutos += (faturado - desconto)
                    totalRepasse += repasse
                End While
                dreader.Close()
            End Using

            'Pedidos fora do SIM
            strSQL = "Select p.id, cod_pedido ,
	data,
	cpf,
	data_emissao_nf,
	Nota,
	desconto,
	frete,
	total_produtos as Faturado,	
    m.descricao as marketplace,	
    lm.percentual,
	lm.retem_repassa ,
	lm.base_comissao,
    2 as id_tipo
from
				pedidos_manuais p
	left join lojas l 
	on	l.id = p.id_loja
    left join marketplace m 
	on m.id_mkt = (select id_mkt from marketplace where p.cod_pedido like cod ||'%' order by length(cod) desc limit 1)
	left join lojas_marketplace lm 
	on	lm.fk_lojas = l.id
	and lm.fk_marketplace = m.id_mkt
where
	data = " & cDateSQL(data) & "
    And id_loja = " & id_loja

            Using dreader As IDataReader = getReader(conn, strSQL)
                While dreader.Read
                    ' desconto_fixo stays 0 in this loop, so manual orders carry no payment-system
                    ' fees.
                    desconto_fixo = 0
                    faturado = mCDec(dreader("Faturado"))
                    comissao = 0
                    repasse = 0
                    desconto = mCDec(dreader("desconto"))
                    frete = mCDec(dreader("frete"))

                    dtgVendas.Rows.Add()

                    dtgVendas.Item(vPedido.Index, dtgVendas.RowCount - 1).Value = dreader("cod_pedido") & ""
                    dtgVendas.Item(vPedido.Index, dtgVendas.RowCount - 1).Tag = mCInt(dreader("id"))
                    dtgVendas.Item(vCnpj.Index, dtgVendas.RowCount - 1).Value = dreader("cpf") & ""
                    ' The invoice date can be null on manual orders; in that case the date cell is
                    ' left empty.
                    If Not IsDBNull(dreader("data_emissao_nf")) Then
                        dtgVendas.Item(vData.Index, dtgVendas.RowCount - 1).Value = CType(dreader("data_emissao_nf"), Date)
                    End If

                    dtgVendas.Item(vFrete.Index, dtgVendas.RowCount - 1).Value = frete
                    dtgVendas.Item(vDesconto.Index, dtgVendas.RowCount - 1).Value = desconto
                    dtgVendas.Item(vNota.Index, dtgVendas.RowCount - 1).Value = dreader("nota") & ""
                    dtgVendas.Item(vFaturado.Index, dtgVendas.RowCount - 1).Value = faturado

                    If (dreader("base_comissao") & "") = "produtos_frete" Then
                        comissao = (mCDec(dreader("Faturado")) + mCDec(dreader("frete"))) * mCDec(dreader("percentual")) / 100
                    Else
                        comissao = mCDec(dreader("Faturado")) * mCDec(dreader("percentual")) / 100
                    End If
                    dtgVendas.Item(vPercentualComissao.Index, dtgVendas.RowCount - 1).Value = mCDec(dreader("percentual"))
                    dtgVendas.Item(vComissao.Index, dtgVendas.RowCount - 1).Value = comissao

                    dtgVendas.Item(vTotalFaturado.Index, dtgVendas.RowCount - 1).Value = faturado - desconto + frete

                    dtgVendas.Item(vMarketplace.Index, dtgVendas.RowCount - 1).Value = dreader("marketplace") & ""

                    ' Example: 200 - 10 - 20 - 0 = 170, plus freight 20 when the relation is
                    ' "repassa", giving 190; unlike store orders, no extra commission is
                    ' subtracted.
                    repasse = faturado - desconto - comissao - desconto_fixo

                    If UCase(dreader("retem_repassa") & "") = "REPASSA" Then
                        repasse += frete
                        totalFreteRepasse += frete
                    End If

                    dtgVendas.Item(vRepasse.Index, dtgVendas.RowCount - 1).Value = repasse

                    ' The query returns id_tipo 2 for every manual row, so this always takes the
                    ' sale branch.
                    If mCInt(dreader("id_tipo")) = 1 Then
                        dtgVendas.Item(vComissao.Index, dtgVendas.RowCount - 1).Style.ForeColor = Color.Red
                        dtgVendas.Item(vTipoMovimento.Index, dtgVendas.RowCount - 1).Value = "Devolução"

                        totalProdutosDevolucao += (faturado - desconto)
                    Else
                        dtgVendas.Item(vTipoMovimento.Index, dtgVendas.RowCount - 1).Value = "Venda"
                        dtgVendas.Item(vComissao.Index, dtgVendas.RowCount - 1).Style.ForeColor = Color.Green

                        totalProdutosVenda += (faturado - desconto)
                    End If
                    dtgVendas.Item(vComissao.Index, dtgVendas.RowCount - 1).Style.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)

                    totalComissaoGalrovio += comissao
                    totalProdutos += (faturado - desconto)
                    totalRepasse += repasse
                End While
                dreader.Close()
            End Using
        End Using

        'Imposto IR
        If totalComissaoGalrovio >= 666.66 Then
            totalIR = totalComissaoGalrovio * 0.015
            totalRepasse += totalIR
        End If
    End Sub

    ''' <summary>
    ''' Loads the store's adjustments for the exact date in data. Each adjustment id is kept in the
    ''' remove column's Tag for dtgAjuste_CellClick, and the summed values are added to the payout
    ''' in the summary and in the saved closing.
    ''' </summary>
    Public Sub carregaAjustes()
        dtgAjuste.Rows.Clear()
        totalAjustesFinanceiros = 0

        strSQL = "select id,
	valor,
	observacao
from
	ajustes_financeiros
where
	id_loja = " & id_loja & "
    and data=" & cDateSQL(data)

        Using conn = ConexaoDB.GetConnectionFechamentoEcommerce("")
            conn.Open()

            Using dreader As IDataReader = getReader(conn, strSQL)
                While dreader.Read
                    dtgAjuste.Rows.Add()
                    dtgAjuste.Item(aRemover.Index, dtgAjuste.RowCount - 1).Tag = dreader("id")
                    dtgAjuste.Item(aValor.Index, dtgAjuste.RowCount - 1).Value = mCDec(dreader("valor"))
                    dtgAjuste.Item(aObservacao.Index, dtgAjuste.RowCount - 1).Value = dreader("observacao") & ""
                    totalAjustesFinanceiros += mCDec(dreader("valor"))
                End While
                dreader.Close()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Only displays totals that the loaders have already computed, so it must run after them. The
    ''' final row adds adjustments to the payout, e.g. 1000 + (-50) = 950.
    ''' </summary>
    Public Sub carregaResumo()
        dtgResumo.Rows.Clear()
        ' Bold font is set on the whole columns so every summary row added below uses it.
        dtgResumo.Columns(rDescricao.Index).DefaultCellStyle.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)
        dtgResumo.Columns(rValor.Index).DefaultCellStyle.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)

        dtgResumo.Rows.Add()
        dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Produtos:"
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = totalProdutos

        dtgResumo.Rows.Add()
        dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Produtos Vendas:"
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = totalProdutosVenda

        dtgResumo.Rows.Add()
        dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Produtos Devolução:"
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = totalProdutosDevolucao
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Style.ForeColor = Color.Red

        dtgResumo.Rows.Add()
        dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Frete Repasse:"
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = totalFreteRepasse

        dtgResumo.Rows.Add()
        dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Comissão:"
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = totalComissaoGalrovio
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Style.ForeColor = Color.Green

        dtgResumo.Rows.Add()
        dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Ajustes:"
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = totalAjustesFinanceiros
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Style.ForeColor = Color.Green


        dtgResumo.Rows.Add()
        dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Imposto:"
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = totalIR
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Style.ForeColor = Color.Red

        dtgResumo.Rows.Add()
        dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Repasse:"
        ' Uses the same sum that btnSalvar_Click stores as valor_final_repasse, so the saved
        ' figure matches what is shown here.
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = totalRepasse + totalAjustesFinanceiros
        dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Style.ForeColor = Color.Green
    End Sub

    Private Sub dtgVendas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgVendas.CellContentClick
    End Sub

    ''' <summary>
    ''' Disposing the default form instance first means ShowDialog opens a fresh one with the fields
    ''' set here. ShowDialog blocks, so reprocessar picks up whatever the dialog saved.
    ''' </summary>
    Private Sub btnAdicionarAjuste_Click(sender As Object, e As EventArgs) Handles btnAdicionarAjuste.Click
        frmAjusteFinanceiroEcommerce.Dispose()
        frmAjusteFinanceiroEcommerce.cnpj_loja = cnpjLoja
        frmAjusteFinanceiroEcommerce.id_loja = id_loja
        frmAjusteFinanceiroEcommerce.data = data
        frmAjusteFinanceiroEcommerce.ShowDialog()
        reprocessar()
    End Sub

    ''' <summary>
    ''' Same pattern as the adjustment button, for registering a manual order that the second query
    ''' in carregaPedidos then loads.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmCadastrarPedidoManualEcommerce.Dispose()
        frmCadastrarPedidoManualEcommerce.cnpj_loja = cnpjLoja
        frmCadastrarPedidoManualEcommerce.id_loja = id_loja
        frmCadastrarPedidoManualEcommerce.data = data
        frmCadastrarPedidoManualEcommerce.ShowDialog()
        reprocessar()
    End Sub

    ''' <summary>
    ''' A click on any cell of a data row (header clicks give index -1) asks for confirmation and
    ''' deletes that adjustment by the id stored in the remove column's Tag, then recomputes
    ''' everything.
    ''' </summary>
    Private Sub dtgAjuste_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgAjuste.CellClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex >= 0 Then
                If MsgBox("Deseja remover este ajuste?", vbYesNo) = vbYes Then
                    Using conn = ConexaoDB.GetConnectionFechamentoEcommerce("")
                        conn.Open()
                        executaSqlNonQueryConexao(conn, "DELETE FROM ajustes_financeiros WHERE id=" & dtgAjuste.Item(aRemover.Index, e.RowIndex).Tag)
                        MsgBox("Ajuste removido.", vbInformation)
                    End Using
                    reprocessar()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves one fechamento header and one fechamento_pedido row per sales grid row inside a single
    ''' transaction. Any error rolls back and leaves the form open; success commits, refreshes the
    ''' pending-closings list and closes the form.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Me.Cursor = Cursors.WaitCursor
        Using conn = ConexaoDB.GetConnectionFechamentoEcommerce("")
            conn.Open()
            Dim id_fechamento As Integer
            Dim id_fechamento_pedido As Integer
            Dim transaction As NpgsqlTransaction
            transaction = conn.BeginTransaction
            id_fechamento = 0
            id_fechamento_pedido = 0

            ' New ids are the current maximum plus one for each table, taken once here; detail ids
            ' then grow by one per row.
            strSQL = "SELECT max(id) FROM fechamento"
            Using dreader As IDataReader = getReader(conn, strSQL)
                While dreader.Read
                    id_fechamento = mCInt(dreader(0))
                End While
                dreader.Close()
                id_fechamento += 1
            End Using

            strSQL = "SELECT max(id) FROM fechamento_pedido"
            Using dreader As IDataReader = getReader(conn, strSQL)
                While dreader.Read
                    id_fechamento_pedido = mCInt(dreader(0))
                End While
                dreader.Close()
                id_fechamento_pedido += 1
            End Using

            Dim strTabela As String = "fechamento"
            ' hCampos holds the id and link fields and hCampos2 the remaining columns; both go to
            ' SalvarSql with the table name, and a non-empty return string is treated as the error
            ' message.
            Dim hCampos As New Dictionary(Of String, String)
            Dim hCampos2 As New Dictionary(Of String, String)
            Dim strErro As String = ""
            Try
                'Fechamento
                hCampos.Add("id", id_fechamento)
                hCampos.Add("id_loja", id_loja)
                hCampos.Add("data_inicial", cDateSQL(data))

                hCampos2.Add("data_operacao", cTimeStampSQL(Now))
                hCampos2.Add("id_usuario", frmMenu.usuarioLogadoID)
                hCampos2.Add("valor_final_comissao", cSQLNumber(totalComissaoGalrovio))
                ' Same payout-plus-adjustments figure as the last summary row.
                hCampos2.Add("valor_final_repasse", cSQLNumber(totalRepasse + totalAjustesFinanceiros))
                hCampos2.Add("ajustamento_repasse", cSQLNumber(totalAjustesFinanceiros))
                hCampos2.Add("valor_final_produtos", cSQLNumber(totalProdutos))
                hCampos2.Add("valor_final_produtos_vendas", cSQLNumber(totalProdutosVenda))
                hCampos2.Add("valor_final_produtos_devolucao", cSQLNumber(totalProdutosDevolucao))
                hCampos2.Add("valor_final_frete_repasse", cSQLNumber(totalFreteRepasse))
                hCampos2.Add("valor_final_impostos", cSQLNumber(totalIR))


                strErro = SalvarSql(conn, hCampos, hCampos2, strTabela, False)
                If strErro <> "" Then
                    transaction.Rollback()
                    MsgBox("Erro ao fechar mês." & vbNewLine & vbNewLine & strErro)
                    Exit Sub
                End If


                strTabela = "fechamento_pedido"

                ' Values are read back from the grid cells, so each saved row holds exactly what
                ' the grid shows.
                For i As Integer = 0 To dtgVendas.RowCount - 1
                    hCampos.Clear()
                    hCampos2.Clear()

                    hCampos.Add("id", id_fechamento_pedido)
                    ' Links each detail row to the header inserted above.
                    hCampos.Add("id_fechamento", id_fechamento)

                    hCampos2.Add("id_pedido", mCInt(dtgVendas.Item(vPedido.Index, i).Tag))
                    hCampos2.Add("cod_pedido", cSQLString(dtgVendas.Item(vPedido.Index, i).Value))
                    hCampos2.Add("data", cDateSQL(dtgVendas.Item(vData.Index, i).Value))
                    hCampos2.Add("cpf", cSQLString(dtgVendas.Item(vCnpj.Index, i).Value))
                    hCampos2.Add("tipo_movimento", cSQLString(dtgVendas.Item(vTipoMovimento.Index, i).Value))
                    hCampos2.Add("tipo_pagamento", cSQLString(dtgVendas.Item(vTipoPgto.Index, i).Value))
                    hCampos2.Add("valor_produtos", cSQLNumber(dtgVendas.Item(vFaturado.Index, i).Value))
                    hCampos2.Add("valor_frete", cSQLNumber(dtgVendas.Item(vFrete.Index, i).Value))
                    hCampos2.Add("valor_faturado", cSQLNumber(dtgVendas.Item(vTotalFaturado.Index, i).Value))
                    hCampos2.Add("valor_ipi", cSQLNumber(dtgVendas.Item(vIpi.Index, i).Value))
                    hCampos2.Add("tipo_calculo", cSQLString(dtgVendas.Item(vTipoCalculo.Index, i).Value))
                    hCampos2.Add("frete_retem", cSQLString(dtgVendas.Item(vRepasseFrete.Index, i).Value))
                    hCampos2.Add("percentual_comissao", cSQLNumber(dtgVendas.Item(vPercentualComissao.Index, i).Value))
                    hCampos2.Add("comissao_adicional", cSQLNumber(dtgVendas.Item(vComissaoAdicional.Index, i).Value))
                    hCampos2.Add("valor_comissao", cSQLNumber(dtgVendas.Item(vComissao.Index, i).Value))
                    hCampos2.Add("valor_repasse", cSQLNumber(dtgVendas.Item(vRepasse.Index, i).Value))

                    strErro = SalvarSql(conn, hCampos, hCampos2, strTabela, False)

                    If strErro <> "" Then
                        transaction.Rollback()
                        MsgBox("Erro ao fechar mês." & vbNewLine & vbNewLine & strErro)
                        Exit Sub
                    End If

                    ' Advanced only after a successful insert, giving consecutive ids across the
                    ' rows of this closing.
                    id_fechamento_pedido += 1
                Next

                transaction.Commit()
                MsgBox("Fechamento realizado com sucesso.", vbInformation)
                Me.Cursor = Cursors.Default
                ' Refreshes the pending-closings form so the closed month no longer appears there.
                frmFechamentosEcomPendentes.carregaPendentes()
                Me.Close()
            Catch ex As Exception
                MsgBox("Erro ao fechar mês." & vbNewLine & vbNewLine & ex.Message)
                transaction.Rollback()
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        End Using
    End Sub
End Class
