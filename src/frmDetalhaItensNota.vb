' Shows the items of one invoice in a grid with taxes, royalties and a bold TOTAL row, and lets
' the user change item types, quantities, prices and some invoice flags. The caller sets the
' public fields (licenciado, idInvoice, nota, serie, tipoMovimentoNota, notaValidada) and text
' boxes such as txtValorFrete and txtCnpj before Show, because Load builds its queries from them.
' Load reads the items, sums totals, turns the numeric cells into N2 text and appends the TOTAL
' row. The save buttons write the same rows back to invoice_item, skipping that TOTAL row, and run
' recalcularoyalties for each item; btnSalvar can then reset validation through revalidarNota.
' Several other handlers write single invoice columns as soon as a control changes, and some write
' back into the current row of frmConsultaNotas.
Imports System.Drawing
Imports System.IO
Imports static_class
Imports Npgsql

Public Class frmDetalhaItensNota
    ''' <summary>
    ''' Shown as N2 in txtVlrTotalNota at the end of Load. buscaNota fills it with the summed item
    ''' value plus ST, IPI and freight, minus discount.
    ''' </summary>
    Public valorTotalNota As Decimal
    Public linhaSelecionada As Integer
    ''' <summary>
    ''' Every query in the form filters on this licensee id. Load also compares it with each
    ''' product's owning licensee to label rows PROPRIO or TERCEIRO.
    ''' </summary>
    Public licenciado As Integer
    Public idInvoice As Integer
    Public nota As String
    Public dataNota As Date
    Public serie As String
    ''' <summary>
    ''' When true, Load fills empty origin cells with the linked order code. When false, saving
    ''' always calls revalidarNota.
    ''' </summary>
    Public notaValidada As Boolean
    Public inscription As String
    ''' <summary>
    ''' Any non-zero value switches Load into read-only mode through leitura.
    ''' </summary>
    Public fechamentoId As Integer
    ''' <summary>
    ''' Compared case-insensitively with "entrada" and "saida". It picks the SQL for the origin
    ''' column and decides whether clicking an origin cell opens the origin invoice.
    ''' </summary>
    Public tipoMovimentoNota As String = ""
    ''' <summary>
    ''' "true" or "t", in any case, makes Load tick chxGerarPedido and lock it. btnSalvar writes
    ''' this field back to the list as it was received, not the checkbox state.
    ''' </summary>
    Public forceorderautocreation As String = ""
    ''' <summary>
    ''' When true, Load hides the save controls and makes every grid column read-only. It can also
    ''' be set from fechamentoId.
    ''' </summary>
    Public leitura As Boolean = False
    ''' <summary>
    ''' When true, Load hides every editing control and leaves btnAutorizar as the only action. When
    ''' false, btnAutorizar is hidden.
    ''' </summary>
    Public autorizaBrinde As Boolean
    ''' <summary>
    ''' Holds the type_id of the last item row read in Load. A value of 13 drops the movement-type
    ''' filter on the type lists.
    ''' </summary>
    Private idTipo As Integer
    ''' <summary>
    ''' Shared by every method. Each one rebuilds it from scratch before running a query, so no SQL
    ''' carries over between handlers.
    ''' </summary>
    Dim strSQL As String
    Dim carregando As Boolean = False
    ''' <summary>
    ''' Shown as a tooltip while the mouse rests on chkBonificacao.
    ''' </summary>
    Public justificativaBonificacao As String
    Dim toolTipBonificacao As New ToolTip

    ''' <summary>
    ''' Sets the N2 format and right alignment on the grid columns. The format takes effect only
    ''' while a cell holds a number; Load later replaces most values with strings that are already
    ''' formatted, and the TOTAL row gets strings too.
    ''' </summary>
    Private Sub formataDataGrid()
        dtgDados.Columns("qtde").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("valorUnitario").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("desconto").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("icms").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("cofins").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("suframa").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("pis").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("st").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("ipi").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("valorTotal").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("totalProdutos").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("baseCalc").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("royalties").DefaultCellStyle.Format = "N2"

        dtgDados.Columns("qtde").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("valorUnitario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("totalProdutos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("desconto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("icms").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("cofins").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("suframa").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("pis").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("st").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("ipi").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("valorTotal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("baseCalc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("royalties").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("cRoyMkt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("percentual").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("cPercMkt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("cfop").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("referenciaGalrovio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    ''' <summary>
    ''' Reads the freight value from txtValorFrete. Any text Convert.ToDecimal rejects, including an
    ''' empty box, gives 0, and then Load adds no freight share to the items.
    ''' </summary>
    Private Function PegaValorFrete() As Decimal
        Dim valor As Decimal = 0
        Try
            valor = Convert.ToDecimal(txtValorFrete.Text)
        Catch ex As Exception
            valor = 0
        End Try

        Return valor
    End Function

    ''' <summary>
    ''' Fills the grid in this order: the item query, the origin fill-in for validated invoices, the
    ''' type lists, cell formatting, the TOTAL row, and finally the permission-based locking of
    ''' controls. btnAlterarCliente calls this method again to refresh the form.
    ''' </summary>
    Private Sub frmDetalhaItensNota_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Or evaluates both sides. Either spelling locks the box ticked; anything else, including
        ' the empty default, leaves it unticked and editable.
        If forceorderautocreation.ToLower.Equals("true") Or forceorderautocreation.ToLower.Equals("t") = True Then
            chxGerarPedido.Checked = True
            chxGerarPedido.Enabled = False
        Else
            chxGerarPedido.Checked = False
            chxGerarPedido.Enabled = True
        End If

        ' btnExportacao_Click generates a client inscription, so the button is offered only while
        ' the invoice has none.
        If txtCnpj.Text <> "" Then
            btnExportacao.Visible = False
        End If

        ' Hidden by default. It becomes visible only at the end of Load, for users who may edit
        ' types but not invoices.
        btnSalvarTipoNota.Visible = False

        formataDataGrid()
        dtgDados.AllowUserToAddRows = False
        dtgDados.AllowUserToResizeRows = False
        ' Rows are cleared so that a repeat call from btnAlterarCliente does not append a second
        ' copy of the items.
        dtgDados.Rows.Clear()
        Dim entrada As String = ""

        ' These are running sums over the item rows. They are written only into the TOTAL row
        ' appended after the connection closes.
        Dim total_qtde As Double = 0
        Dim total_cofins As Double = 0
        Dim total_pis As Double = 0
        Dim total_ipi As Double = 0
        Dim total_st As Double = 0
        Dim total_suframa As Double = 0
        Dim total_valor As Double = 0
        Dim total_totalProdutos As Double = 0
        Dim total_icms As Double = 0
        Dim total_baseCalc As Double = 0
        Dim total_royalties As Double = 0
        Dim total_discount As Double = 0

        Dim sqlJoinPedido As String = ""
        Dim originRef_ As String = ""
        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            ' Returns one row per invoice item, with product data, taxes, CFOP, note type, royalty
            ' values and rules, an image and the origin columns.
            strSQL = "Select pro.reference, " & vbCrLf
            strSQL += "     pro.galroviocode, " & vbCrLf
            strSQL += "     pro.description, " & vbCrLf
            strSQL += "     item.id As itemId, " & vbCrLf
            strSQL += "     item.icms, " & vbCrLf
            strSQL += "     item.ipi, " & vbCrLf
            strSQL += "     item.cofins, " & vbCrLf
            strSQL += "     item.icmss, " & vbCrLf
            strSQL += "     item.pis, " & vbCrLf
            strSQL += "     item.suframavalue, " & vbCrLf
            strSQL += "     item.amount, " & vbCrLf
            strSQL += "     item.discount, " & vbCrLf
            strSQL += "     item.unitValue, " & vbCrLf
            strSQL += "     item.type_id, " & vbCrLf
            strSQL += "     tipo.sim_tipo, " & vbCrLf
            strSQL += "     tipo.sim_tipo_movimento, " & vbCrLf
            strSQL += "     cfop.sim_codigo As cfop, " & vbCrLf
            strSQL += "     item.sim_cfop_id, " & vbCrLf
            strSQL += "     item.sim_royalties, " & vbCrLf
            strSQL += "     item.sim_royalties_produto, " & vbCrLf
            strSQL += "     item.sim_royalties_cliente, " & vbCrLf
            strSQL += "     item.sim_valor_base, " & vbCrLf
            strSQL += "     item.sim_regra_royalties As Regra, " & vbCrLf
            strSQL += "     item.sim_perc_royalties As Perc, " & vbCrLf
            strSQL += "     item.sim_royalties_marketing As RoyMkt, " & vbCrLf
            strSQL += "     item.sim_perc_mkt_royalties As PercMkt, " & vbCrLf
            strSQL += "     item.sim_regra_mkt_royalties As RegraMkt, " & vbCrLf
            strSQL += "     item.producteanonclient As EAN, " & vbCrLf
            ' Takes the first attachment, by file name, of the product sheet for this reference.
            ' Load stores it in the ean cell's Tag, and a double click shows it.
            strSQL += "(SELECT ane.anexo FROM sim_fpa02_produto fap" & vbCrLf
            strSQL += "                  LEFT JOIN sim_fpa02_anexos ane" & vbCrLf
            strSQL += "                  ON fap.ficha02_id=ane.fpa02_id" & vbCrLf
            strSQL += "                  WHERE fap.referencia=pro.reference" & vbCrLf
            strSQL += "                  GROUP BY ane.nomearquivo, ane.anexo" & vbCrLf
            strSQL += "                  ORDER BY ane.nomearquivo limit 1) As Img," & vbCrLf
            ' Gives the licensee that owns the product with this EAN. Load compares it with
            ' licenciado.
            strSQL += "     (SELECT p.licensed_id FROM product p WHERE ean=item.producteanonclient) As OrigemProduto, " & vbCrLf

            sqlJoinPedido = ""
            ' What the "Nota Origem" column shows depends on the movement type. "entrada" takes
            ' the cancelled invoice as number-serie. "saida" takes the order code through the
            ' joins in sqlJoinPedido. Any other type gets an empty string. dtgDados_CellContentClick
            ' takes the number from the entrada value before the first hyphen.
            If tipoMovimentoNota.ToLower.Equals("entrada") Then
                strSQL += "     item.canceledinvoicenumber  || '-' || item.canceledinvoiceserie As OrigemNumero," & vbCrLf
            ElseIf tipoMovimentoNota.ToLower.Equals("saida") Then
                sqlJoinPedido = " LEFT join invoice_item_order_item inv_order " & vbCrLf
                sqlJoinPedido += "on item.id = inv_order.invoice_item_id  " & vbCrLf
                sqlJoinPedido += "left join order_item  orderItem " & vbCrLf
                sqlJoinPedido += "on orderItem.id = inv_order.orderitems_id " & vbCrLf
                sqlJoinPedido += "left join orders ord " & vbCrLf
                sqlJoinPedido += " on ord.id = orderItem.order_id " & vbCrLf

                strSQL += " ord.code As OrigemNumero," & vbCrLf
            Else
                strSQL += "   '' As OrigemNumero," & vbCrLf
            End If

            ' This is the last column, so it has no trailing comma; the branch above must always
            ' end its column with one.
            strSQL += "   inv.integrationid As IntegrationId" & vbCrLf

            ' invoice is the driving table. An invoice without items still returns one row, with
            ' every item column null.
            strSQL += " FROM invoice inv" & vbCrLf
            strSQL += " LEFT JOIN invoice_item item" & vbCrLf
            strSQL += " ON inv.id=item.invoice_id" & vbCrLf

            ' Empty unless the movement is "saida". For "saida", an item linked to several order
            ' items appears once per linked order item.
            strSQL += sqlJoinPedido & vbCrLf
            strSQL += " LEFT JOIN sim_regra_royalties_produto regpro" & vbCrLf
            strSQL += " ON regpro.id=item.sim_regra_royalties_produto_id" & vbCrLf
            strSQL += " LEFT JOIN sim_regra_royalties_cliente regcli" & vbCrLf
            strSQL += " ON regcli.id=item.sim_regra_royalties_cliente_id" & vbCrLf
            strSQL += " LEFT JOIN sim_regra_royalties_pxc regpxc" & vbCrLf
            strSQL += " ON regpxc.id=item.sim_regra_royalties_pxc_id" & vbCrLf
            strSQL += " LEFT JOIN licensed lic" & vbCrLf
            strSQL += " ON inv.licensed_id=lic.id" & vbCrLf
            strSQL += " LEFT JOIN product pro" & vbCrLf
            ' Products are matched by EAN here, whereas buscaNota joins them by product_id.
            strSQL += " ON item.producteanonclient=pro.ean" & vbCrLf
            strSQL += " LEFT JOIN sim_cfop cfop" & vbCrLf
            ' The item holds the CFOP as text, so the code from sim_cfop is cast before comparing;
            ' each licensee maps its own CFOPs.
            strSQL += " ON CAST( cfop.sim_codigo AS text ) = item.cfopcode AND cfop.licensed_id=inv.licensed_id " & vbCrLf
            strSQL += " LEFT JOIN sim_tipo_nota tipo" & vbCrLf
            strSQL += " ON tipo.id= item.type_id" & vbCrLf
            ' The licensee, id and number must all match. When serie is empty, any serie is
            ' accepted.
            strSQL += "WHERE inv.licensed_id=" & licenciado & vbCrLf
            strSQL += "AND inv.id=" & idInvoice & vbCrLf
            strSQL += "AND inv.number=" & cSQLString(nota) & vbCrLf
            If serie <> "" Then
                strSQL += "AND inv.serie=" & cSQLString(serie) & vbCrLf
            End If

            entrada = ""
            ' Freight is spread evenly over the rows. A first pass counts the rows and a second
            ' pass fills the grid. Example: freight 30.00 over 4 rows adds 7.50 to each row's
            ' valorTotal. With zero or unreadable freight the counting pass is skipped.
            Dim valorFrete As Decimal = PegaValorFrete()
            Dim valorFreteItem As Decimal = 0
            Dim iCont As Integer = 0
            Dim reader As IDataReader
            If valorFrete > 0 Then
                reader = GalrovioMod.getReader(conn, strSQL)
                While reader.Read
                    iCont = iCont + 1
                End While
                reader.Close()

                If iCont > 0 Then
                    valorFreteItem = valorFrete / iCont
                End If
            End If

            ' Second run of the same query, and this time it fills the grid.
            reader = GalrovioMod.getReader(conn, strSQL)
            While reader.Read
                ' Builds the quoted list of movement types for the later IN filter. Example:
                ' ENTRADA, SAIDA, ENTRADA gives "ENTRADA','SAIDA" after the second row. Because
                ' the test compares with the whole string, the third row appends ENTRADA again;
                ' the repeat does not change the IN result.
                If entrada = "" Then
                    entrada = "" & reader("sim_tipo_movimento")
                ElseIf "" & reader("sim_tipo_movimento") <> entrada Then
                    entrada += "','" & reader("sim_tipo_movimento")
                End If

                dtgDados.Rows.Add()
                dtgDados.Item("itemId", dtgDados.RowCount - 1).Value = "" & reader("itemId")
                dtgDados.Item("referencia", dtgDados.RowCount - 1).Value = "" & reader("reference")
                dtgDados.Item("referenciaGalrovio", dtgDados.RowCount - 1).Value = "" & reader("galroviocode")
                dtgDados.Item("ean", dtgDados.RowCount - 1).Value = "" & reader("ean")

                ' Img may be null, or not a byte array. The empty Catch keeps the row loading, and
                ' the double-click handler hides the picture when the Tag cannot be shown.
                Try
                    dtgDados.Item("ean", dtgDados.RowCount - 1).Tag = reader("Img")
                Catch ex As Exception

                End Try

                ' Products owned by this licensee are labeled PROPRIO. All others, including those
                ' with no product match, are labeled TERCEIRO and get a lavender row.
                dtgDados.Item("cOrigemProduto", dtgDados.RowCount - 1).Value = IIf(mCInt(reader("OrigemProduto")) = licenciado, "PROPRIO", "TERCEIRO")
                If dtgDados.Item("cOrigemProduto", dtgDados.RowCount - 1).Value = "TERCEIRO" Then
                    dtgDados.Rows(dtgDados.RowCount - 1).DefaultCellStyle.BackColor = Color.Lavender
                End If
                ' Keeps the owner id in the Tag so the formatting loop can look up the licensee
                ' name for the tooltip after this reader is closed.
                dtgDados.Item("cOrigemProduto", dtgDados.RowCount - 1).Tag = mCInt(reader("OrigemProduto"))
                dtgDados.Item("descricao", dtgDados.RowCount - 1).Value = "" & reader("description")

                ' Discount is per unit, so it is multiplied by the amount. Example: unit 10,
                ' amount 3, discount 0.5, ST 2, IPI 1, SUFRAMA 0 and a freight share of 7.5 give
                ' valor 30, valorDesconto 1.5 and valorTotal 30+2+1+7.5-1.5 = 39.
                Dim valor = mCDec(reader("unitValue")) * mCDec(reader("amount"))
                Dim valorDesconto = mCDec(reader("amount")) * mCDec(reader("discount"))
                Dim valorTotal = valor + mCDec(reader("icmss")) + mCDec(reader("ipi")) + valorFreteItem - valorDesconto - mCDec("" & reader("suframavalue"))
                dtgDados.Item("icms", dtgDados.RowCount - 1).Value = mCDec(reader("icms"))
                dtgDados.Item("cofins", dtgDados.RowCount - 1).Value = mCDec(reader("cofins"))
                dtgDados.Item("pis", dtgDados.RowCount - 1).Value = mCDec(reader("pis"))
                dtgDados.Item("ipi", dtgDados.RowCount - 1).Value = mCDec(reader("ipi"))
                dtgDados.Item("st", dtgDados.RowCount - 1).Value = mCDec(reader("icmss"))
                dtgDados.Item("suframa", dtgDados.RowCount - 1).Value = mCDec(reader("suframavalue"))
                ' The quantity is rounded to 2 decimals for display. btnSalvar writes this cell
                ' back, so a saved quantity carries the rounded value.
                dtgDados.Item("qtde", dtgDados.RowCount - 1).Value = System.Math.Round(mCDec(reader("amount")), 2)
                dtgDados.Item("valorUnitario", dtgDados.RowCount - 1).Value = mCDec(reader("unitValue"))
                ' Filled only when both the type id and its name exist. The "id-name" text matches
                ' the combo items, and the save handlers take the id from before the hyphen.
                If Not IsDBNull(reader("type_id")) AndAlso Not IsDBNull(reader("sim_tipo")) Then
                    dtgDados.Item("tipoNota", dtgDados.RowCount - 1).Value = (reader("type_id") & "-" & reader("sim_tipo")).ToString
                End If

                dtgDados.Item("desconto", dtgDados.RowCount - 1).Value = mCDec(reader("discount"))
                dtgDados.Item("valorTotal", dtgDados.RowCount - 1).Value = valorTotal
                dtgDados.Item("totalProdutos", dtgDados.RowCount - 1).Value = valor
                dtgDados.Item("royalties", dtgDados.RowCount - 1).Value = mCDec(reader("sim_royalties"))
                dtgDados.Item("cRoyMkt", dtgDados.RowCount - 1).Value = mCDec(reader("RoyMkt"))
                dtgDados.Item("baseCalc", dtgDados.RowCount - 1).Value = mCDec(reader("sim_valor_base"))

                ' Stored as text rather than numbers, so these percentages stay out of the totals
                ' and out of the formatting loop.
                dtgDados.Item("percentual", dtgDados.RowCount - 1).Value = "" & mCDecCulture(reader("Perc"), "N2")
                dtgDados.Item("cPercMkt", dtgDados.RowCount - 1).Value = "" & mCDecCulture(reader("PercMkt"), "N2")

                dtgDados.Item("origem", dtgDados.RowCount - 1).Value = "" & reader("OrigemNumero")
                dtgDados.Item("integrationid", dtgDados.RowCount - 1).Value = "" & reader("IntegrationId")
                dtgDados.Item("cfop", dtgDados.RowCount - 1).Value = reader("cfop")
                ' An item with a royalty rule shows the rule name and its percentage in OrangeRed.
                ' An item without one shows "PADRÃO".
                If reader("Regra") & "" <> "" Then
                    dtgDados.Item("percentual", dtgDados.RowCount - 1).Style.ForeColor = Color.OrangeRed
                    dtgDados.Item("regra", dtgDados.RowCount - 1).Style.ForeColor = Color.OrangeRed
                    dtgDados.Item("regra", dtgDados.RowCount - 1).Value = reader("Regra") & ""
                Else
                    dtgDados.Item("regra", dtgDados.RowCount - 1).Value = "PADRÃO"
                End If
                If reader("RegraMkt") & "" <> "" Then
                    dtgDados.Item("cPercMkt", dtgDados.RowCount - 1).Style.ForeColor = Color.OrangeRed
                    dtgDados.Item("cRegraMkt", dtgDados.RowCount - 1).Style.ForeColor = Color.OrangeRed
                    dtgDados.Item("cRegraMkt", dtgDados.RowCount - 1).Value = reader("RegraMkt") & ""
                Else
                    dtgDados.Item("cRegraMkt", dtgDados.RowCount - 1).Value = "PADRÃO"
                End If

                ' Totals are summed here while the cells still hold numbers, because the loop
                ' after the reader turns every value into an N2 string.
                total_icms += dtgDados.Item("icms", dtgDados.RowCount - 1).Value
                total_cofins += dtgDados.Item("cofins", dtgDados.RowCount - 1).Value
                total_pis += dtgDados.Item("pis", dtgDados.RowCount - 1).Value
                total_ipi += dtgDados.Item("ipi", dtgDados.RowCount - 1).Value
                total_st += dtgDados.Item("st", dtgDados.RowCount - 1).Value
                total_suframa += dtgDados.Item("suframa", dtgDados.RowCount - 1).Value
                total_valor += dtgDados.Item("valorTotal", dtgDados.RowCount - 1).Value
                total_totalProdutos += dtgDados.Item("totalProdutos", dtgDados.RowCount - 1).Value
                total_baseCalc += dtgDados.Item("baseCalc", dtgDados.RowCount - 1).Value
                total_royalties += dtgDados.Item("royalties", dtgDados.RowCount - 1).Value
                total_qtde += dtgDados.Item("qtde", dtgDados.RowCount - 1).Value
                ' desconto holds the per-unit discount, so the total multiplies it by the
                ' quantity. Example: 0.5 × 3 adds 1.5, the same as valorDesconto for that row.
                total_discount += dtgDados.Item("desconto", dtgDados.RowCount - 1).Value * dtgDados.Item("qtde", dtgDados.RowCount - 1).Value
                idTipo = mCInt(reader("type_id"))
            End While
            reader.Close()

            ' For validated invoices, empty origin cells take the code of the order linked to the
            ' invoice through invoice_orders. The lookup repeats for each empty cell until it
            ' returns a code; after that, the code is reused for every remaining empty cell.
            If notaValidada Then
                For i = 0 To dtgDados.RowCount - 1
                    If originRef_ = "" And dtgDados("origem", i).Value & "" = "" Then

                        strSQL = "SELECT code FROM orders where id=(SELECT DISTINCT(orders_id) FROM invoice_orders WHERE invoice_id =" & idInvoice & ")"

                        reader = GalrovioMod.getReader(conn, strSQL)
                        While reader.Read
                            originRef_ = reader("code") & ""
                        End While
                        reader.Close()

                    End If

                    If dtgDados("origem", i).Value & "" = "" Then dtgDados("origem", i).Value = originRef_
                Next
            End If

            ' The type list offers only the movement types seen among the items. It offers every
            ' type when the last item's type is 13 or when no movement type was read. Each option
            ' goes into both the grid's combo column and cbxTipoNotaItens.
            strSQL = "SELECT  id, sim_tipo " & vbCrLf
            strSQL += "FROM sim_tipo_nota" & vbCrLf
            If idTipo <> 13 Then
                If entrada <> "" Then strSQL += "WHERE sim_tipo_movimento IN ('" & entrada & "') " & vbCrLf
            End If

            strSQL += "ORDER BY sim_tipo" & vbCrLf

            reader = GalrovioMod.getReader(conn, strSQL)
            While reader.Read
                tipoNota.Items.Add(reader("id") & "-" & reader("sim_tipo"))
                cbxTipoNotaItens.Items.Add(reader("id") & "-" & reader("sim_tipo"))
            End While
            reader.Close()

            ' Runs after the totals are summed. It adds the owner's name as a tooltip and converts
            ' the numeric cells to N2 strings, so later code reads them back through mCDec. qtde
            ' stays numeric.
            For _i = 0 To dtgDados.RowCount - 1
                dtgDados.Item("cOrigemProduto", _i).ToolTipText = getNomeLicenciadoID(conn, mCInt(dtgDados.Item("cOrigemProduto", _i).Tag))
                dtgDados.Item("icms", _i).Value = Format(mCDec(dtgDados.Item("icms", _i).Value), "N2")
                dtgDados.Item("cofins", _i).Value = Format(mCDec(dtgDados.Item("cofins", _i).Value), "N2")
                dtgDados.Item("pis", _i).Value = Format(mCDec(dtgDados.Item("pis", _i).Value), "N2")
                dtgDados.Item("ipi", _i).Value = Format(mCDec(dtgDados.Item("ipi", _i).Value), "N2")
                dtgDados.Item("st", _i).Value = Format(mCDec(dtgDados.Item("st", _i).Value), "N2")
                dtgDados.Item("suframa", _i).Value = Format(mCDec(dtgDados.Item("suframa", _i).Value), "N2")
                dtgDados.Item("totalProdutos", _i).Value = Format(mCDec(dtgDados.Item("totalProdutos", _i).Value), "N2")
                dtgDados.Item("valorUnitario", _i).Value = Format(mCDec(dtgDados.Item("valorUnitario", _i).Value), "N2")
                dtgDados.Item("baseCalc", _i).Value = Format(mCDec(dtgDados.Item("baseCalc", _i).Value), "N2")
                dtgDados.Item("valorTotal", _i).Value = Format(mCDec(dtgDados.Item("valorTotal", _i).Value), "N2")
                dtgDados.Item("royalties", _i).Value = Format(mCDec(dtgDados.Item("royalties", _i).Value), "N2")
                dtgDados.Item("cRoyMkt", _i).Value = Format(mCDec(dtgDados.Item("cRoyMkt", _i).Value), "N2")
                dtgDados.Item("desconto", _i).Value = Format(mCDec(dtgDados.Item("desconto", _i).Value), "N2")
            Next
        End Using

        ' Appends the TOTAL row. Its Tag "Average" keeps it last in SortCompare, and its "TOTAL:"
        ' reference lets the save loops and the EAN filter skip it. It also stays last for
        ' cbxTipoNotaItens, which stops one row short.
        dtgDados.Rows.Add()
        dtgDados.Rows(dtgDados.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        dtgDados.Rows(dtgDados.RowCount - 1).DefaultCellStyle.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)
        dtgDados.Rows(dtgDados.RowCount - 1).ReadOnly = True
        dtgDados.Rows(dtgDados.RowCount - 1).Tag = "Average"
        dtgDados.Item("referencia", dtgDados.RowCount - 1).Value = "TOTAL:"
        dtgDados.Item("icms", dtgDados.RowCount - 1).Value = Format(total_icms, "N2")
        dtgDados.Item("cofins", dtgDados.RowCount - 1).Value = Format(total_cofins, "N2")
        dtgDados.Item("suframa", dtgDados.RowCount - 1).Value = Format(total_suframa, "N2")
        dtgDados.Item("pis", dtgDados.RowCount - 1).Value = Format(total_pis, "N2")
        dtgDados.Item("ipi", dtgDados.RowCount - 1).Value = Format(total_ipi, "N2")
        dtgDados.Item("st", dtgDados.RowCount - 1).Value = Format(total_st, "N2")
        dtgDados.Item("baseCalc", dtgDados.RowCount - 1).Value = Format(total_baseCalc, "N2")
        dtgDados.Item("valorTotal", dtgDados.RowCount - 1).Value = Format(total_valor, "N2")
        dtgDados.Item("totalProdutos", dtgDados.RowCount - 1).Value = Format(total_totalProdutos, "N2")
        dtgDados.Item("royalties", dtgDados.RowCount - 1).Value = Format(total_royalties, "N2")
        dtgDados.Item("qtde", dtgDados.RowCount - 1).Value = Format(total_qtde, "N2")
        dtgDados.Item("desconto", dtgDados.RowCount - 1).Value = Format(total_discount, "N2")

        ' Shows the caller's valorTotalNota, not total_valor from the grid, so the two figures
        ' come from different calculations.
        txtVlrTotalNota.Text = Format(valorTotalNota, "N2")

        ' A right-click menu with three entries that filter the grid by the current cell, by typed
        ' text, or clear the filter.
        Dim cmsDataGrid = New ContextMenuStrip
        cmsDataGrid.Items.Add("Pesquisar esta célula.")
        AddHandler cmsDataGrid.Items(cmsDataGrid.Items.Count - 1).Click, AddressOf filtracelula
        cmsDataGrid.Items.Add("Digitar texto para pesquisa.")
        AddHandler cmsDataGrid.Items(cmsDataGrid.Items.Count - 1).Click, AddressOf digitarTexto
        cmsDataGrid.Items.Add("Mostrar tudo.")
        AddHandler cmsDataGrid.Items(cmsDataGrid.Items.Count - 1).Click, AddressOf exibirtudo

        dtgDados.ContextMenuStrip = cmsDataGrid

        If mCInt(fechamentoId) <> 0 Then
            leitura = True
        End If

        ' Authorization view: every editing control and action button is hidden, and all columns
        ' are locked.
        If autorizaBrinde Then
            btnSalvar.Visible = False
            ckConferido.Enabled = False
            chkPendenciaExterna.Enabled = False
            chxGerarPedido.Enabled = False
            txtObservacao.ReadOnly = True
            For Each col In dtgDados.Columns
                col.readonly = True
            Next
            chkHabilitarEdicao.Visible = False
            btnAmarrarOrigens.Visible = False
            btnMensagens.Visible = False
            btnObservacoes.Visible = False
            chkPendenciaExterna.Visible = False
            ckConferido.Visible = False
            chxGerarPedido.Visible = False
        Else
            btnAutorizar.Visible = False
        End If

        ' Runs after the authorization block, so both sets of restrictions can apply. A missing
        ' invoice_edit permission or a closed invoice locks the whole grid.
        If Not validaPermissao("invoice_edit") Or leitura Then
            btnSalvar.Visible = False
            ckConferido.Visible = False
            chkPendenciaExterna.Visible = False
            chxGerarPedido.Enabled = False
            txtObservacao.ReadOnly = True
            For Each col In dtgDados.Columns
                col.readonly = True
            Next
            chkHabilitarEdicao.Visible = False
            btnAmarrarOrigens.Visible = False
            btnExportacao.Visible = False
        End If

        ' Must come after the block above, which locked every column. It re-opens only tipoNota
        ' for users who may change types but not invoices, and swaps btnSalvar for
        ' btnSalvarTipoNota.
        If validaPermissao("invoiceType_edit") And Not validaPermissao("invoice_edit") Then
            btnSalvarTipoNota.Visible = True
            btnSalvar.Visible = False
            dtgDados.Columns(tipoNota.Index).ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Opens a new instance of this form for the invoice with the given number and this licensee,
    ''' and shows a message if none is found. The number filter applies only when this form's
    ''' movement is "entrada". Only the first row is read, ordered by date then number, so the
    ''' earliest matching invoice is the one opened.
    ''' </summary>
    Private Sub buscaNota(ByVal nota As String)
        Dim detalheNota As New frmDetalhaItensNota
        Dim encontrada As Boolean = False

        strSQL = "SELECT inv.date, inv.number, inv.serie, inv.licensed_id,  inv.eletronickey, lic.name, cli.corporatename, tip.sim_tipo_movimento, inv.cancelled, inv.validated, inv.clientinscriptiononclient, inv.complementarinfo, inv.aditionalinfo, inv.cancellationreason, inv.paymentconditionnameonclient, inv.conferred, inv.pendencia_externa, inv.information,inv.freightvalue, item.type_id, inv.currency, inv.statuscomferece, inv.id," & vbCrLf
        strSQL += "SUM((item.unitValue)*item.amount) As ValorTotal, " & vbCrLf
        strSQL += "SUM(CASE when tip.sim_tipo_movimento = 'ENTRADA' then (item.unitValue-item.discount)*item.amount else 0 end) As ValorTotalEntrada, " & vbCrLf
        strSQL += "SUM(CASE when tip.sim_tipo_movimento = 'SAIDA' then (item.unitValue-item.discount)*item.amount else 0 end) As ValorTotalSaida, " & vbCrLf
        strSQL += "SUM(item.sim_royalties) As RoyaltiesTotal, " & vbCrLf
        strSQL += "SUM(item.icmss) as st," & vbCrLf
        strSQL += "SUM(item.ipi) as ipi," & vbCrLf
        strSQL += "SUM(item.discount*item.amount) as desconto," & vbCrLf
        strSQL += "SUM(CASE when tip.sim_cobra_royalties = TRUE then item.sim_royalties else 0 end) As RoyaltiesTotalCobrado, " & vbCrLf
        strSQL += "SUM(CASE when tip.sim_desconta_royalties LIKE 'DEVOLVE%' then item.sim_royalties else 0 end) As RoyaltiesTotalDescontado, " & vbCrLf
        strSQL += "(SELECT COUNT(attach) FROM invoice_attach ata WHERE ata.licensed_id=inv.licensed_id AND ata.number=inv.number  AND ata.inscription = inv.clientinscriptiononclient AND (ata.serie=inv.serie OR ata.serie='')) As Anexo" & vbCrLf
        strSQL += "FROM invoice inv" & vbCrLf
        strSQL += "LEFT JOIN invoice_item item" & vbCrLf
        strSQL += "ON item.invoice_id=inv.id" & vbCrLf
        strSQL += "LEFT JOIN licensed lic" & vbCrLf
        strSQL += "ON lic.id=inv.licensed_id" & vbCrLf
        strSQL += "LEFT JOIN client cli" & vbCrLf
        strSQL += "ON cli.inscription=inv.clientinscriptiononclient" & vbCrLf
        strSQL += "LEFT JOIN sim_cfop cfop" & vbCrLf
        strSQL += "ON CAST( cfop.sim_codigo AS text ) = item.cfopcode AND cfop.licensed_id=inv.licensed_id " & vbCrLf
        strSQL += "LEFT JOIN sim_tipo_nota tip" & vbCrLf
        strSQL += "ON tip.id= item.type_id" & vbCrLf
        strSQL += "LEFT JOIN product pro" & vbCrLf
        strSQL += "ON pro.id=item.product_id" & vbCrLf

        strSQL += "WHERE 1=1" & vbCrLf
        strSQL += " and inv.licensed_id = " & licenciado & vbCrLf
        If nota <> "" Then
            If tipoMovimentoNota.ToLower.Equals("entrada") Then
                strSQL += "AND inv.number = " & cSQLString(nota) & vbCrLf
            End If
        End If
        strSQL += "GROUP BY inv.date, inv.number, inv.serie, inv.licensed_id, inv.eletronickey, lic.name, cli.corporatename, inv.cancelled, inv.validated, tip.sim_tipo_movimento, inv.clientinscriptiononclient, inv.complementarinfo, inv.aditionalinfo, inv.cancellationreason, inv.paymentconditionnameonclient, inv.conferred, inv.information, inv.freightvalue, item.type_id,inv.currency,inv.statuscomferece, inv.id " & vbCrLf
        strSQL += "ORDER BY inv.date, inv.number" & vbCrLf

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            Using reader = GalrovioMod.getReader(conn, strSQL)
                If reader.Read Then

                    ' Keeps only the text before the first hyphen of licensed_id.
                    detalheNota.licenciado = Split(CStr(reader("licensed_id")), "-")(0)
                    detalheNota.dataNota = reader("date") & ""
                    detalheNota.nota = "" & reader("number")
                    detalheNota.serie = "" & reader("serie")
                    If "" & reader("validated") = "True" Then
                        detalheNota.notaValidada = True
                    End If

                    ' Invoice total = sum of unit value × amount, plus ST, IPI and freight, minus
                    ' the summed discount. Example: items worth 30 and 20, ST 2, IPI 1, freight
                    ' 7.5 and discount 1.5 give 59.00.
                    Dim vltotal As Double = mCDec(reader("ValorTotal")) + mCDec(reader("st")) + mCDec(reader("ipi")) + mCDec(reader("freightvalue")) - mCDec(reader("desconto"))
                    detalheNota.txtVlrTotalNota.Text = Format(vltotal, "N2")

                    detalheNota.txtCnpj.Text = "" & reader("clientinscriptiononclient")
                    detalheNota.txtInformacaoComplementar.Text = "" & reader("complementarinfo")
                    detalheNota.txtInformacaoAdicional.Text = "" & reader("aditionalinfo")
                    detalheNota.txtLicenciado.Text = "" & reader("name")
                    detalheNota.txtMotivoCancelamento.Text = "" & reader("cancellationreason")
                    detalheNota.txtNota.Text = "" & reader("number")
                    detalheNota.txtData.Text = "" & reader("date")
                    detalheNota.txtMoeda.Text = "" & reader("currency")
                    detalheNota.txtNomeCliente.Text = "" & reader("corporatename")
                    detalheNota.txtCondPgto.Text = "" & reader("paymentconditionnameonclient")
                    detalheNota.txtChaveNFE.Text = "" & reader("eletronickey")
                    detalheNota.txtObservacao.Text = "" & reader("information")
                    detalheNota.txtValorFrete.Text = Format(reader("freightvalue"), "N2")
                    ' idInvoice is set before the checkboxes below. Setting Checked on the new
                    ' form fires its CheckedChanged handlers, which update the invoice with this
                    ' id.
                    detalheNota.idInvoice = "" & reader("id")
                    detalheNota.tipoMovimentoNota = "" & reader("sim_tipo_movimento")
                    ' The N2 string is converted back to Decimal when it is assigned to the field.
                    detalheNota.valorTotalNota = Format(vltotal, "N2")
                    If IsDBNull(reader("conferred")) = False Then detalheNota.ckConferido.Checked = reader("conferred")
                    If IsDBNull(reader("pendencia_externa")) = False Then detalheNota.chkPendenciaExterna.Checked = reader("pendencia_externa")
                    encontrada = True
                End If
            End Using
        End Using

        If encontrada Then
            ' Show runs the new form's Load, which queries with the fields just filled in.
            detalheNota.Show()
        Else
            MsgBox("Nota fiscal: " & nota & " não foi encontrada, para o licenciado: " & txtLicenciado.Text)
        End If
    End Sub

    ''' <summary>
    ''' Handles both the click and the end of an edit on a cell. Only origin cells on "entrada"
    ''' invoices react. Example: "1234-1" opens invoice 1234.
    ''' </summary>
    Private Sub dtgDados_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellContentClick, dtgDados.CellEndEdit
        If e.RowIndex >= 0 Then
            If dtgDados.Columns(e.ColumnIndex).Name.ToLower.Equals("origem") Then
                Dim cellvalor = dtgDados("origem", e.RowIndex).Value
                If Not String.IsNullOrEmpty(cellvalor) Then
                    If tipoMovimentoNota.ToLower.Equals("entrada") Then
                        buscaNota(Split(cellvalor, "-")(0))
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Filters the grid by the value and column of the current cell; nothing happens when no cell
    ''' is current.
    ''' </summary>
    Public Sub filtracelula()
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(dtgDados, dtgDados.CurrentCell.Value, dtgDados.CurrentCell.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Asks for text and filters the current cell's column by it.
    ''' </summary>
    Public Sub digitarTexto()
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(dtgDados, dtgDados.CurrentCell.ColumnIndex)
    End Sub

    Public Sub exibirtudo()
        mostrarTudo(dtgDados)
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        exportarExcel(dtgDados, True)
    End Sub

    ''' <summary>
    ''' Saves in this order: check that the invoice date still allows changes, ask for confirmation,
    ''' update each item and recalculate its royalties, update the invoice row, revalidate when
    ''' needed, then copy the flags back to the current row of frmConsultaNotas and close.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Try
            ' validaNotaEx signals refusal by throwing. Its message is shown and nothing is saved.
            ValidaDataAlteracaoNota.validaNotaEx(licenciado, dataNota)
        Catch ex As Exception
            MsgBox(ex.Message, , "Impossível salvar")
            Exit Sub
        End Try

        If MsgBox("Confirma alteração dos itens da nota?", vbOKCancel, "Confirmação") = MsgBoxResult.Cancel Then
            Exit Sub
        End If


        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            Dim colCls As New Dictionary(Of String, String)
            Dim colWhr As New Dictionary(Of String, String)
            Dim tableName As String = "invoice_item"
            Dim retorno As String = ""


            For Each row As DataGridViewRow In dtgDados.Rows

                ' Skips the TOTAL row by its marker text.
                If row.Cells("referencia").Value = "TOTAL:" Then
                    Continue For
                End If

                ' The stored type is read so a change can be recorded in type_log with the user
                ' name, the old and new type ids, and the time.
                Dim itemTypeTemp As Integer = 0
                strSQL = "SELECT type_id FROM invoice_item WHERE id=" & row.Cells("itemId").Value

                Using reader = GalrovioMod.getReader(conn, strSQL)
                    While reader.Read()
                        itemTypeTemp = mCInt(reader(0))
                    End While
                    reader.Close()
                End Using

                colCls = New Dictionary(Of String, String)
                colWhr = New Dictionary(Of String, String)
                ' The id comes from the "id-name" text of the combo cell; for example, "7-..."
                ' gives 7.
                colCls.Add("type_id", mCInt(Split(row.Cells("tipoNota").Value, "-")(0)))
                If itemTypeTemp <> mCInt(Split(row.Cells("tipoNota").Value, "-")(0)) Then
                    colCls.Add("type_log", cSQLString(getNomeUsuarioID(conn, frmMenu.usuarioLogadoID) & " - Tipo alterado de " & itemTypeTemp & " para " & mCInt(Split(row.Cells("tipoNota").Value, "-")(0)) & " - " & Now))
                End If
                colCls.Add("modificationdate", cTimeStampSQL(Now))
                ' These cells may hold N2 strings from Load's formatting loop, so each goes
                ' through mCDec before cSQLNumber.
                colCls.Add("unitvalue", cSQLNumber(mCDec(row.Cells(valorUnitario.Index).Value)))
                colCls.Add("amount", cSQLNumber(mCDec(row.Cells(qtde.Index).Value)))
                colCls.Add("discount", cSQLNumber(mCDec(row.Cells(desconto.Index).Value)))
                colCls.Add("suframavalue", cSQLNumber(mCDec(row.Cells(suframa.Index).Value)))
                colCls.Add("producteanonclient", cSQLNumber(mCDec(row.Cells(ean.Index).Value)))
                colWhr.Add("id", row.Cells("itemId").Value)

                ' A non-empty return from SalvarSql is treated as a failure. It stops the loop
                ' before the invoice row is written.
                retorno = SalvarSql(conn, colWhr, colCls, tableName, True)

                If retorno <> "" Then
                    MsgBox("Erro ao salvar item da nota.", MsgBoxStyle.Critical, "Erro")
                    Exit Sub
                End If

                ' Runs the database function for each item just saved, so its royalties follow the
                ' new values. The reader is opened only to execute the call.
                strSQL = "SELECT recalcularoyalties(" & row.Cells("itemId").Value & ") "
                Using reader = GalrovioMod.getReader(conn, strSQL)
                End Using

            Next

            colCls = New Dictionary(Of String, String)
            colWhr = New Dictionary(Of String, String)
            tableName = "invoice"
            colCls.Add("information", cSQLString(txtObservacao.Text))
            ' Stores the checkbox state, so ticking it here asks for the order to be created.
            colCls.Add("forceorderautocreation", chxGerarPedido.Checked)

            colWhr.Add("id", idInvoice)

            ' When an order is requested and the invoice has no payment condition, '0' is written
            ' instead.
            If chxGerarPedido.Checked = True And txtCondPgto.Text & "" = "" Then
                colCls.Add("paymentconditionnameonclient", "'0'")
            End If

            retorno = SalvarSql(conn, colWhr, colCls, tableName, True)

            If retorno <> "" Then
                MsgBox("Erro ao salvar item da nota." & vbCrLf & vbCrLf & retorno, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If
        End Using

        Dim observacaoNota As String = txtObservacao.Text
        ' A non-validated invoice is always revalidated. A validated one is revalidated only when
        ' order generation is ticked and the box was not locked by forceorderautocreation.
        If Not notaValidada Then
            revalidarNota()
        Else
            If chxGerarPedido.Checked = True And chxGerarPedido.Enabled = True Then revalidarNota()
        End If

        Dim checked_ = ckConferido.Checked
        If checked_ Then
            ' Mirrors the new conferred state into the list form's current row: "X" or empty for
            ' display, and a Boolean in conf_aux.
            frmConsultaNotas.dtgDados.Item("conferido", frmConsultaNotas.dtgDados.CurrentCell.RowIndex).Value = "X"
            frmConsultaNotas.dtgDados.Item("conf_aux", frmConsultaNotas.dtgDados.CurrentCell.RowIndex).Value = True
        Else
            frmConsultaNotas.dtgDados.Item("conferido", frmConsultaNotas.dtgDados.CurrentCell.RowIndex).Value = ""
            frmConsultaNotas.dtgDados.Item("conf_aux", frmConsultaNotas.dtgDados.CurrentCell.RowIndex).Value = False
        End If

        frmConsultaNotas.dtgDados.Item("information", frmConsultaNotas.dtgDados.CurrentCell.RowIndex).Value = observacaoNota
        frmConsultaNotas.dtgDados.Item("forceorderautocreation", frmConsultaNotas.dtgDados.CurrentCell.RowIndex).Value = forceorderautocreation

        If frmConsultaNotas.cbxConferido.Text = "Não Conferido" And checked_ Then
            dtgDados.Rows.RemoveAt(frmConsultaNotas.dtgDados.CurrentCell.RowIndex)
        End If

        MsgBox("Itens da nota salvos com sucesso.", MsgBoxStyle.Information, "Sucesso")
        Me.Close()
        If Not leitura Then
        End If
    End Sub

    ''' <summary>
    ''' Marks the invoice as not validated, deletes its stored validation messages, then asks the
    ''' integration client to revalidate invoices and orders for the inscription field. A database
    ''' failure stops before the service call. A service failure is only reported.
    ''' </summary>
    Sub revalidarNota()

        Dim int As New SimMasterIntegration.IntegrationClient()

        Using connx = ConexaoDB.GetConnection("")
            connx.Open()

            strSQL = "UPDATE invoice" & vbCrLf
            strSQL += " set validated = 'f'" & vbCrLf
            strSQL += " WHERE id = " & idInvoice & vbCrLf

            Dim cmd As New NpgsqlCommand
            cmd.CommandText = strSQL
            cmd.Connection = connx

            Try
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Erro ao Atualizar." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End Try

            strSQL = "DELETE FROM invoice_validation" & vbCrLf
            strSQL += " WHERE invoice_id = " & idInvoice & vbCrLf

            cmd.CommandText = strSQL
            cmd.Connection = connx

            Try
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Erro ao Atualizar." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End Try

            Try
                ' Uses the inscription field, which the caller must set; buscaNota does not fill
                ' it.
                int.revalidateInvoiceAndOrdersFromCustomer("YOUR_INTEGRATION_TOKEN", inscription)
            Catch ex As Exception
                MsgBox("Não foi possível revalidar a nota." & vbCrLf & vbCrLf & ex.Message)
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Recreates the messages form and lists the invoice_validation rows of this invoice,
    ''' restricted to this licensee.
    ''' </summary>
    Private Sub btnMensagens_Click(sender As Object, e As EventArgs) Handles btnMensagens.Click
        ' Disposing the default instance makes the next access create a fresh form, so its grid
        ' starts empty.
        frmListaMensagens.Dispose()
        Dim reader As IDataReader

        With frmListaMensagens.dtgDados
            Using conn = ConexaoDB.GetConnection("")
                conn.Open()

                strSQL = "SELECT iv.fieldname, iv.message" & vbCrLf
                strSQL += "FROM invoice_validation iv" & vbCrLf
                strSQL += "INNER JOIN invoice inv ON inv.id=iv.invoice_id" & vbCrLf
                strSQL += "WHERE inv.id=" & idInvoice & vbCrLf
                strSQL += "AND inv.licensed_id =" & licenciado & vbCrLf

                reader = GalrovioMod.getReader(conn, strSQL)

                While reader.Read()
                    .Rows.Add()
                    .Item("codigo", .RowCount - 1).Value = "" & reader("fieldname")
                    .Item("descricao", .RowCount - 1).Value = "" & reader("message")
                End While
                reader.Close()
            End Using

        End With

        frmListaMensagens.Show()
    End Sub

    ''' <summary>
    ''' Applies the chosen type to every item row. The loop stops one short of the end so the TOTAL
    ''' row is left unchanged.
    ''' </summary>
    Private Sub cbxTipoNotaItens_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxTipoNotaItens.SelectedIndexChanged
        For i = 0 To dtgDados.RowCount - 2
            dtgDados.Item("tipoNota", i).Value = cbxTipoNotaItens.Text
        Next
    End Sub

    ''' <summary>
    ''' Saves the conferred flag as soon as it changes. This also fires when code sets Checked, as
    ''' buscaNota does. Status moves: ticking with status "I" or empty sets "A"; unticking with "A"
    ''' sets "I". Any other status is left unchanged.
    ''' </summary>
    Private Sub ckConferido_CheckedChanged(sender As Object, e As EventArgs) Handles ckConferido.CheckedChanged
        Dim resultado As String = ""
        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            strSQL = "SELECT statusComferece FROM invoice WHERE id=" & idInvoice

            Using reader = GalrovioMod.getReader(conn, strSQL)
                While reader.Read
                    resultado = "" & reader("statusComferece")
                End While
                reader.Close()
            End Using

            Dim conf As Boolean = ckConferido.Checked
            strSQL = "UPDATE invoice" & vbCrLf
            strSQL += " set conferred = " & conf & vbCrLf
            If (resultado = "I" Or resultado = "") And ckConferido.Checked Then
                strSQL += ",statusComferece = 'A'" & vbCrLf
            End If

            If resultado = "A" And Not ckConferido.Checked Then
                strSQL += ",statusComferece = 'I'" & vbCrLf
            End If
            strSQL += " WHERE id = " & idInvoice & vbCrLf

            Dim cmd As New NpgsqlCommand
            cmd.CommandText = strSQL
            cmd.Connection = conn

            Try
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Erro ao Atualizar." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End Try

            If (resultado = "I" Or resultado = "") And ckConferido.Checked Then
                strSQL += "DE,statusComferece = 'A'" & vbCrLf
            End If
        End Using
    End Sub

    Private Sub frmDetalhaItensNota_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Not leitura Then
        End If
    End Sub

    ''' <summary>
    ''' The button is disabled during the export. Finally turns it back on even when the Catch
    ''' leaves early.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        btnExcel.Enabled = False

        Try
            exportarExcel(dtgDados, True)
        Catch ex As Exception
            MsgBox("Erro ao Gerar Excel." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Erro")
            Exit Sub
        Finally
            btnExcel.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Opens a fresh attachments form for this invoice. Both cnpj and inscription are taken from
    ''' txtCnpj.
    ''' </summary>
    Private Sub btnExportAnexo_Click(sender As Object, e As EventArgs) Handles btnExportAnexo.Click
        Try
            frmAnexosNotas.Dispose()
            frmAnexosNotas.licenciado = licenciado
            frmAnexosNotas.nota = nota
            frmAnexosNotas.serie = serie
            frmAnexosNotas.cnpj = txtCnpj.Text
            frmAnexosNotas.chaveEletronica = txtChaveNFE.Text
            frmAnexosNotas.inscription = txtCnpj.Text
            frmAnexosNotas.Show()
        Catch ex As Exception
            MsgBox("Erro ao visualizar anexo." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Shows or hides the EAN column.
    ''' </summary>
    Private Sub btnEAN_Click(sender As Object, e As EventArgs) Handles btnEAN.Click
        dtgDados.Columns("ean").Visible = Not dtgDados.Columns("ean").Visible
    End Sub

    ''' <summary>
    ''' Clears the EAN filter text and makes every row visible again, the TOTAL row included.
    ''' </summary>
    Private Sub btnEraseFilter_Click(sender As Object, e As EventArgs) Handles btnEraseFilter.Click
        txtFilterEAN.Text = ""
        For i = 0 To dtgDados.Rows.Count - 1
            dtgDados.Rows(i).Visible = True
        Next
        dtgDados.Refresh()
    End Sub

    ''' <summary>
    ''' Shows only the rows whose EAN equals the trimmed filter text exactly. The TOTAL row is never
    ''' hidden.
    ''' </summary>
    Private Sub btnFilterEAN_Click(sender As Object, e As EventArgs) Handles btnFilterEAN.Click

        For i = 0 To dtgDados.Rows.Count - 1
            If Not dtgDados.Rows(i).Cells("referencia").Value.ToString.Equals("TOTAL:") Then
                If Not dtgDados.Rows(i).Cells("ean").Value Is Nothing And dtgDados.Rows(i).Cells("ean").Value.ToString.Equals(txtFilterEAN.Text.Trim) Then
                    dtgDados.Rows(i).Visible = True
                Else
                    dtgDados.Rows(i).Visible = False
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Keeps the TOTAL row (Tag "Average") last in both directions. The grid reverses the result
    ''' for a descending sort, so returning +1 for ascending and -1 for descending both place it
    ''' after the others.
    ''' </summary>
    Private Sub dtgDados_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles dtgDados.SortCompare
        If (dtgDados.Rows(e.RowIndex1).Tag = "Average") Then
            e.SortResult = If(dtgDados.SortOrder = SortOrder.Ascending, 1, -1)
        ElseIf (dtgDados.Rows(e.RowIndex2).Tag = "Average") Then
            e.SortResult = If(dtgDados.SortOrder = SortOrder.Ascending, -1, +1)
        Else
            Dim strValue As String = e.CellValue1
            Dim dvalue As Decimal = 0

            ' Whether a pair sorts as numbers depends only on the first value parsing as Decimal.
            ' Equal numbers return -1, never 0.
            If Decimal.TryParse(strValue, dvalue) Then
                e.SortResult = If(mCDecCulture(e.CellValue1, "N2") > mCDecCulture(e.CellValue2, "N2"), 1, -1)
            Else
                e.SortResult = String.Compare(e.CellValue1.ToString(), e.CellValue2.ToString())
            End If
        End If

        e.Handled = True
    End Sub

    ''' <summary>
    ''' Opens the invoice observations as a modal dialog, keyed by licensee, number, serie and
    ''' inscription.
    ''' </summary>
    Private Sub btnObservacoes_Click(sender As Object, e As EventArgs) Handles btnObservacoes.Click
        frmObservacaoNota.Dispose()
        frmObservacaoNota.licensed_id = licenciado
        frmObservacaoNota.number = nota
        frmObservacaoNota.serie = serie
        frmObservacaoNota.inscription = txtCnpj.Text
        frmObservacaoNota.ShowDialog()
    End Sub

    ''' <summary>
    ''' The first Escape hides an open product image; Escape with no image open closes the form.
    ''' </summary>
    Private Sub frmDetalhaItensNota_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If pbxImagem.Visible Then
                pbxImagem.Visible = False
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the form that links this invoice to its origin invoices. It passes the result of
    ''' queries.getNotaId for this id.
    ''' </summary>
    Private Sub btnAmarrarOrigens_Click(sender As Object, e As EventArgs) Handles btnAmarrarOrigens.Click
        frmSelecionaNotaOrigem.Dispose()
        frmSelecionaNotaOrigem.notaDevolucao = queries.getNotaId(idInvoice)
        frmSelecionaNotaOrigem.Show()
    End Sub

    ''' <summary>
    ''' Unlocks or relocks the editable columns and the payment condition box. btnSalvar writes back
    ''' desconto, qtde, valorUnitario, suframa and ean from these columns.
    ''' </summary>
    Private Sub chkHabilitarEdicao_CheckedChanged(sender As Object, e As EventArgs) Handles chkHabilitarEdicao.CheckedChanged
        If chkHabilitarEdicao.Checked = True Then
            txtCondPgto.Enabled = True
            dtgDados.Columns(desconto.Index).ReadOnly = False
            dtgDados.Columns(qtde.Index).ReadOnly = False
            dtgDados.Columns(valorUnitario.Index).ReadOnly = False
            dtgDados.Columns(suframa.Index).ReadOnly = False
            dtgDados.Columns(ipi.Index).ReadOnly = False
            dtgDados.Columns(ean.Index).ReadOnly = False
        Else
            txtCondPgto.Enabled = False
            dtgDados.Columns(desconto.Index).ReadOnly = True
            dtgDados.Columns(qtde.Index).ReadOnly = True
            dtgDados.Columns(valorUnitario.Index).ReadOnly = True
            dtgDados.Columns(suframa.Index).ReadOnly = True
            dtgDados.Columns(ipi.Index).ReadOnly = True
            dtgDados.Columns(ean.Index).ReadOnly = True
        End If

    End Sub

    Private Sub chxGerarPedido_CheckedChanged(sender As Object, e As EventArgs) Handles chxGerarPedido.CheckedChanged

    End Sub

    ''' <summary>
    ''' The payment condition is written to the invoice as soon as the box loses focus, without
    ''' waiting for btnSalvar.
    ''' </summary>
    Private Sub txtCondPgto_Leave(sender As Object, e As EventArgs) Handles txtCondPgto.Leave
        strSQL = "UPDATE invoice set paymentconditionnameonclient=" & cSQLString(txtCondPgto.Text) & " WHERE id=" & idInvoice

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            Dim cmd As New NpgsqlCommand
            cmd.CommandText = strSQL
            cmd.Connection = conn

            Try
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Erro ao Atualizar." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Saves the external-pending flag at once. It then stores the state in the Tag of the
    ''' "conferido" cell in the list form's current row, which the update here requires to exist.
    ''' </summary>
    Private Sub chkPendenciaExterna_CheckedChanged(sender As Object, e As EventArgs) Handles chkPendenciaExterna.CheckedChanged
        Dim conf As Boolean = chkPendenciaExterna.Checked
        strSQL = "UPDATE invoice" & vbCrLf
        strSQL += " set pendencia_externa= " & conf & vbCrLf
        strSQL += " WHERE id = " & idInvoice & vbCrLf

        Try
            executaSqlNonQuery(strSQL)
        Catch ex As Exception
            MsgBox("Erro ao marcar pendência externa.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End Try

        frmConsultaNotas.dtgDados.Item("conferido", frmConsultaNotas.dtgDados.CurrentCell.RowIndex).Tag = chkPendenciaExterna.Checked
    End Sub

    ''' <summary>
    ''' Opens a fresh bonus-authorization form for this invoice.
    ''' </summary>
    Private Sub btnAutorizar_Click(sender As Object, e As EventArgs) Handles btnAutorizar.Click
        frmAutorizaBonificacao.Dispose()
        frmAutorizaBonificacao.invoice_id = idInvoice
        frmAutorizaBonificacao.Show()
    End Sub

    Private Sub chkBonificacao_MouseHover(sender As Object, e As EventArgs) Handles chkBonificacao.MouseHover
        toolTipBonificacao.Show(justificativaBonificacao, chkBonificacao)
    End Sub

    Private Sub lbNomeCliente_Click(sender As Object, e As EventArgs) Handles lbNomeCliente.Click
        chamaTelaCliente()
    End Sub

    ''' <summary>
    ''' Opens the client detail for the CNPJ in txtCnpj, flagged as called from another screen.
    ''' </summary>
    Private Sub chamaTelaCliente()
        frmDetalhaCliente.Dispose()
        frmDetalhaCliente.cnpj = txtCnpj.Text
        frmDetalhaCliente.fromTelaPedido = True
        frmDetalhaCliente.Show()

    End Sub

    ''' <summary>
    ''' A type-only save for users without invoice_edit. It writes type_id, type_log and
    ''' modificationdate per item and recalculates royalties. It skips the date check and the
    ''' invoice row update, and revalidates only non-validated invoices.
    ''' </summary>
    Private Sub btnSalvarTipoNota_Click(sender As Object, e As EventArgs) Handles btnSalvarTipoNota.Click
        If MsgBox("Confirma alteração dos itens da nota?", vbOKCancel, "Confirmação") = MsgBoxResult.Cancel Then
            Exit Sub
        End If


        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            Dim colCls As New Dictionary(Of String, String)
            Dim colWhr As New Dictionary(Of String, String)
            Dim tableName As String = "invoice_item"
            Dim retorno As String = ""


            For Each row As DataGridViewRow In dtgDados.Rows

                If row.Cells("referencia").Value = "TOTAL:" Then
                    Continue For
                End If

                Dim itemTypeTemp As Integer = 0
                strSQL = "SELECT type_id FROM invoice_item WHERE id=" & row.Cells("itemId").Value

                Using reader = GalrovioMod.getReader(conn, strSQL)
                    While reader.Read()
                        itemTypeTemp = mCInt(reader(0))
                    End While
                    reader.Close()
                End Using

                colCls = New Dictionary(Of String, String)
                colWhr = New Dictionary(Of String, String)
                colCls.Add("type_id", mCInt(Split(row.Cells("tipoNota").Value, "-")(0)))
                If itemTypeTemp <> mCInt(Split(row.Cells("tipoNota").Value, "-")(0)) Then
                    colCls.Add("type_log", cSQLString(getNomeUsuarioID(conn, frmMenu.usuarioLogadoID) & " - Tipo alterado de " & itemTypeTemp & " para " & mCInt(Split(row.Cells("tipoNota").Value, "-")(0)) & " - " & Now))
                End If
                colCls.Add("modificationdate", cTimeStampSQL(Now))

                colWhr.Add("id", row.Cells("itemId").Value)

                retorno = SalvarSql(conn, colWhr, colCls, tableName, True)

                If retorno <> "" Then
                    MsgBox("Erro ao salvar item da nota.", MsgBoxStyle.Critical, "Erro")
                    Exit Sub
                End If

                strSQL = "SELECT recalcularoyalties(" & row.Cells("itemId").Value & ") "
                Using reader = GalrovioMod.getReader(conn, strSQL)
                End Using

            Next

            If Not notaValidada Then
                revalidarNota()
            End If

            MsgBox("Itens da nota salvos com sucesso.", MsgBoxStyle.Information, "Sucesso")
            Me.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Builds a new inscription from "9999", the licensee id padded to 2 digits and the next number
    ''' padded to 8. Example: licensee 5 and next number 42 give "99990500000042". The result always
    ''' has at least 14 characters, so the update below always runs.
    ''' </summary>
    Private Sub btnExportacao_Click(sender As Object, e As EventArgs) Handles btnExportacao.Click
        If MsgBox("Deseja gerar um novo cnpj de exportação para esta nota?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim num As Integer = getMaiorExp(licenciado)
        Dim exportacao As String = "9999" & (licenciado.ToString.PadLeft(2, "0"c)) & (num.ToString.PadLeft(8, "0"c))

        txtCnpj.Text = exportacao.ToString
        btnExportacao.Visible = False
        If exportacao.Length >= 14 Then
            strSQL = "UPDATE invoice set clientinscriptiononclient=" & cSQLString(exportacao) & " WHERE id=" & idInvoice
            executaSqlNonQuery(strSQL)
            MsgBox("Cnpj gerado com sucesso", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Takes the largest last-8-character value among client inscriptions of 14 to 16 characters
    ''' that start with "9999", the unpadded licensee id and "0", and returns it plus one. With no
    ''' match the result is 1. MAX compares text, which matches numeric order for fixed-width
    ''' digits; for example, "00000041" gives 42.
    ''' </summary>
    Public Function getMaiorExp(ByVal licensed_id As Integer) As Integer
        Dim resultado As Integer = 0
        strSQL = "SELECT MAX(RIGHT(inscription, 8)) FROM client WHERE inscription like '9999" & licensed_id.ToString & "0%' AND length(inscription) IN (14,15,16)" & vbCrLf

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            Using reader = getReader(conn, strSQL)
                While reader.Read
                    resultado = mCInt(reader(0))
                End While
                reader.Close()
            End Using

        End Using

        Return resultado + 1
    End Function

    ''' <summary>
    ''' Accepts only 11 or 14 characters, the lengths of a CPF and a CNPJ; a cancelled prompt
    ''' returns "" and is rejected. On success it saves the inscription and reruns Load to refresh
    ''' the form.
    ''' </summary>
    Private Sub btnAlterarCliente_Click(sender As Object, e As EventArgs) Handles btnAlterarCliente.Click
        Dim novoCnpj As String = InputBox("Digite o novo CPF/CNPJ")
        If Not novoCnpj.Length = 11 And Not novoCnpj.Length = 14 Then
            MsgBox("Valor inválido.", MsgBoxStyle.Critical)
        Else
            strSQL = "UPDATE invoice set clientinscriptiononclient=" & cSQLString(novoCnpj) & " WHERE id=" & idInvoice
            executaSqlNonQuery(strSQL)
            txtCnpj.Text = novoCnpj
            MsgBox("Concluído.")
            frmDetalhaItensNota_Load(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Shows the product image stored in the ean cell's Tag. A missing or unreadable image, or a
    ''' header double click, hides the picture box.
    ''' </summary>
    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex >= 0 Then
            Try

                Dim imageData As Byte() = DirectCast(dtgDados("ean", e.RowIndex).Tag, Byte())

                Dim byteStream As New IO.MemoryStream(imageData)

                Dim image__1 As Image = Image.FromStream(byteStream)

                pbxImagem.Image = image__1

                pbxImagem.Visible = True
            Catch ex As Exception
                pbxImagem.Visible = False
            End Try
        Else
            pbxImagem.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Any single click on the grid closes the image preview.
    ''' </summary>
    Private Sub dtgDados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellClick
        If pbxImagem.Visible Then pbxImagem.Visible = False

    End Sub
End Class
