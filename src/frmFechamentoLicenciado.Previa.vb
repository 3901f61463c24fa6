Imports Npgsql

''' <summary>
''' frmFechamentoLicenciado's buttons and note grids: the preview (prévia) of the month, which
''' freezes the invoices of the closing in fechamento_previa_notas and marks them with
''' fechamento_id -10 until the closing or its cancellation; the notes added to or removed from it;
''' the advances; and the printed preview.
''' </summary>
Partial Public Class frmFechamentoLicenciado

    ''' <summary>
    ''' Invoices frozen in a preview carry -10 in invoice.fechamento_id. Cancelling the preview and
    ''' removing a note clear only invoices that still hold this value, so an invoice that has since
    ''' received another fechamento_id is left alone.
    ''' </summary>
    Private Const fechamentoPrevia As Integer = -10

    ''' <summary>Reads the month again, after its notes, adjustments or advances changed.</summary>
    Public Sub recarregar()
        ' The credit map is emptied before it is read again, because montaGridVendas lowers these
        ' balances as it consumes credit. Reusing the map would start the reload from balances
        ' that are already reduced.
        dicSaldoCliente.Clear()
        carregaCreditos()
        carregaPreviaFechamento()
    End Sub

    Private Sub btnRegistrarPrevia_Click(sender As Object, e As EventArgs) Handles btnRegistrarPrevia.Click
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using tran = conn.BeginTransaction()
                Using cmd = comandoMes(conn, tran, "SELECT COUNT(*) FROM fechamento_previa WHERE licensed_id=@lic AND mes_previa=@mes")
                    ' The existence check runs inside the same transaction. Exit Sub leaves the
                    ' Using blocks without Commit, so the transaction is disposed and nothing is
                    ' written.
                    If mCInt(cmd.ExecuteScalar()) > 0 Then
                        MsgBox("Já existe uma prévia registrada para " & txtLicenciado.Text & " neste mês.", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End Using
                ' The header row for this licensee and month goes in first, and the note rows
                ' follow it inside the same transaction.
                comandoMes(conn, tran, "INSERT INTO fechamento_previa (licensed_id, mes_previa) VALUES (@lic, @mes)").ExecuteNonQuery()
                ' The invoices frozen are the ones the grids show right now. notasDaGrade lists
                ' each invoice id once, so an invoice that spans several rule rows gets a single
                ' link row and a single update.
                For Each nota In notasDaGrade(dtgVendas, "vNota")
                    incluirNotaPrevia(conn, tran, nota, "V")
                Next
                For Each nota In notasDaGrade(dtgDevolucao, "dNota")
                    incluirNotaPrevia(conn, tran, nota, "D")
                Next
                ' The header, the links and the -10 marks commit together. An exception before
                ' this line disposes the transaction without a commit, and none of them stay.
                tran.Commit()
            End Using
        End Using
        ' With possuiPrevia set, later reloads take the invoice set from fechamento_previa_notas
        ' instead of the date window. The grids are not reloaded here because they already show
        ' the same notes.
        possuiPrevia = True
        btnRegistrarPrevia.Visible = False
        btnCancelarPrevia.Visible = True
        btnSalvar.Visible = True
        MsgBox("Prévia registrada.", MsgBoxStyle.Information)
    End Sub

    Private Sub btnCancelarPrevia_Click(sender As Object, e As EventArgs) Handles btnCancelarPrevia.Click
        If MsgBox("Cancelar a prévia de " & txtLicenciado.Text & " neste mês?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using tran = conn.BeginTransaction()
                ' Invoices are released first because the subquery reads fechamento_previa_notas,
                ' which the next statement deletes. In the reverse order this UPDATE would match
                ' no rows and the invoices would stay at -10.
                comandoMes(conn, tran, "UPDATE invoice SET fechamento_id=NULL WHERE fechamento_id=" & fechamentoPrevia & " AND id IN (SELECT invoice_id FROM fechamento_previa_notas WHERE licensed_id=@lic AND mes_previa=@mes)").ExecuteNonQuery()
                comandoMes(conn, tran, "DELETE FROM fechamento_previa_notas WHERE licensed_id=@lic AND mes_previa=@mes").ExecuteNonQuery()
                comandoMes(conn, tran, "DELETE FROM fechamento_previa WHERE licensed_id=@lic AND mes_previa=@mes").ExecuteNonQuery()
                tran.Commit()
            End Using
        End Using
        possuiPrevia = False
        btnCancelarPrevia.Visible = False
        btnRegistrarPrevia.Visible = True
        btnSalvar.Visible = False
        ' possuiPrevia is already False here, so the reload reads the open invoices of the date
        ' window again.
        recarregar()
    End Sub

    Private Sub pbxAdicionarSaida_Click(sender As Object, e As EventArgs) Handles pbxAdicionarSaida.Click
        adicionarNotaPrevia("V")
    End Sub

    Private Sub pbxAdicionarNota_Click(sender As Object, e As EventArgs) Handles pbxAdicionarNota.Click
        adicionarNotaPrevia("D")
    End Sub

    Private Sub dtgVendas_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgVendas.CellClick
        ' Only a click on the remove column of a data row acts, since the header row has index -1.
        ' The number cell's Tag holds the invoice id, and its Value is the number shown in the
        ' confirmation.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = vRemover.Index Then removerNotaPrevia(mCInt(dtgVendas("vNota", e.RowIndex).Tag), dtgVendas("vNota", e.RowIndex).Value)
    End Sub

    Private Sub dtgDevolucao_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDevolucao.CellClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = dRemover.Index Then removerNotaPrevia(mCInt(dtgDevolucao("dNota", e.RowIndex).Tag), dtgDevolucao("dNota", e.RowIndex).Value)
    End Sub

    Private Sub btnAntecipacao_Click(sender As Object, e As EventArgs) Handles btnAntecipacao.Click
        ' Disposing the default instance before setting its properties means the next access
        ' builds a fresh form. When that form closes, the handler reloads this one so new advances
        ' appear.
        frmFechamentoAntecipacao.Dispose()
        frmFechamentoAntecipacao.mesFechamento = dataMes
        frmFechamentoAntecipacao.licensedId = idLicenciado
        AddHandler frmFechamentoAntecipacao.FormClosed, Sub() recarregar()
        frmFechamentoAntecipacao.Show()
    End Sub

    Private Sub btnGerarRelatorio_Click(sender As Object, e As EventArgs) Handles btnGerarRelatorio.Click
        RelatorioFechamento.gerarPlanilha("PreviaFechamento", "Prévia de Fechamento: " & txtLicenciado.Text & " - " & txtAnoMes.Text & " - Total de Royalties: " & lblTotal.Text,
                                          dtgResumo, dtgRegraVenda, dtgVendas, dtgDevolucao)
    End Sub

    ''' <summary>Asks for the number of an invoice of the licensee not yet closed and puts it in the preview as a sale (V) or a return (D).</summary>
    Private Sub adicionarNotaPrevia(tipo As String)
        ' The notes live in fechamento_previa_notas, which only exists once the preview is
        ' registered.
        If Not possuiPrevia Then
            MsgBox("Registre a prévia antes de alterar as notas do fechamento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim numero As String = Trim(InputBox("Número da nota a incluir na prévia:", "Incluir Nota"))
        If numero = "" Then Exit Sub
        Dim notas As New List(Of Integer)
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using tran = conn.BeginTransaction()
                ' An invoice number can match several open invoices of the licensee, and all of
                ' them are added. An invoice already marked -10 is not NULL, so it cannot be added
                ' twice.
                Using cmd As New NpgsqlCommand("SELECT id FROM invoice WHERE licensed_id=@lic AND number=@numero AND fechamento_id IS NULL AND cancelled IS NOT TRUE", conn, tran)
                    cmd.Parameters.AddWithValue("@lic", idLicenciado)
                    cmd.Parameters.AddWithValue("@numero", numero)
                    Using dr = cmd.ExecuteReader()
                        While dr.Read()
                            notas.Add(mCInt(dr("id")))
                        End While
                    End Using
                End Using
                For Each nota In notas
                    incluirNotaPrevia(conn, tran, nota, tipo)
                Next
                ' When no invoice matched, the commit writes nothing and the message below
                ' follows.
                tran.Commit()
            End Using
        End Using
        If notas.Count = 0 Then
            MsgBox("Nota " & numero & " não encontrada entre as notas em aberto do licenciado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        recarregar()
    End Sub

    Private Sub removerNotaPrevia(idNota As Integer, numero As Object)
        If Not possuiPrevia Then
            MsgBox("Registre a prévia antes de alterar as notas do fechamento.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' When the answer is No, the method exits before any connection is opened.
        If MsgBox("Remover a nota " & numero & " da prévia?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using tran = conn.BeginTransaction()
                Using cmd = comandoMes(conn, tran, "DELETE FROM fechamento_previa_notas WHERE licensed_id=@lic AND mes_previa=@mes AND invoice_id=@nota")
                    cmd.Parameters.AddWithValue("@nota", idNota)
                    cmd.ExecuteNonQuery()
                End Using
                ' The invoice is released only if it still holds the preview mark, so a different
                ' fechamento_id is kept.
                Using cmd As New NpgsqlCommand("UPDATE invoice SET fechamento_id=NULL WHERE id=@nota AND fechamento_id=" & fechamentoPrevia, conn, tran)
                    cmd.Parameters.AddWithValue("@nota", idNota)
                    cmd.ExecuteNonQuery()
                End Using
                tran.Commit()
            End Using
        End Using
        recarregar()
    End Sub

    Private Sub incluirNotaPrevia(conn As NpgsqlConnection, tran As NpgsqlTransaction, idNota As Integer, tipo As String)
        ' The link row and the -10 mark use the caller's transaction. The caller commits or
        ' discards both together.
        Using cmd = comandoMes(conn, tran, "INSERT INTO fechamento_previa_notas (invoice_id, licensed_id, mes_previa, tipo) VALUES (@nota, @lic, @mes, @tipo)")
            cmd.Parameters.AddWithValue("@nota", idNota)
            cmd.Parameters.AddWithValue("@tipo", tipo)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New NpgsqlCommand("UPDATE invoice SET fechamento_id=" & fechamentoPrevia & " WHERE id=@nota", conn, tran)
            cmd.Parameters.AddWithValue("@nota", idNota)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The invoice ids of a note grid (kept in the Tag of its number cell), each once: an invoice with several royalty rules fills several rows.</summary>
    Private Function notasDaGrade(grade As DataGridView, colunaNota As String) As List(Of Integer)
        ' Rows whose Tag does not convert to a positive id are dropped. Distinct keeps the first
        ' occurrence, so the order of the grid is preserved.
        Return grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) mCInt(r.Cells(colunaNota).Tag)).Where(Function(id) id > 0).Distinct().ToList()
    End Function

    ''' <summary>A command with @lic and @mes set to this form's licensee and month.</summary>
    Private Function comandoMes(conn As NpgsqlConnection, tran As NpgsqlTransaction, sql As String) As NpgsqlCommand
        Dim cmd As New NpgsqlCommand(sql, conn, tran)
        cmd.Parameters.AddWithValue("@lic", idLicenciado)
        ' The time part is dropped so that @mes compares equal to the mes_previa written through
        ' this same function when the preview was registered.
        cmd.Parameters.AddWithValue("@mes", dataMes.Date)
        Return cmd
    End Function

End Class
