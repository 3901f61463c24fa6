' Shows a finished e-commerce closing (fechamento) in three grids: the orders in the closing, the
' store's financial adjustments for the closing date, and a summary of stored final totals. The
' caller sets id_fechamento, id_loja and data before the form loads. Load sets up the grids and
' then calls carregarFechamento, which fills each grid from the e-commerce closing database. Each
' loader opens its own connection, builds its SQL by string concatenation into the shared strSQL
' field, and clears its grid before filling it.
Imports Npgsql
Public Class frmFechamentoEcomRealizado

    ''' <summary>
    ''' These public fields must be set before the form is shown, because Load reads them at once.
    ''' id_fechamento selects the orders and the summary, while id_loja together with data selects
    ''' the adjustments.
    ''' </summary>
    Public id_fechamento As Integer
    Public id_loja As Integer
    Public data As Date
    ''' <summary>
    ''' Shared by all three loaders. Each one overwrites it just before its query runs, so the
    ''' loaders must run one after another and not overlap.
    ''' </summary>
    Dim strSQL As String

    Private Sub frmFechamentoPrevia_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' With AllowUserToAddRows off, RowCount - 1 is always the row just added by Rows.Add,
        ' which every loader relies on when it fills cells. The summary grid hides its column
        ' headers because it is a plain label/value list.
        dtgVendas.AllowUserToAddRows = False
        dtgVendas.RowHeadersVisible = False

        dtgResumo.AllowUserToAddRows = False
        dtgResumo.ColumnHeadersVisible = False
        dtgResumo.RowHeadersVisible = False

        dtgAjuste.AllowUserToAddRows = False
        dtgAjuste.RowHeadersVisible = False

        carregarFechamento()



    End Sub
    ''' <summary>
    ''' The three loaders do not depend on each other. The summary reads totals stored on the
    ''' closing row rather than summing the other grids, so changing the call order only changes
    ''' which grid fills first.
    ''' </summary>
    Public Sub carregarFechamento()

        carregaAjustes()
        carregaPedidos()
        carregaResumo()

    End Sub
    Public Sub carregaPedidos()
        dtgVendas.Rows.Clear()
        ' Manual orders are not in pedidos: an order joins by its id and its code.
        strSQL = "select
	fp.cod_pedido,
	fp.id_pedido,
	fp.data,
	fp.cpf,
	p.cliente,
	fp.nota,
	fp.valor_frete,
	fp.valor_desconto,
	fp.valor_ipi,
	fp.valor_produtos,
	fp.tipo_pagamento,
	fp.tipo_movimento,
	fp.valor_faturado,
    m.descricao as marketplace,	
	fp.frete_retem ,
	fp.percentual_comissao,
	fp.valor_comissao,
	fp.comissao_adicional,
	fp.valor_repasse,
	fp.tipo_calculo
from fechamento_pedido fp
left Join pedidos p
on p.id=fp.id_pedido and p.cod_pedido=fp.cod_pedido
left Join marketplace m 
on m.id_mkt = (select id_mkt from marketplace where fp.cod_pedido like cod ||'%' order by length(cod) desc limit 1)
where fp.id_fechamento=" & id_fechamento

        Using Conn As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
            Conn.Open()
            Using Dr As IDataReader = getReader(Conn, strSQL)
                While Dr.Read
                    dtgVendas.Rows.Add()

                    ' Concatenating with "" turns a database null into an empty string, so text
                    ' cells never hold DBNull. The Tag keeps id_pedido next to the order code.
                    dtgVendas.Item(vPedido.Index, dtgVendas.RowCount - 1).Value = Dr("cod_pedido") & ""
                    dtgVendas.Item(vPedido.Index, dtgVendas.RowCount - 1).Tag = mCInt(Dr("id_pedido"))
                    dtgVendas.Item(vCnpj.Index, dtgVendas.RowCount - 1).Value = Dr("cpf") & ""
                    dtgVendas.Item(vData.Index, dtgVendas.RowCount - 1).Value = CDate(Dr("data"))
                    dtgVendas.Item(vCliente.Index, dtgVendas.RowCount - 1).Value = Dr("cliente") & ""
                    dtgVendas.Item(vFrete.Index, dtgVendas.RowCount - 1).Value = mCDec(Dr("valor_frete"))
                    dtgVendas.Item(vDesconto.Index, dtgVendas.RowCount - 1).Value = mCDec(Dr("valor_desconto"))
                    dtgVendas.Item(vIpi.Index, dtgVendas.RowCount - 1).Value = mCDec(Dr("valor_ipi"))
                    dtgVendas.Item(vTipoPgto.Index, dtgVendas.RowCount - 1).Value = Dr("tipo_pagamento") & ""
                    dtgVendas.Item(vTipoMovimento.Index, dtgVendas.RowCount - 1).Value = Dr("tipo_movimento") & ""
                    dtgVendas.Item(vNota.Index, dtgVendas.RowCount - 1).Value = Dr("nota") & ""
                    dtgVendas.Item(vFaturado.Index, dtgVendas.RowCount - 1).Value = mCDec(Dr("valor_faturado"))
                    dtgVendas.Item(vRepasseFrete.Index, dtgVendas.RowCount - 1).Value = Dr("frete_retem") & ""
                    dtgVendas.Item(vTipoCalculo.Index, dtgVendas.RowCount - 1).Value = Dr("tipo_calculo") & ""


                End While
                Dr.Close()
            End Using
        End Using
    End Sub
    Public Sub carregaAjustes()
        Dim vTotalAjuste As Double = 0
        dtgAjuste.Rows.Clear()
        ' Adjustments are selected by store and date, not by closing id. Any closing for the same
        ' store and date therefore shows the same adjustment rows.
        strSQL = "select id,
	valor,
	observacao
