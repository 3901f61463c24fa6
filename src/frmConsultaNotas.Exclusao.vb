' Handles the actions on the invoice query grid: deleting invalid invoices, optionally queuing
' matching deletes as command rows for a licensee, manual cancel and uncancel, revalidation
' through the integration web service, and XML reprocessing. Each action works only on grid rows
' whose chkDeletarNotaInvalida cell is checked. In the delete flow, excluirNotasInvalidas fills
' the form-level lists listaComando1 and listacomando2 and the earliest date dataRecarga.
' excluirNotasCarga then turns those into command rows and clears the lists, so it must run
' second. Most writes go through executaComParametros, and most actions end by re-querying to
' refresh the grid.
Imports Npgsql

Partial Public Class frmConsultaNotas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the "anexo" and "conferenciaXML" columns get custom sorting, each with its own comparer
    ''' class; clicks on other headers fall through and do nothing here.
    ''' </summary>
    Private Sub dtgDados_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dtgDados.ColumnHeaderMouseClick
        If (dtgDados.Columns(e.ColumnIndex).Name = "anexo") Then
            Dim newSortOrder = dtgDados.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection
            ' The header glyph holds the current direction, so it acts as toggle state: None or
            ' Descending becomes Ascending, and Ascending becomes Descending.
            If (newSortOrder = SortOrder.None OrElse newSortOrder = SortOrder.Descending) Then
                newSortOrder = SortOrder.Ascending
            Else
                newSortOrder = SortOrder.Descending
            End If

            ' The glyph is set before sorting so that the next click reads the new direction.
            dtgDados.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection = newSortOrder
            dtgDados.Sort(New ImageComparer(newSortOrder, e.ColumnIndex))
        ElseIf (dtgDados.Columns(e.ColumnIndex).Name = "conferenciaXML") Then
            Dim newSortOrder = dtgDados.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection
            If (newSortOrder = SortOrder.None OrElse newSortOrder = SortOrder.Descending) Then
                newSortOrder = SortOrder.Ascending
            Else
                newSortOrder = SortOrder.Descending
            End If

            dtgDados.Columns(e.ColumnIndex).HeaderCell.SortGlyphDirection = newSortOrder
            dtgDados.Sort(New ImageComparerXML(newSortOrder, e.ColumnIndex))
        End If
    End Sub

    Private Sub btnExcluirInvalidos_Click(sender As Object, e As EventArgs) Handles btnExcluirInvalidos.Click
        Dim resultadoConfirmacao As DialogResult = MessageBox.Show("Confirma a exclusão da(s) nota(s) inválida(s) selecionada(s)?", "Confirmar exclusão", MessageBoxButtons.YesNo)

        If resultadoConfirmacao = DialogResult.Yes Then
            Dim idExluir As New List(Of Integer)
            ' Also resets listaComando1 and listacomando2 and records dataRecarga, but nothing
            ' from them is sent to the command table on this path.
            idExluir = excluirNotasInvalidas()

            Call habilitaBotaoExluirNota(False)
            MessageBox.Show("Not(as) excluída(s) com sucesso.")
            Call Consultar()
        End If


    End Sub

    Private Sub btnExcluirCarregarInvalidos_Click(sender As Object, e As EventArgs) Handles btnExcluirCarregarInvalidos.Click
        Dim resultadoConfirmacao As DialogResult = MessageBox.Show("Confirma a exclusão da(s) nota(s) inválida(s) selecionada(s)?", "Confirmar exclusão", MessageBoxButtons.YesNo)

        If resultadoConfirmacao = DialogResult.Yes Then
            ' Clearing dataRecarga first makes the loop in excluirNotasInvalidas start fresh, so
            ' it keeps only the earliest date among this run's rows.
            dataRecarga = Nothing
            excluirNotasInvalidas()
            ' Must follow excluirNotasInvalidas, because it consumes the command lists and
            ' dataRecarga that the deletion just filled.
            excluirNotasCarga()

            Call habilitaBotaoExluirNota(False)
            MessageBox.Show("Not(as) excluída(s) com sucesso.")
            Call Consultar()
        End If
    End Sub

    Private Function excluirNotasInvalidas() As List(Of Integer)
        Dim idExluir As List(Of Integer)
        Dim ExcluiPedidos As Boolean = False
        ' The lists are recreated on every run, so queued commands from an earlier selection are
        ' dropped.
        listaComando1 = New List(Of String)
        listacomando2 = New List(Of String)
        ' Asked once for the whole batch, and the answer applies to every checked row.
        If MsgBox("Deseja excluir pedidos automáticos gerados por estas notas?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ExcluiPedidos = True
        End If

        For Each row As DataGridViewRow In dtgDados.Rows
            ' Rows with a nonzero fechamentoid are skipped even when they are checked.
            If row.Cells("chkDeletarNotaInvalida").Value = True And mCInt(row.Cells("fechamentoid").Value) = 0 Then

                ' Keeps the minimum date: rows dated on the 10th and the 5th leave dataRecarga on
                ' the 5th, whatever their grid order.
                If dataRecarga = Nothing OrElse dataRecarga > CDate(row.Cells("data").Value) Then
                    dataRecarga = CDate(row.Cells("data").Value)
                End If

                Dim licenciado = row.Cells("licensed_id").Value
                Dim numeroNota = row.Cells("numero").Value
                Dim inscription = row.Cells("clientinscriptiononclient").Value
                Dim chave = row.Cells(chaveEletronica.Index).Value

                Using conn As NpgsqlConnection = GetConnection("")
                    conn.Open()
                    ' Unlike the local deletes, which match number exactly, these queued
                    ' statements strip leading zeros on both sides, so "000123" and "123" match.
                    ' They also filter only on the client inscription, not on the licensee.
                    ' listaComando1 gets the item delete and listacomando2 gets the header delete.
                    Dim listaSqlItem1 As String = " delete from invoice_item where invoice_id in (select id from invoice  where trim(leading   '0' from number) = trim(leading  '0' from " + cSQLString(numeroNota.ToString()) + ") and clientinscriptiononclient = " + cSQLString(inscription.ToString()) + " );"
                    Dim listaSqlItem2 As String = " delete from invoice  where trim(leading   '0' from number) =  trim(leading   '0' from " + cSQLString(numeroNota.ToString()) + ") and clientinscriptiononclient = " + cSQLString(inscription.ToString()) + " ;"

                    ' Performs the local deletion immediately with parameters; the two strings
                    ' above are only queued.
                    Call excluirNotasInvalidas(licenciado, numeroNota, inscription, chave, ExcluiPedidos)
                    listaComando1.Add(listaSqlItem1)
                    listacomando2.Add(listaSqlItem2)
                End Using
            End If
        Next
        Return idExluir
    End Function

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click

        For Each row As DataGridViewRow In dtgDados.Rows
            ' Neither this loop nor the uncancel loop checks fechamentoid or asks for
            ' confirmation, and each checked row gets its own connection.
            If row.Cells("chkDeletarNotaInvalida").Value = True Then
                Using conn As NpgsqlConnection = GetConnection("")
                    conn.Open()
                    Dim Sql As Object = " UPDATE invoice set cancelled='t', cancellationreason='MANUAL' where id=@id"
                    executaComParametros(conn, Sql, "id", CLng(row.Cells("idinvoice").Value))
                End Using
            End If
        Next

        btnConsultar_Click(sender, e)
    End Sub

    Private Sub btnDesCancelar_Click(sender As Object, e As EventArgs) Handles btnDescancelar.Click

        For Each row As DataGridViewRow In dtgDados.Rows
            If row.Cells("chkDeletarNotaInvalida").Value = True Then
                Using conn As NpgsqlConnection = GetConnection("")
                    conn.Open()
                    ' Reverses btnCancelar_Click by clearing both the flag and the reason.
                    Dim Sql As Object = " UPDATE invoice set cancelled='f', cancellationreason=NULL where id=@id"
                    executaComParametros(conn, Sql, "id", CLng(row.Cells("idinvoice").Value))
                End Using
            End If
        Next

        btnConsultar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Returns one more than the current highest command id. Each insert in excluirNotasCarga runs
    ''' before the next call, so consecutive calls yield increasing ids.
    ''' </summary>
    Private Function buscaSequenciaCommandProxima() As Long
        Dim maxvl As Long = 0
        Using conn As NpgsqlConnection = GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT MAX(id) FROM command")
                While dr.Read()
                    maxvl = mCInt(dr(0))
                End While
                dr.Close()
            End Using
        End Using
        Return maxvl + 1
    End Function

    Private Sub executaComParametros(conn As NpgsqlConnection, sql As String, ParamArray nomesValores As Object())
        Using cmd As New NpgsqlCommand(sql, conn)
            ' Arguments are read as name/value pairs: ("id", 5) binds one parameter @id. With an
            ' odd count the last name is ignored, and with none the loop does not run.
            For i As Integer = 0 To nomesValores.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(nomesValores(i)), nomesValores(i + 1))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub executaNotaSql(conn As NpgsqlConnection, sql As String, numeroNota As String, licenciado As String, inscription As String)
        ' Converts licenciado to Integer before binding, so a non-numeric licensee value throws
        ' here.
        executaComParametros(conn, sql, "numero", numeroNota, "licenciado", CInt(licenciado), "inscription", inscription)
    End Sub

    Private Sub excluirNotasInvalidas(licenciado As String, numeroNota As String, inscription As String, chave As String, excluiPedidos As Boolean)
        Dim listaOrderid As New List(Of Integer)
        Dim listaCodigoPedidos As New List(Of String)
        Using conn As NpgsqlConnection = GetConnection("")
            conn.Open()

            ' Linked orders must be read before the deletes below, because the lookup walks
            ' through invoice_item_order_item and invoice_item, which are removed next.
            If excluiPedidos Then
                strSQL = "SELECT order_id, (select code FROM orders WHERE id=oi.order_id) FROM order_item oi WHERE id IN (SELECT orderitems_id FROM invoice_item_order_item WHERE invoice_item_id IN (SELECT i.id FROM invoice inv left join invoice_item i on inv.id=i.invoice_id WHERE number=@numero and inv.licensed_id=@licenciado and clientinscriptiononclient=@inscription)) GROUP BY order_id"
                Using cmd As New NpgsqlCommand(strSQL, conn)
                    cmd.Parameters.AddWithValue("numero", numeroNota)
                    cmd.Parameters.AddWithValue("licenciado", CInt(licenciado))
                    cmd.Parameters.AddWithValue("inscription", inscription)
                    Using dr As IDataReader = cmd.ExecuteReader()
                        While dr.Read() = True

                            listaOrderid.Add(dr(0))
                            ' Appending "" turns a database null order code into an empty string.
                            listaCodigoPedidos.Add(dr(1) & "")
                        End While
                        dr.Close()
                    End Using
                End Using
            End If


            ' Each delete finds its rows through the invoice header subquery, so the invoice row
            ' itself is deleted last. If it went earlier, these subqueries would match nothing.
            ' Link rows also go before invoice_item, since their subquery passes through
            ' invoice_item.
            Dim Sql As Object = " delete from invoice_validation where invoice_id in (select id from invoice  where number=@numero and licensed_id=@licenciado and clientinscriptiononclient=@inscription )"
            executaNotaSql(conn, Sql, numeroNota, licenciado, inscription)

            Sql = " delete from invoice_item_order_item where invoice_item_id in (select id from invoice_item where invoice_id in (select id from invoice  where number=@numero and licensed_id=@licenciado and clientinscriptiononclient=@inscription ))"
            executaNotaSql(conn, Sql, numeroNota, licenciado, inscription)

            Sql = " delete from invoice_orders where invoice_id in (select id from invoice  where number=@numero and licensed_id=@licenciado and clientinscriptiononclient=@inscription )"
            executaNotaSql(conn, Sql, numeroNota, licenciado, inscription)

            Sql = " delete from invoice_item where invoice_id in (select id from invoice  where number=@numero and licensed_id=@licenciado and clientinscriptiononclient=@inscription )"
            executaNotaSql(conn, Sql, numeroNota, licenciado, inscription)

            Sql = " delete from invoice  where number=@numero and licensed_id=@licenciado and clientinscriptiononclient=@inscription"
            executaNotaSql(conn, Sql, numeroNota, licenciado, inscription)

            ' The XML key rows are matched by the grid's electronic key, not by number and
            ' inscription.
            Sql = " DELETE FROM chaves_xml WHERE chave=@chave"
            executaComParametros(conn, Sql, "chave", chave)

            Sql = " update chaves_xml_grendene set importado='f' WHERE chave=@chave"
            executaComParametros(conn, Sql, "chave", chave)

            If listaOrderid.Count > 0 Then
                For Each orderid In listaOrderid
                    ' These order deletes run through executaSqlNonQuery, not the open connection,
                    ' with the order id concatenated into the text. Validations and items are
                    ' removed before the order row.
                    Sql = "delete from order_validation where order_id =" & orderid
                    executaSqlNonQuery(Sql)
                    Sql = " delete from order_item where order_id =" & orderid
                    executaSqlNonQuery(Sql)
                    Sql = "delete from orders where id =" & orderid
                    executaSqlNonQuery(Sql)
                Next
                For Each code In listaCodigoPedidos
                    ' Queues client-side order deletes with the same leading-zero-insensitive
                    ' matching as the invoice commands, adding to the same two lists.
                    Dim listaSqlItem1 As String = " delete from order_item where order_id in (select id from orders  where trim(leading   '0' from code) = trim(leading  '0' from " + cSQLString(code.ToString()) + ") and clientinscriptiononclient = " + cSQLString(inscription.ToString()) + " );"
                    Dim listaSqlItem2 As String = " delete from orders  where trim(leading   '0' from code) =  trim(leading   '0' from " + cSQLString(code.ToString()) + ") and clientinscriptiononclient = " + cSQLString(inscription.ToString()) + " ;"
                    listaComando1.Add(listaSqlItem1)
                    listacomando2.Add(listaSqlItem2)
                Next

            End If


        End Using
    End Sub

    Private Sub excluirNotasCarga()
        ' With no licensee selected nothing is inserted, but the lists are still cleared at the
        ' end, so the queued commands are lost.
        If cbxLicenciado.Text <> "" Then

            Dim licensed_id As Integer = CType(cbxLicenciado.SelectedItem, MeuItemData).Valor
            Dim idComando As Integer = 0
            Using conn As NpgsqlConnection = GetConnection("")
                conn.Open()
                ' Moves the client's last-update marker back to dataRecarga, expressed as epoch
                ' milliseconds in GMT. The WHERE clause only lowers it and never raises it. A
                ' dataRecarga one day after the epoch gives 86400000.
                Dim sqlUpdate As String = "update configuration set value=extract(epoch FROM " & cDateSQL(dataRecarga) & " AT TIME ZONE 'GMT') * 1000, modificationdate=" & cTimeStampSQL(Now) & " where key = 'last.invoice.update.on.client.system' AND " _
                                        & "CAST(value As double precision)>extract(epoch FROM " & cDateSQL(dataRecarga) & " AT TIME ZONE 'GMT') * 1000;"
                Dim sql As String = String.Empty
                ' All item deletes get ids before any header delete, so items precede their
                ' invoices in id order. Each command is stored unexecuted with version 0 for the
                ' selected licensee.
                For Each execComand In listaComando1
                    idComando = buscaSequenciaCommandProxima()
                    sql = "INSERT INTO command(id,  versionnumber, command, executed,  licensed_id)"
                    sql += " VALUES ( @id,0,@command, 'f',@licensed_id)"
                    executaComParametros(conn, sql, "id", idComando, "command", execComand, "licensed_id", licensed_id)
                Next
                sql = String.Empty
                For Each execComand2 In listacomando2
                    idComando = buscaSequenciaCommandProxima()
                    sql = "INSERT INTO command(id,  versionnumber, command, executed,  licensed_id)"
                    sql += " VALUES ( @id,0,@command, 'f',@licensed_id)"
                    executaComParametros(conn, sql, "id", idComando, "command", execComand2, "licensed_id", licensed_id)
                Next
                ' The marker update is queued last and only when at least one invoice command was
                ' queued.
                If listaComando1.Count > 0 Then
                    sql = String.Empty
                    idComando = buscaSequenciaCommandProxima()
                    sql = "INSERT INTO command(id,  versionnumber, command, executed,  licensed_id)"
                    sql += " VALUES ( @id,0,@command,'f',@licensed_id)"
                    executaComParametros(conn, sql, "id", idComando, "command", sqlUpdate, "licensed_id", licensed_id)
                End If
            End Using

        End If
        listaComando1 = New List(Of String)
        listacomando2 = New List(Of String)
    End Sub

    Private Sub cbxLicenciado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxLicenciado.SelectedIndexChanged
        If cbxLicenciado.Text <> "" Then
            Dim licensed_id As Integer = CType(cbxLicenciado.SelectedItem, MeuItemData).Valor
            ' Action buttons appear only with the invoice_edit permission, but the checkbox column
            ' appears whenever a licensee is selected.
            If validaPermissao("invoice_edit") Then
                Me.btnExcluirCarregarInvalidos.Visible = True
                Me.btnExcluirInvalidos.Visible = True
                Me.btnReavaliar.Visible = True
                Me.btnRevalidarAsync.Visible = True
                Me.btnReprocessarXML.Visible = True
            End If
            dtgDados.Columns("chkDeletarNotaInvalida").Visible = True
        Else
            Me.btnExcluirCarregarInvalidos.Visible = False
            Me.btnExcluirInvalidos.Visible = False
            Me.btnReavaliar.Visible = False
            Me.btnRevalidarAsync.Visible = False
            Me.btnReprocessarXML.Visible = False
            dtgDados.Columns("chkDeletarNotaInvalida").Visible = False
        End If

        ' Runs after the visibility changes on every selection change, including when the
        ' selection is cleared.
        getFiliais()
        carregaComboValidos()

    End Sub

    ''' <summary>
    ''' Shared by both revalidation buttons, and the sender's name picks the async call. It runs for
    ''' the checked grid rows.
    ''' </summary>
    Private Sub btnReavaliar_Click(sender As Object, e As EventArgs) Handles btnReavaliar.Click, btnRevalidarAsync.Click
        Dim resultadoConfirmacao As DialogResult = MessageBox.Show("Confirma a reavaliação da(s) nota(s) inválida(s) selecionada(s)?", "Confirmar Reavaliação", MessageBoxButtons.YesNo)
        If (resultadoConfirmacao = DialogResult.Yes) Then
            Dim error1 = False
            Dim sbErrorInvoice As New Text.StringBuilder
            For Each row As DataGridViewRow In dtgDados.Rows
                ' Unchecked rows are skipped.
                If Not row.Cells("chkDeletarNotaInvalida").Value = True Then Continue For
                Dim inscriptiononclient = row.Cells("clientinscriptiononclient").Value
                ' The Tag of the numero cell supplies the service arguments: the part before the
                ' first ":" and the whole tag, so "A:B" gives "A" and "A:B".
                Dim id = dtgDados("numero", row.Index).Tag
                Dim ws As New SimMasterIntegration.IntegrationClient()
                ' The stored validations are deleted before the service call and are not restored
                ' if the call fails.
                Dim sql As String = " delete from invoice_validation where invoice_id =@id"
                Using conn As NpgsqlConnection = GetConnection("")
                    conn.Open()
                    executaComParametros(conn, sql, "id", CLng(dtgDados("idinvoice", row.Index).Value))
                End Using
                Try
                    If sender.name = Me.btnRevalidarAsync.Name Then
                        ws.revalidateInvoiceAsync(Split(id, ":")(0), id)
                    Else
                        ws.revalidateInvoice(Split(id, ":")(0), id)
                    End If
                Catch ex As Exception
                    error1 = True
                    ' Errors are collected with the row's client inscription, and the loop
                    ' continues with the remaining rows.
                    sbErrorInvoice.Append(inscriptiononclient).Append(". Error: ").Append(ex.Message).AppendLine()
                End Try
            Next row
            If error1 Then
                MsgBox("Erro ao revalidar Pedidos e Notas pendentes do cliente: " & sbErrorInvoice.ToString(), MsgBoxStyle.Critical, "Erro")
            Else
                MessageBox.Show("Nota(s) reavaliada(s) com sucesso.")
            End If

            ' Refreshes the grid whether or not any row failed.
            Consultar()
        End If
    End Sub

    Private Sub dtgDados_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellContentClick

    End Sub

    Private Sub cbxOficial_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxOficial.SelectedIndexChanged
        ' Changing this selection reloads the licensee list.
        CarregaLicenciados()
    End Sub

    Private Sub btnReprocessarXML_Click(sender As Object, e As EventArgs) Handles btnReprocessarXML.Click

        For Each row As DataGridViewRow In dtgDados.Rows
            If row.Cells("chkDeletarNotaInvalida").Value = True Then
                Dim inscriptiononclient = row.Cells("clientinscriptiononclient").Value
                Using conn As NpgsqlConnection = GetConnection("")
                    conn.Open()
                    ' Removes only the row's gz attachments and clears statuscomferece, without
                    ' confirmation, so the XML check can run again.
                    Dim Sql As Object = " delete from invoice_attach where number=@numero and licensed_id=@licenciado and inscription=@inscription AND extension='gz'"
                    executaNotaSql(conn, Sql, row.Cells("numero").Value, row.Cells("licensed_id").Value, inscriptiononclient)
                    Sql = " UPDATE invoice set statuscomferece=NULL where number=@numero and licensed_id=@licenciado and clientinscriptiononclient=@inscription"
                    executaNotaSql(conn, Sql, row.Cells("numero").Value, row.Cells("licensed_id").Value, inscriptiononclient)
                End Using
            End If
        Next

        Consultar()
    End Sub

    Private Sub txtCFOP_TextChanged(sender As Object, e As EventArgs) Handles txtCFOP.TextChanged
        ' The checkbox shows when 5910 or 6910 appears anywhere in the text, so "5102,5910" also
        ' shows it.
        If (txtCFOP.Text Like "*5910*" Or txtCFOP.Text Like "*6910*") Then
            chkBonificacao.Visible = True
        Else
            chkBonificacao.Visible = False
        End If

    End Sub

End Class
