' Loads one order's items from PostgreSQL, grouped one row per product, and derives each product's
' quantity, remaining balance, discount, IPI and totals. Results are shown in the dtgDados grid
' and a single totals row in dtgDadosSum. consultaItensPedido depends on class-level state set
' before the call (licenciado, numeroPedido, idTipoPedido, dataPedido, nomeCliente) and appends to
' the class-level list and qtdeCancel. It also fills the order-type combo and header text boxes.
' destacarItensAuditadosNaTabelaDados works on the rows that consultaItensPedido has already added
' to dtgDados.
Imports Npgsql

Partial Public Class frmDetalhaItensPedido
    Inherits System.Windows.Forms.Form

    Public Sub consultaItensPedido()
        ' Turning off the new-row placeholder makes RowCount - 1 the row just added in the fill
        ' loop below.
        dtgDados.AllowUserToAddRows = False
        dtgDados.ReadOnly = True
        dtgDados.AllowUserToResizeRows = False
        Dim _somaQtde As Double = 0
        Dim _mtotalIPI As Decimal = 0
        Dim _mtotal As Decimal = 0
        Dim _mValorDesconto As Decimal = 0
        Dim _valorTotal As Decimal = 0
        Dim _mtotalJunto As Decimal = 0
        Dim _somaSaldo As Double = 0
        Dim _somaDescontoTotal As Decimal = 0

        Dim dr As IDataReader
        Using db As NpgsqlConnection = GetConnection("")
            db.Open()
            strSQL = "SELECT pro.reference," & vbCrLf
            strSQL += "     pro.galroviocode," & vbCrLf
            strSQL += "     pro.description," & vbCrLf
            strSQL += "     MAX(item.orderitemidentifier) as orderitemidentifier," & vbCrLf
            ' Cancelled lines (those with a reason) are left out of the IPI sum, and the
            ' TotalItensIPI value is subtracted once per product.
            strSQL += "     sum(case when COALESCE(item.cancelationreason, '') = '' then item.ipi end) - max(TotalItensIPI(item.order_id,pro.id)) As ipi," & vbCrLf
            strSQL += "     MAX(item.deliverydate) As deliverydate," & vbCrLf
            ' Quantidade counts only lines with no cancellation reason and QtdeCancelada counts
            ' only lines with one, so each line's amount lands in exactly one of the two.
            strSQL += "     SUM(case when item.cancelationreason is null OR COALESCE(item.cancelationreason, '') = ''  then item.amount else 0 end) As Quantidade," & vbCrLf
            strSQL += "     SUM(case when item.cancelationreason is not null AND COALESCE(item.cancelationreason, '') <> '' then item.amount else 0 end) As QtdeCancelada," & vbCrLf
            strSQL += "     MAX(item.cancelationreason) As MotivoCancel," & vbCrLf
            strSQL += "     avg(item.discount) As Desconto," & vbCrLf
            strSQL += "     (case when pro.reference is null then obterQuantidade(max(ped.id)) else 0 end) As SemReferencia," & vbCrLf
            ' The price is averaged by weight of amount: 2 units at 10 and 3 at 20 give (20+60)/5
            ' = 16.00.
            strSQL += "      round( cast(sum(item.price*item.amount)/sum(item.amount) as numeric ),2)  price" & vbCrLf
            strSQL += "FROM orders ped" & vbCrLf
            strSQL += "LEFT JOIN order_item item" & vbCrLf
            strSQL += "ON ped.id=item.order_id" & vbCrLf
            strSQL += "LEFT JOIN licensed lic" & vbCrLf
            strSQL += "ON ped.licensed_id=lic.id" & vbCrLf
            strSQL += "LEFT JOIN product pro" & vbCrLf
            strSQL += "ON item.product_id=pro.id" & vbCrLf
            strSQL = strSQL & "WHERE ped.licensed_id=" & CStr(licenciado) & vbCrLf
            strSQL = strSQL & "AND ped.code=" & cSQLString(numeroPedido) & vbCrLf
            strSQL += "GROUP BY pro.reference, pro.galroviocode, pro.description " & vbCrLf
            strSQL += "ORDER BY pro.reference " & vbCrLf

            dr = getReader(db, strSQL)
            While dr.Read
                Dim item As New ItemPedido

                If Not IsDBNull(dr("orderitemidentifier")) Then item.orderitemidentifier = CStr(dr("orderitemidentifier"))

                ' A product whose lines are all cancelled has Quantidade 0, so its cancelled
                ' amount is shown as the quantity instead.
                If mCDec(dr("Quantidade")) = 0 Then
                    item.quantidade = mCDec(dr("QtdeCancelada"))
                Else
                    item.quantidade = mCDec(dr("Quantidade"))
                End If

                If Not IsDBNull(dr("reference")) Then
                    item.referencia = CStr(dr("reference"))
                Else
                    ' For a line with no product reference, the SemReferencia value from the query
                    ' is added to the quantity.
                    item.quantidade = item.quantidade + mCInt(dr("SemReferencia"))
                End If

                If Not IsDBNull(dr("galroviocode")) Then item.referenciaGalrovio = CStr(dr("galroviocode"))
                If Not IsDBNull(dr("description")) Then item.descricao = CStr(dr("description"))
                If Not IsDBNull(dr("deliverydate")) Then item.dataEntrega = CStr(dr("deliverydate"))

                ' Balance examples: Quantidade 10 and QtdeCancelada 3 give 7; Quantidade 0 gives
                ' 0, which the branch below treats as fully cancelled.
                If mCDec(dr("Quantidade")) = 0 Then
                    item.saldo = 0
                Else
                    If mCDec(dr("QtdeCancelada")) = 0 Then
                        item.saldo = mCDec(dr("Quantidade"))
                    Else
                        item.saldo = item.quantidade - mCDec(dr("QtdeCancelada"))
                    End If
                End If

                If Not IsDBNull(dr("MotivoCancel")) Then item.motivoCancelamento = CStr(dr("MotivoCancel"))

                If Not IsDBNull(dr("price")) Then item.preco = Format((mCDec(dr("price"))), "N2")
                ' The line value is computed from the balance, not the quantity: balance 7 at
                ' 16.00 gives 112.00.
                Dim preco_saldo As Decimal = item.saldo * item.preco
                If Not IsDBNull(dr("Desconto")) Then item.desconto = dr("Desconto")
                'Verifica os casos de itens cancelados
                If item.saldo = 0 Then
                    item.ipi = Nothing
                    item.valorTotal = 0
                    item.totalIpi = 0
                    item.descontototal = 0
                    item.preco = 0
                Else
                    item.ipi = Format((mCDec(dr("ipi"))), "N2")
                    ' The discount is applied per unit of balance. With an average discount of
                    ' 1.50, 7 units give 10.50, valorTotal is 101.50 and, with IPI 5, totalIpi is
                    ' 112 + 5 - 10.50 = 106.50.
                    item.descontototal = item.saldo * item.desconto
                    item.valorTotal = Format(preco_saldo - item.descontototal, "N2")
                    ' _valorTotal is overwritten for each row and added to _mtotalJunto only when
                    ' the balance is nonzero.
                    _valorTotal = (preco_saldo + mCDec(dr("ipi")))
                    item.totalIpi = Format(_valorTotal - item.descontototal, "N2")
                End If

                ' Concatenating with "" turns a DBNull reason into an empty string, so a null
                ' reason counts as not cancelled.
                If ("" & dr("MotivoCancel")) <> "" Then
                    item.qtdeCancelada = mCInt(dr("QtdeCancelada"))
                Else
                    item.qtdeCancelada = 0
                End If

                _somaQtde = _somaQtde + item.quantidade
                ' qtdeCancel adds the cancelled amount of every product, including products with a
                ' zero balance.
                qtdeCancel += mCDec(dr("QtdeCancelada"))
                _somaSaldo += item.saldo

                If item.saldo <> 0 Then
                    _mtotalIPI = _mtotalIPI + mCDec(dr("ipi"))
                    _mtotal = _mtotal + preco_saldo
                    ' This adds the per-unit average discount for each product, not the discount
                    ' total; the discount total is summed separately in _somaDescontoTotal.
                    _mValorDesconto = _mValorDesconto + dr("Desconto")
                    _mtotalJunto += _valorTotal
                    _somaDescontoTotal += item.descontototal
                End If

                list.Add(item)
            End While
            dr.Close()

            ' Grid cells are filled by column name, with empty text in place of missing strings.
            For Each it As ItemPedido In list
                dtgDados.Rows.Add()
                dtgDados("referencia", dtgDados.RowCount - 1).Value = If(it.referencia, "")
                dtgDados("referenciaGalrovio", dtgDados.RowCount - 1).Value = If(it.referenciaGalrovio, "")
                dtgDados("descricao", dtgDados.RowCount - 1).Value = If(it.descricao, "")
                dtgDados("dataEntrega", dtgDados.RowCount - 1).Value = If(it.dataEntrega, "")
                dtgDados("qtde", dtgDados.RowCount - 1).Value = If(CStr(it.quantidade), "")
                dtgDados("Saldo", dtgDados.RowCount - 1).Value = If(CStr(it.saldo), "")
                dtgDados("motivoCancelamento", dtgDados.RowCount - 1).Value = If(it.motivoCancelamento, "")
                dtgDados("preco", dtgDados.RowCount - 1).Value = If(CStr(it.preco), "")
                dtgDados("desconto", dtgDados.RowCount - 1).Value = If(Format((mCDec(it.desconto)), "N2"), "")
                dtgDados("ipi", dtgDados.RowCount - 1).Value = If(CStr(it.ipi), "")
                dtgDados("descontototal", dtgDados.RowCount - 1).Value = If(Format((mCDec(it.descontototal)), "N2"), "")
                dtgDados("valorTotal", dtgDados.RowCount - 1).Value = If(CStr(it.valorTotal), "")
                dtgDados("totalIpi", dtgDados.RowCount - 1).Value = If(Format((mCDec(it.totalIpi)), "N2"), "")
                dtgDados("qtdeCancelada", dtgDados.RowCount - 1).Value = If(CStr(it.qtdeCancelada), "")
                dtgDados("orderitemidentifier", dtgDados.RowCount - 1).Value = If(it.orderitemidentifier, "")
            Next

            ' If more than one order matches, the last row read wins; with no rows the value stays
            ' 0.
            strSQL = "SELECT versionnumber FROM orders WHERE clientinscriptiononclient=" & cSQLString(txtCnpj.Text)
            dr = getReader(db, strSQL)
            Dim versionAtual As Integer = 0
            While dr.Read
                versionAtual = CInt(dr("versionnumber"))
            End While
            dr.Close()

            ' versionAnterior ends as the last matching revtype, or 0 when no audit row matches.
            strSQL = "SELECT revtype FROM orders_aud WHERE clientinscriptiononclient=" & cSQLString(txtCnpj.Text) & " and revtype = " & CStr(versionAtual - 1)
            dr = getReader(db, strSQL)
            Dim versionAnterior As Integer = 0
            While dr.Read
                versionAnterior = CInt(dr("revtype"))
            End While
            dr.Close()

            strSQL = "SELECT  id, name " & vbCrLf
            strSQL += "FROM order_type" & vbCrLf
            strSQL += "ORDER BY name" & vbCrLf
            dr = getReader(db, strSQL)
            While dr.Read
                ' Each entry is written as "id-name" so that it can be selected by id prefix
                ' below.
                cbxTipoPedido.Items.Add(dr("id") & "-" & dr("name"))
            End While
            dr.Close()
        End Using
        ' The trailing dash keeps id 1 from matching "12-..."; when nothing matches, FindString
        ' returns -1, which clears the selection.
        cbxTipoPedido.SelectedIndex = cbxTipoPedido.FindString(CStr(idTipoPedido) & "-")
        txtData.Text = CStr(dataPedido)
        txtPedido.Text = numeroPedido
        txtCliente.Text = nomeCliente

        ' This pass reformats the displayed numeric columns to two decimals, one row at a time.
        For i As Integer = 0 To dtgDados.RowCount - 1
            dtgDados("ipi", i).Value = Format((mCDec(dtgDados("ipi", i).Value)), "N2")
            dtgDados("desconto", i).Value = Format((mCDec(dtgDados("desconto", i).Value)), "N2")
            dtgDados("preco", i).Value = Format((mCDec(dtgDados("preco", i).Value)), "N2")
            dtgDados("valorTotal", i).Value = Format((mCDec(dtgDados("valorTotal", i).Value)), "N2")
        Next

        ' The totals grid gets one row at index 0, styled, read-only and labelled TOTAL.
        dtgDadosSum.Rows.Add()
        dtgDadosSum.Rows(0).DefaultCellStyle.BackColor = Color.LightGreen
        dtgDadosSum.Rows(0).DefaultCellStyle.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)
        dtgDadosSum.Rows(0).ReadOnly = True
        dtgDadosSum("referenciaSum", 0).Value = "TOTAL:"
        dtgDadosSum("descontoSum", 0).Value = Format(_mValorDesconto, "N2")
        dtgDadosSum("ipiSum", 0).Value = Format(_mtotalIPI, "N2")
        ' Both money totals subtract the summed per-item discounts from the summed gross values,
        ' counting only products with a nonzero balance.
        dtgDadosSum("totalIPISum", 0).Value = Format(_mtotalJunto - _somaDescontoTotal, "N2")
        dtgDadosSum("valorTotalSum", 0).Value = Format(_mtotal - _somaDescontoTotal, "N2")
        dtgDadosSum("qtdeCanceladaSum", 0).Value = Format(qtdeCancel, "N2")
        dtgDadosSum("qtdeSum", 0).Value = Format(_somaQtde, "N2")
        dtgDadosSum("saldoSum", 0).Value = Format(_somaSaldo, "N2")
        dtgDadosSum("descontototalSum", 0).Value = Format(_somaDescontoTotal, "N2")

        ' A negative quantity total is flagged in orange-red on both the quantity and value
        ' totals.
        If _somaQtde < 0 Then
            dtgDadosSum("qtdeSum", 0).Style.ForeColor = Color.OrangeRed
            dtgDadosSum("valorTotalSum", 0).Style.ForeColor = Color.OrangeRed
        End If

    End Sub

    ''' <summary>
    ''' Colors the reference, Galrovio reference and description cells of the first row whose
    ''' reference equals the argument; Exit For stops after that first match, so any later duplicate
    ''' stays unmarked.
    ''' </summary>
    Public Sub destacarItensAuditadosNaTabelaDados(referencia As String)
        For Each row As DataGridViewRow In dtgDados.Rows
            If row.Cells("referencia").Value = referencia Then
                row.Cells("referencia").Style.BackColor = Color.RoyalBlue
                row.Cells("referenciaGalrovio").Style.BackColor = Color.RoyalBlue
                row.Cells("descricao").Style.BackColor = Color.RoyalBlue
                Exit For
            End If
        Next
    End Sub
End Class