from
	ajustes_financeiros
where
	id_loja = " & id_loja & "
    and data=" & cDateSQL(data)


        Using Conn As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
            Conn.Open()
            Using Dr As IDataReader = getReader(Conn, strSQL)
                While Dr.Read
                    dtgAjuste.Rows.Add()

                    ' The adjustment's database id is kept in the Tag of the aRemover cell, which
                    ' links the grid row back to its record.
                    dtgAjuste.Item(aRemover.Index, dtgAjuste.RowCount - 1).Tag = Dr("id")
                    dtgAjuste.Item(aValor.Index, dtgAjuste.RowCount - 1).Value = mCDec(Dr("valor"))
                    dtgAjuste.Item(aObservacao.Index, dtgAjuste.RowCount - 1).Value = Dr("observacao") & ""

                    vTotalAjuste = vTotalAjuste + mCDec(Dr("valor"))
                End While
                Dr.Close()
            End Using
        End Using

    End Sub
    Public Sub carregaResumo()
        ' The summary shows totals already stored on the fechamento row and does not recompute
        ' them from the orders or adjustments.
        strSQL = "SELECT valor_final_comissao, valor_final_repasse, ajustamento_repasse, valor_final_produtos, valor_final_produtos_vendas, valor_final_produtos_devolucao, valor_final_frete_repasse, valor_final_impostos
					FROM fechamento 
					WHERE id=" & id_fechamento

        Using Conn As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
            Conn.Open()
            Using Dr As IDataReader = getReader(Conn, strSQL)
                While Dr.Read
                    ' The grid is cleared only once a row has been read. If no closing matches
                    ' id_fechamento, the grid keeps whatever it showed before.
                    dtgResumo.Rows.Clear()

                    dtgResumo.Columns.Item(rDescricao.Index).DefaultCellStyle.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)
                    dtgResumo.Columns.Item(rValor.Index).DefaultCellStyle.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)

                    ' Eight label/value rows are written in a fixed order. Returns and taxes are
                    ' shown in red, and commission, adjustments and the final repasse in green.
                    ' The other rows keep the default colour.
                    dtgResumo.Rows.Add()
                    dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Produtos:"
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = mCDec(Dr("valor_final_produtos"))

                    dtgResumo.Rows.Add()
                    dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Produtos Vendas:"
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = mCDec(Dr("valor_final_produtos_vendas"))

                    dtgResumo.Rows.Add()
                    dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Produtos Devolução:"
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = mCDec(Dr("valor_final_produtos_devolucao"))
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Style.ForeColor = Color.Red

                    dtgResumo.Rows.Add()
                    dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Frete Repasse:"
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = mCDec(Dr("valor_final_frete_repasse"))

                    dtgResumo.Rows.Add()
                    dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Comissão:"
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = mCDec(Dr("valor_final_comissao"))
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Style.ForeColor = Color.Green

                    dtgResumo.Rows.Add()
                    dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Ajustes:"
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = mCDec(Dr("ajustamento_repasse"))
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Style.ForeColor = Color.Green


                    dtgResumo.Rows.Add()
                    dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Imposto:"
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = mCDec(Dr("valor_final_impostos"))
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Style.ForeColor = Color.Red

                    dtgResumo.Rows.Add()
                    dtgResumo.Item(rDescricao.Index, dtgResumo.RowCount - 1).Value = "Total Repasse:"
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Value = mCDec(Dr("valor_final_repasse"))
                    dtgResumo.Item(rValor.Index, dtgResumo.RowCount - 1).Style.ForeColor = Color.Green


                End While
                Dr.Close()
            End Using

        End Using

    End Sub

End Class
