''' <summary>
''' Lets a user pick a licensee, find order items and invoice items by a comma-separated EAN list
''' and an order or invoice number, tick the open ones and replace their EAN with a new code. Each
''' replacement is logged to log_alteracao_ean, and then the integration client revalidates the
''' order or invoice. Grid cell Tags carry the row ids, integration ids and client inscriptions from
''' the search handler to the save handler, so a search must run before saving. The field strSQL is
''' shared scratch text, rebuilt by every query. Saving reruns the search so the grids show the
''' stored EANs.
''' </summary>
Public Class frmAlterarEanNotaPedido
    Private strSQL As String = ""

    Private Sub frmAlterarEanNotaPedido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgPedidos.AllowUserToAddRows = False
        dtgNotas.AllowUserToAddRows = False

        ' The licensee list must be filled here, because both the search and the save read the
        ' selected entry.
        carregarLicenciados()

    End Sub
    Sub carregarLicenciados()
        Using cn = ConexaoDB.GetConnection("")
            cn.Open()
            cbxLicenciado.Items.Clear()
            'obtendo licenciados'

            strSQL = "SELECT  id, name " & vbNewLine
            strSQL = strSQL & "FROM licensed" & vbNewLine
            strSQL = strSQL & "ORDER BY name" & vbNewLine

            Dim rs As IDataReader = GalrovioMod.getReader(cn, strSQL)
            While rs.Read
                ' Later handlers cast the selected entry back to MeuItemData and use its Valor as
                ' the licensed_id filter and log value.
                cbxLicenciado.Items.Add(New MeuItemData(rs.Item("id"), CStr(rs.Item("name"))))
            End While
            rs.Close()
        End Using
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        dtgPedidos.Rows.Clear()
        dtgNotas.Rows.Clear()

        If cbxLicenciado.Text = "" Then Exit Sub

        Dim strEan As String = ""
        ' Each comma-separated piece is quoted separately, so "111,222" becomes two quoted
        ' literals joined by a comma for the IN lists. Pieces are not trimmed, so a space after a
        ' comma stays part of that EAN. An empty box splits into one empty piece, and the filters
        ' below treat the quoted empty literal '' as "no EAN filter".
        For Each strValor As String In Split(txtEan.Text, ",")
            If strEan <> "" Then strEan = strEan & ","
            strEan = strEan & cSQLString(strValor)
        Next

        ' Each row is one order item. An order counts as closed if any linked invoice has a
        ' positive fechamento_id, reached either through invoice_orders at order level
        ' (fechamento1) or through the item-to-invoice-item links (fechamento2); limit 1 keeps
        ' each subquery scalar.
        strSQL = "SELECT l.name, o.licensed_id, i.id, o.code, o.integrationid, o.emissiondate, i.producteanonclient, i.amount, i.price, o.clientinscriptiononclient, c.corporatename," & vbNewLine
        strSQL = strSQL & "(SELECT fechamento_id FROM invoice inv WHERE id IN (SELECT invoice_id FROM invoice_orders WHERE orders_id=o.id) and fechamento_id>0 limit 1) as fechamento1," & vbNewLine
        strSQL = strSQL & "(SELECT fechamento_id FROM invoice inv WHERE id IN (SELECT invoice_id FROM invoice_item WHERE id IN (SELECT invoice_item_id FROM invoice_item_order_item WHERE orderitems_id=i.id)) AND fechamento_id>0 limit 1) as fechamento2" & vbNewLine
        strSQL = strSQL & "FROM orders o" & vbNewLine
        strSQL = strSQL & "LEFT JOIN order_item i" & vbNewLine
        strSQL = strSQL & "ON o.id=i.order_id" & vbNewLine
        strSQL = strSQL & "LEFT JOIN licensed l" & vbNewLine
        strSQL = strSQL & "ON o.licensed_id=l.id" & vbNewLine
        strSQL = strSQL & "LEFT JOIN client c" & vbNewLine
        strSQL = strSQL & "ON o.clientinscriptiononclient=c.inscription" & vbNewLine
        ' Chr(13) & Chr(10) is the same line break as vbNewLine and only separates the SQL
        ' clauses.
        strSQL = strSQL & "WHERE o.licensed_id= " & DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor & Chr(13) & Chr(10)
        If strEan <> "''" Then
            strSQL = strSQL & "AND i.producteanonclient  IN (" & strEan & ")" & vbNewLine
        End If

        If txtNota.Text <> "" Then
            strSQL = strSQL & "AND o.code =" & cSQLString(txtNota.Text) & vbNewLine
        End If

        Using cn = ConexaoDB.GetConnection("")
            cn.Open()

            Using rs As IDataReader = GalrovioMod.getReader(cn, strSQL)
                While rs.Read
                    dtgPedidos.Rows.Add()

                    ' The integrationid kept in this Tag is what the save handler later passes to
                    ' the revalidate calls.
                    dtgPedidos.Item(cpData.Index, dtgPedidos.RowCount - 1).Value = CDate(rs.Item("emissiondate"))
                    dtgPedidos.Item(cpData.Index, dtgPedidos.RowCount - 1).Tag = rs.Item("integrationid") & ""

                    dtgPedidos.Item(cpNumero.Index, dtgPedidos.RowCount - 1).Value = rs.Item("code") & ""
                    ' The order_item id stored here is the key the UPDATE uses, so the grid must
                    ' hold the rows from the latest search.
                    dtgPedidos.Item(cpNumero.Index, dtgPedidos.RowCount - 1).Tag = mCInt(rs.Item("id"))

                    dtgPedidos.Item(cpEan.Index, dtgPedidos.RowCount - 1).Value = rs.Item("producteanonclient") & ""

                    dtgPedidos.Item(cpQuantidade.Index, dtgPedidos.RowCount - 1).Value = mCInt(rs.Item("amount"))
                    dtgPedidos.Item(cpVlrUnit.Index, dtgPedidos.RowCount - 1).Value = mCDec(rs.Item("price"))
                    dtgPedidos.Item(cpCliente.Index, dtgPedidos.RowCount - 1).Value = rs.Item("corporatename") & ""
                    dtgPedidos.Item(cpCliente.Index, dtgPedidos.RowCount - 1).Tag = rs.Item("clientinscriptiononclient") & ""

                    ' Closed rows get a read-only check cell, which the bulk-tick buttons respect,
                    ' so these items cannot be selected for change.
                    If mCInt(rs.Item("fechamento1")) > 0 Or mCInt(rs.Item("fechamento2")) > 0 Then
                        dtgPedidos.Item(cpFechamento.Index, dtgPedidos.RowCount - 1).Value = "FECHADA"
                        dtgPedidos.Item(cpFechamento.Index, dtgPedidos.RowCount - 1).Style.ForeColor = Color.Red
                        dtgPedidos.Item(cpCheck.Index, dtgPedidos.RowCount - 1).ReadOnly = True
                    Else
                        dtgPedidos.Item(cpFechamento.Index, dtgPedidos.RowCount - 1).Value = "ABERTA"
                    End If
                End While
            End Using

            'obtendo notas'
            strSQL = "SELECT l.name, inv.licensed_id, i.id, inv.number, inv.integrationid, inv.date, i.producteanonclient, i.amount, i.unitvalue, inv.fechamento_id, inv.clientinscriptiononclient, c.corporatename" & vbNewLine
            ' The invoice query mirrors the order query, but closure comes straight from
            ' inv.fechamento_id, and the item id, number and date come from invoice_item and
            ' invoice.
            strSQL = strSQL & "FROM invoice inv" & vbNewLine
            strSQL = strSQL & "LEFT JOIN invoice_item i" & vbNewLine
            strSQL = strSQL & "ON inv.id=i.invoice_id" & vbNewLine
            strSQL = strSQL & "LEFT JOIN licensed l" & vbNewLine
            strSQL = strSQL & "ON inv.licensed_id=l.id" & vbNewLine
            strSQL = strSQL & "LEFT JOIN client c" & vbNewLine
            strSQL = strSQL & "ON inv.clientinscriptiononclient=c.inscription" & vbNewLine
            strSQL = strSQL & "WHERE inv.licensed_id= " & DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor & Chr(13) & Chr(10)
            If strEan <> "''" Then
                strSQL = strSQL & "AND i.producteanonclient  IN (" & strEan & ")" & vbNewLine
            End If

            If txtNota.Text <> "" Then
                strSQL = strSQL & "AND inv.number =" & cSQLString(txtNota.Text) & vbNewLine
            End If
            ' The order reader is disposed by its Using before this one opens on the same
            ' connection, which Npgsql needs because a connection serves one open reader at a
            ' time.
            Using rs As IDataReader = GalrovioMod.getReader(cn, strSQL)
                While rs.Read
                    dtgNotas.Rows.Add()

                    dtgNotas.Item(cnData.Index, dtgNotas.RowCount - 1).Value = CDate(rs.Item("date"))
                    dtgNotas.Item(cnData.Index, dtgNotas.RowCount - 1).Tag = rs.Item("integrationid") & ""


                    dtgNotas.Item(cnNotaa.Index, dtgNotas.RowCount - 1).Value = rs.Item("number") & ""
                    dtgNotas.Item(cnNotaa.Index, dtgNotas.RowCount - 1).Tag = mCInt(rs.Item("id"))

                    dtgNotas.Item(cnEan.Index, dtgNotas.RowCount - 1).Value = rs.Item("producteanonclient") & ""


                    dtgNotas.Item(cnQtde.Index, dtgNotas.RowCount - 1).Value = mCInt(rs.Item("amount"))
                    dtgNotas.Item(cnValorUnit.Index, dtgNotas.RowCount - 1).Value = mCDec(rs.Item("unitvalue"))

                    dtgNotas.Item(cnCliente.Index, dtgNotas.RowCount - 1).Value = rs.Item("corporatename") & ""
                    dtgNotas.Item(cnCliente.Index, dtgNotas.RowCount - 1).Tag = rs.Item("clientinscriptiononclient") & ""

                    If mCInt(rs.Item("fechamento_id")) > 0 Then
                        dtgNotas.Item(cnFechamento.Index, dtgNotas.RowCount - 1).Value = "FECHADA"
                        dtgNotas.Item(cnFechamento.Index, dtgNotas.RowCount - 1).Style.ForeColor = Color.Red
                        dtgNotas.Item(cnCheck.Index, dtgNotas.RowCount - 1).ReadOnly = True
                    Else
                        dtgNotas.Item(cnFechamento.Index, dtgNotas.RowCount - 1).Value = "ABERTA"
                    End If
                End While
            End Using
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click, btnSalvarAsync.Click
        ' Only the length is checked: 13 or 14 characters pass whatever they contain, so
        ' "ABCDEFGHIJKLM" is accepted.
        If (txtEanNovo.Text.Length <> 13 And txtEanNovo.Text.Length <> 14) Then
            MsgBox("Ean inválido.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The reason must be at least 10 characters long.
        If txtMotivo.Text.Length < 10 Then
            MsgBox("Informe o motivo da alteração.")
            Exit Sub
        End If


        Dim strDescrerroRevalida As String = ""
        Dim StrEanCliente As String = ""
        Dim StrLicencedClientExpirationDate As String = ""

        ' Declared As Object, so the revalidate calls are bound late, at run time.
        Dim obj As Object = New SimMasterIntegration.IntegrationClient

        'atualizando order/item'
        Using cn = ConexaoDB.GetConnection("")
            cn.Open()

            ' One command object is reused for every UPDATE in both loops; only CommandText
            ' changes per row.
            Dim cmdSQL As New Npgsql.NpgsqlCommand
            cmdSQL.Connection = cn

            cmdSQL.Connection = cn
            Dim StrTabelaLog As String = "log_alteracao_ean"
            Dim pk As New Dictionary(Of String, String)
            Dim flds As New Dictionary(Of String, String)
            Dim strRet As String = ""

            For lin As Integer = 0 To dtgPedidos.RowCount - 1
                ' Unticked cells that were never touched hold Nothing, which does not equal True,
                ' so only explicitly ticked rows are processed.
                If dtgPedidos.Item(cpCheck.Index, lin).Value = True Then
                    'updatando pedido'
                    strSQL = "UPDATE order_item set producteanonclient=" & cSQLString(txtEanNovo.Text) & " WHERE id=" & mCInt(dtgPedidos.Item(cpNumero.Index, lin).Tag)
                    ' Each row's UPDATE runs as its own statement as the loop reaches it. A later
                    ' failure in the loop does not undo earlier rows.
                    cmdSQL.CommandText = strSQL
                    cmdSQL.ExecuteNonQuery()

                    'registrando log'
                    pk.Clear()
                    ' Both dictionaries are reused per row and must be cleared first, or
                    ' Dictionary.Add would throw on the repeated keys.
                    flds.Clear()

                    ' Values go in as ready SQL text, so strings are passed through cSQLString,
                    ' and tipo carries its own quotes as a literal.
                    pk.Add("data", cTimeStampSQL(Now))
                    pk.Add("usuario_id", frmMenu.usuarioLogadoID)

                    pk.Add("tipo", "'PEDIDO'")
                    pk.Add("licensed_id", DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor)
                    pk.Add("numero_pedido_nota", cSQLString(dtgPedidos.Item(cpNumero.Index, lin).Value))
                    ' The previous EAN is read from the grid, meaning the value loaded at search
                    ' time, not re-read from the database.
                    pk.Add("ean_anterior", cSQLString(dtgPedidos.Item(cpEan.Index, lin).Value))

                    flds.Add("ean_novo", cSQLString(txtEanNovo.Text))
                    flds.Add("motivo", cSQLString(txtMotivo.Text))

                    strRet = SalvarSql(cn, pk, flds, StrTabelaLog, False)


                    'revalidando'
                    Try
                        obj = New SimMasterIntegration.IntegrationClient
                        'obtem dados do cliente'

                        StrEanCliente = dtgPedidos.Item(cpCliente.Index, lin).Tag
                        ' The Tag holds the integrationid. The first argument is the text before
                        ' its first colon and the second is the whole value, so "AB:9" passes "AB"
                        ' and "AB:9". With no colon, both arguments are the same.
                        StrLicencedClientExpirationDate = dtgPedidos.Item(cpData.Index, lin).Tag
                        ' The clicked button's name picks the async or the blocking revalidation,
                        ' because both buttons share this handler.
                        If sender.name = btnSalvarAsync.Name Then
                            obj.revalidateOrderAsync(Split(StrLicencedClientExpirationDate, ":")(0), StrLicencedClientExpirationDate)
                        Else
                            obj.revalidateOrder(Split(StrLicencedClientExpirationDate, ":")(0), StrLicencedClientExpirationDate)
                        End If
                    Catch ex As Exception
                        ' A failed revalidation only adds the order number to the error list; the
                        ' EAN update and the log row for that item are already written.
                        strDescrerroRevalida = strDescrerroRevalida & "Pedido: " & dtgPedidos.Item(cpNumero.Index, lin).Value & vbNewLine
                    End Try
                End If
            Next

            For lin As Integer = 0 To dtgNotas.RowCount - 1
                ' Invoice rows follow the same update, log and revalidate sequence as orders, with
                ' tipo 'NOTA'.
                If dtgNotas.Item(cnCheck.Index, lin).Value = True Then
                    'updatando nota'
                    strSQL = "UPDATE invoice_item set producteanonclient=" & cSQLString(txtEanNovo.Text) & " WHERE id=" & mCInt(dtgNotas.Item(cnNotaa.Index, lin).Tag)
                    cmdSQL.CommandText = strSQL
                    cmdSQL.ExecuteNonQuery()

                    'registrando log'
                    pk.Clear()
                    flds.Clear()

                    pk.Add("data", cTimeStampSQL(Now))
                    pk.Add("usuario_id", frmMenu.usuarioLogadoID)

                    pk.Add("tipo", "'NOTA'")
                    pk.Add("licensed_id", DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor)
                    pk.Add("numero_pedido_nota", cSQLString(dtgNotas.Item(cnNotaa.Index, lin).Value))
                    pk.Add("ean_anterior", cSQLString(dtgNotas.Item(cnEan.Index, lin).Value))

                    flds.Add("ean_novo", cSQLString(txtEanNovo.Text))
                    flds.Add("motivo", cSQLString(txtMotivo.Text))

                    strRet = SalvarSql(cn, pk, flds, StrTabelaLog, False)


                    'revalidando'
                    Try
                        obj = New SimMasterIntegration.IntegrationClient
                        'obtem dados do cliente'

                        StrEanCliente = dtgNotas.Item(cnCliente.Index, lin).Tag
                        StrLicencedClientExpirationDate = dtgNotas.Item(cnData.Index, lin).Tag
                        If sender.name = btnSalvarAsync.Name Then
                            obj.revalidateInvoiceAsync(Split(StrLicencedClientExpirationDate, ":")(0), StrLicencedClientExpirationDate)
                        Else
                            obj.revalidateInvoice(Split(StrLicencedClientExpirationDate, ":")(0), StrLicencedClientExpirationDate)
                        End If

                    Catch ex As Exception
                        strDescrerroRevalida = strDescrerroRevalida & "Nota: " & dtgNotas.Item(cnNotaa.Index, lin).Value & vbNewLine
                    End Try
                End If
            Next
        End Using

        ' The message reports only revalidation errors. Update or log failures are not caught here
        ' and would leave the handler before this point.
        If strDescrerroRevalida = "" Then
            MsgBox("Concluído", MsgBoxStyle.Information)
        Else
            MsgBox("Erro ao revalidar: " & vbNewLine & vbNewLine & strDescrerroRevalida, vbCritical, "Erro ao revalidar")
        End If

        ' Rerunning the search reloads both grids with the stored EANs. If the EAN box still holds
        ' the old code, the changed rows no longer match and disappear from view.
        btnConsultar_Click(sender, e)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnCheckPed.Click
        For lin As Integer = 0 To dtgPedidos.RowCount - 1
            ' This ticks every row except closed rows, whose check cell is read-only.
            If Not dtgPedidos.Item(cpCheck.Index, lin).ReadOnly Then dtgPedidos.Item(cpCheck.Index, lin).Value = True
        Next
    End Sub

    Private Sub btnUncheckPed_Click(sender As Object, e As EventArgs) Handles btnUncheckPed.Click
        For lin As Integer = 0 To dtgPedidos.RowCount - 1
            ' Setting Value from code ignores ReadOnly, so this clears every row, closed ones
            ' included.
            dtgPedidos.Item(cpCheck.Index, lin).Value = False
        Next
    End Sub

    Private Sub btnCheckNota_Click(sender As Object, e As EventArgs) Handles btnCheckNota.Click
        For lin As Integer = 0 To dtgNotas.RowCount - 1
            ' Same rule as the order grid: closed invoice rows keep their check cell read-only and
            ' are skipped.
            If Not dtgNotas.Item(cnCheck.Index, lin).ReadOnly Then dtgNotas.Item(cnCheck.Index, lin).Value = True
        Next
    End Sub

    Private Sub btnUmcheckNota_Click(sender As Object, e As EventArgs) Handles btnUmcheckNota.Click
        For lin As Integer = 0 To dtgNotas.RowCount - 1
            dtgNotas.Item(cnCheck.Index, lin).Value = False
        Next
    End Sub

    ''' <summary>
    ''' Changing the licensee or the EAN text empties both grids, so no row ticked under earlier
    ''' criteria can be saved. The number box is not wired to this handler.
    ''' </summary>
    Private Sub cbxLicenciado_TextChanged(sender As Object, e As EventArgs) Handles cbxLicenciado.TextChanged, txtEan.TextChanged
        dtgPedidos.Rows.Clear()
        dtgNotas.Rows.Clear()
    End Sub

    Private Sub btnVerLog_Click(sender As Object, e As EventArgs) Handles btnVerLog.Click
        ' Closing the default instance disposes it, so Show creates a new log form that loads its
        ' data again instead of showing a stale one.
        frmLogAlteracaoEan.Close()
        frmLogAlteracaoEan.Show()
    End Sub
End Class
