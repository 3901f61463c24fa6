Imports Npgsql

''' <summary>
''' frmDetalhaItensPedido's event handlers: loading the order named by the caller's fields, the
''' items of its previous revision, saving type and conferido, messages, export and the client link.
''' </summary>
Partial Public Class frmDetalhaItensPedido
    ''' <summary>
    ''' Load sets this flag while it fills the form. The ckConferido CheckedChanged handler fires
    ''' when Load assigns the stored value, and the flag stops that handler from writing the value
    ''' straight back to orders.
    ''' </summary>
    Dim carregando As Boolean

    Private Sub frmDetalhaItensPedido_Load(sender As Object, e As EventArgs) Handles Me.Load
        carregando = True
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("SELECT lic.name, ped.clientinscriptiononclient, ped.paymentconditionnameonclient, ped.responsableinscriptiononclient, ped.information, ped.conferred " &
                                           "FROM orders ped LEFT JOIN licensed lic ON lic.id=ped.licensed_id WHERE ped.id=@id", conn)
                cmd.Parameters.AddWithValue("@id", idPedido)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    ' If no order has idPedido, the text boxes keep whatever they held before, and
                    ' both item grids are still loaded below.
                    If dr.Read Then
                        txtLicenciado.Text = licenciado & "-" & dr("name")
                        txtCnpj.Text = dr("clientinscriptiononclient") & ""
                        txtCondPgto.Text = dr("paymentconditionnameonclient") & ""
                        txtRepresentante.Text = dr("responsableinscriptiononclient") & ""
                        txtObservacao.Text = dr("information") & ""
                        ' AndAlso stops a NULL conferred from reaching the Boolean conversion, so
                        ' NULL shows as unchecked. This assignment raises CheckedChanged, which is
                        ' ignored because carregando is True.
                        ckConferido.Checked = Not IsDBNull(dr("conferred")) AndAlso dr("conferred")
                    End If
                End Using
            End Using
        End Using
        ' Order matters here: carregaItensAuditados compares its totals against the rows of
        ' dtgDados, so dtgDados must be filled first.
        consultaItensPedido()
        carregaItensAuditados()
        carregando = False
    End Sub

    ''' <summary>
    ''' Fills "Itens Aud" with the items as they were at the order's previous revision in orders_aud
    ''' (each item's latest order_item_aud row up to it, deleted ones left out), totalled by
    ''' CalculoPedido, and highlights the products of dtgDados whose balance or price differ from it.
    ''' </summary>
    Private Sub carregaItensAuditados()
        ' The list is cleared first so that a repeated call does not add the previous revision's
        ' items twice.
        listaOrdesItemAud.Clear()
        dtgDadosRev.AllowUserToAddRows = False
        dtgDadosRev.ReadOnly = True
        dtgDadosRev.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' OFFSET 1 in the revision subquery takes the second-newest orders_aud revision as the
            ' cutoff. For example, with revisions 10, 15 and 20 the cutoff is 15. An item with
            ' audit rows at rev 12 and rev 18 then keeps rev 12, because DISTINCT ON plus rev DESC
            ' keeps the newest row at or below the cutoff. The revtype filter runs after that
            ' choice, so an item whose chosen row is a deletion is dropped, not replaced by an
            ' older row. An order with a single revision gives a NULL cutoff, which matches no
            ' rows.
            Dim sql As String = "SELECT a.cancelationreason, a.discount, a.amount, a.ipi, a.price, a.producteanonclient, a.deliverydate, a.orderitemidentifier, " &
                "p.ean, p.reference, p.galroviocode, p.description " &
                "FROM (SELECT DISTINCT ON (i.id) i.* FROM order_item_aud i " &
                "      WHERE i.id IN (SELECT x.id FROM order_item_aud x WHERE x.order_id=@id) " &
                "      AND i.rev <= (SELECT rev FROM orders_aud WHERE id=@id ORDER BY rev DESC OFFSET 1 LIMIT 1) " &
                "      ORDER BY i.id, i.rev DESC) a " &
                "LEFT JOIN product p ON p.id=a.product_id WHERE a.revtype<>2"
            Using cmd As New NpgsqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@id", idPedido)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        listaOrdesItemAud.Add(New OrdesItem With {.order_id = idPedido, .licensed_id = licenciado,
                            .cancelationreason = dr("cancelationreason") & "", .discount = mCDec(dr("discount")), .amount = mCDec(dr("amount")),
                            .ipi = mCDec(dr("ipi")), .price = mCDec(dr("price")), .producteanonclient = dr("producteanonclient") & "",
                            .dataEntrega = dr("deliverydate") & "", .ean = dr("ean") & "", .reference = dr("reference") & "",
                            .galroviocode = dr("galroviocode") & "", .descricao = dr("description") & ""})
                    End While
                End Using
            End Using
        End Using
        ' When nothing comes back, no TOTAL row is added and no row of dtgDados is highlighted.
        If listaOrdesItemAud.Count = 0 Then Exit Sub

        Dim calculo As New CalculoPedido
        calculo.CalculaitemPedido(listaOrdesItemAud)
        ' Rows are built from calculo.listaOrdesItensGroup as it stands after CalculaitemPedido,
        ' not from listaOrdesItemAud itself.
        For Each it As OrdesItem In calculo.listaOrdesItensGroup.OrderBy(Function(i) i.reference)
            Dim valor As Decimal = it.getValorTotal()
            Dim saldo As Decimal = it.getSaldo()
            ' The unit discount is discount over balance, for example 30 / 10 = 3.00. The discount
            ' percentage is discount over value, for example 30 / 600 * 100 = 5.00. Each division
            ' yields 0 when its divisor is not usable. With a value of 600, discount 30 and IPI
            ' 60, the last three amounts are 660, 570 and 630.
            dtgDadosRev.Rows.Add(Nothing, it.reference, it.galroviocode, it.descricao, it.dataEntrega, it.amount, it.qtdeCancelada, saldo,
                                 it.cancelationreason, Format(it.price, "N2"), Format(If(saldo <> 0, it.discount / saldo, 0), "N2"), Format(it.discount, "N2"),
                                 Format(If(valor > 0, it.discount / valor * 100, 0), "N2"), Format(it.saldo_ipi, "N2"), Format(valor + it.saldo_ipi, "N2"),
                                 Format(valor - it.discount, "N2"), Format(valor - it.discount + it.saldo_ipi, "N2"), Nothing)
        Next
        ' Rows.Add returns the new row's index, which is used here to colour the TOTAL row.
        Dim total As Integer = dtgDadosRev.Rows.Add(Nothing, "TOTAL:", Nothing, Nothing, Nothing, calculo.totalItem, calculo.totalCanceladoItem, calculo.saldo,
                                                    Nothing, Nothing, Nothing, Format(calculo.totalDescontos, "N2"), Format(calculo.GetPercentualDesconto(), "N2"),
                                                    Format(calculo.totalIpiItemValido, "N2"), Format(calculo.total_bruto, "N2"), Format(calculo.valorTotal, "N2"),
                                                    Format(calculo.valorTotal + calculo.totalIpiItemValido, "N2"), Nothing)
        dtgDadosRev.Rows(total).DefaultCellStyle.BackColor = Color.LightGreen

        For Each row As DataGridViewRow In dtgDados.Rows
            Dim referencia As String = row.Cells("referencia").Value & ""
            Dim aud As OrdesItem = calculo.listaOrdesItensGroup.FirstOrDefault(Function(i) i.reference = referencia)
            ' Matching is by reference only, and only the first grouped item with that reference
            ' is compared. A product missing from the previous revision also counts as changed.
            ' Price is rounded to two decimals before it is compared with the preco cell.
            If aud Is Nothing OrElse aud.getSaldo() <> mCDec(row.Cells("Saldo").Value) OrElse Math.Round(aud.price, 2) <> mCDec(row.Cells("preco").Value) Then
                destacarItensAuditadosNaTabelaDados(referencia)
            End If
        Next
    End Sub

    ''' <summary>Pushes the order's validation and type to its row in frmConsultaPedidos.</summary>
    Private Sub frmDetalhaItensPedido_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' idPedido and linhaSelecionada must still hold this order's values when the form closes.
        verificaValidatedOrdes()
    End Sub

    Private Sub frmDetalhaItensPedido_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>Writes the order type chosen in cbxTipoPedido ("id-name") and the conferido flag.</summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' The text before the first "-" is taken as the type id, so "3-Normal" gives 3. Empty or
        ' non-numeric text gives 0, which is stored below as NULL.
        Dim tipo As Integer = mCInt(Split(cbxTipoPedido.Text, "-")(0))
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("UPDATE orders SET type_id=@tipo, conferred=@conferido WHERE id=@id", conn)
                ' CObj gives both branches of If the type Object, so that DBNull.Value and the
                ' Integer can share one expression.
                cmd.Parameters.AddWithValue("@tipo", If(tipo = 0, DBNull.Value, CObj(tipo)))
                cmd.Parameters.AddWithValue("@conferido", ckConferido.Checked)
                cmd.Parameters.AddWithValue("@id", idPedido)
                ' Only the statement itself is guarded; a failure in conn.Open escapes the
                ' handler. After a failed save the form stays open.
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Erro ao salvar o pedido." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Erro")
                    Exit Sub
                End Try
            End Using
        End Using
        MsgBox("Pedido salvo com sucesso.", MsgBoxStyle.Information, "Sucesso")
        ' Closing raises FormClosed, so the order list row is refreshed with the type just saved.
        Me.Close()
    End Sub

    ''' <summary>The order's validation messages (order_validation) in frmListaMensagens.</summary>
    Private Sub btnMensagens_Click(sender As Object, e As EventArgs) Handles btnMensagens.Click
        ' Disposing the default instance makes the next access create a fresh form, so messages
        ' from a previously viewed order do not pile up in its grid.
        frmListaMensagens.Dispose()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("SELECT fieldname, message FROM order_validation WHERE order_id=@id", conn)
                cmd.Parameters.AddWithValue("@id", idPedido)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        frmListaMensagens.dtgDados.Rows.Add(dr("fieldname") & "", dr("message") & "")
                    End While
                End Using
            End Using
        End Using
        frmListaMensagens.Show()
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        exportarExcel(dtgDados, True)
    End Sub

    ''' <summary>Written at once, as in frmDetalhaItensNota; not while Load shows the stored value.</summary>
    Private Sub ckConferido_CheckedChanged(sender As Object, e As EventArgs) Handles ckConferido.CheckedChanged
        ' Unlike btnSalvar, this update has no Try, so a database error propagates out of the
        ' handler.
        If carregando Then Exit Sub
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("UPDATE orders SET conferred=@conferido WHERE id=@id", conn)
                cmd.Parameters.AddWithValue("@conferido", ckConferido.Checked)
                cmd.Parameters.AddWithValue("@id", idPedido)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A product delivered on several dates shows them all in the delivery cell's tooltip. They are
    ''' read once per row and kept in the hidden listaDataEntrega column.
    ''' </summary>
    Private Sub dtgDados_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dtgDados.CellFormatting
        ' Row -1 is the header; only cells of the delivery-date column are handled.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> dataEntrega.Index Then Exit Sub
        Dim lista As DataGridViewCell = dtgDados("listaDataEntrega", e.RowIndex)
        ' Nothing means the dates have not been read yet. Afterwards the cell holds either "" (one
        ' date or none) or the joined list, for example "A, B" for two distinct dates, so each row
        ' queries the database only once.
        If lista.Value Is Nothing Then
            Dim datas As List(Of String) = getDatasEntregaReferencia(dtgDados("referencia", e.RowIndex).Value & "")
            lista.Value = If(datas.Count > 1, String.Join(", ", datas), "")
        End If
        If lista.Value <> "" Then
            dtgDados(e.ColumnIndex, e.RowIndex).ToolTipText = "Datas de entrega: " & lista.Value
            e.CellStyle.ForeColor = Color.RoyalBlue
        End If
    End Sub

    ''' <summary>Opens the client's record; its FormClosed calls atualizaListaPedidos.</summary>
    Private Sub lnkCliente_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkCliente.LinkClicked
        ' The default instance is disposed first, so cnpj and fromTelaPedido are set on the fresh
        ' instance that Show then displays.
        frmDetalhaCliente.Dispose()
        frmDetalhaCliente.cnpj = txtCnpj.Text
        frmDetalhaCliente.fromTelaPedido = True
        frmDetalhaCliente.Show()
    End Sub
End Class
