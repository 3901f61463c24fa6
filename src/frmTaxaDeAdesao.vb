''' <summary>
''' Shows membership-fee records, joined with licensee names, in a grid where the user can filter,
''' delete, open or create records, and export the grid. Load builds a context menu of filter
''' actions and then calls carregaDados, which clears the grid and refills it from the database.
''' Deleting a record calls carregaDados again, so the grid matches the table afterwards. Each row
''' keeps the licensee id in the Tag of its licensee cell, and both the delete handler and the
''' double-click editor read it from there.
''' </summary>
Public Class frmTaxaDeAdesao
    Private strSQL As String

    Private Sub frmDivisoes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim submenu As New ContextMenuStrip
        submenu.Items.Add("Pesquisar esta célula.")
        ' Each handler is attached to the item just added, found as the last index, so every Add
        ' must be followed at once by its AddHandler.
        AddHandler submenu.Items(submenu.Items.Count - 1).Click, AddressOf filtracelula
        submenu.Items.Add("Digitar texto para pesquisa.")
        AddHandler submenu.Items(submenu.Items.Count - 1).Click, AddressOf digitarTexto
        submenu.Items.Add("Mostrar tudo.")
        AddHandler submenu.Items(submenu.Items.Count - 1).Click, AddressOf exibirtudo
        Me.dtgDados.ContextMenuStrip = submenu
        carregaDados()
    End Sub
    Sub carregaDados()
        dtgDados.Rows.Clear()
        ' The LEFT JOIN keeps fee rows that have no matching licensee, and the later & "" turns
        ' their null name into empty text.
        strSQL = "SELECT t.licensed_id, l.name, t.data_inicial, t.data_final, t.valor_total, t.parcelas, t.numero_nota, observacao" & vbCrLf
        strSQL &= " FROM licensed_taxa_adesao t" & vbCrLf
        strSQL &= " LEFT JOIN licensed l" & vbCrLf
        strSQL &= " ON t.licensed_id=l.id" & vbCrLf
        Using conecta As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
            conecta.Open()
            Using dr As IDataReader = getReader(conecta, strSQL)
                While dr.Read
                    With Me.dtgDados
                        .Rows.Add()
                        .Item(Me.cLicenciado.Index, .RowCount - 1).Value = dr("name") & ""
                        ' The id goes into the Tag rather than a visible column, because deletion
                        ' and the edit form need the key, not the name.
                        .Item(Me.cLicenciado.Index, .RowCount - 1).Tag = mCInt(dr("licensed_id"))
                        .Item(Me.cDataInicial.Index, .RowCount - 1).Value = CDate(dr("data_inicial"))
                        .Item(Me.cDataFinal.Index, .RowCount - 1).Value = CDate(dr("data_final"))
                        .Item(Me.cValorTotal.Index, .RowCount - 1).Value = mCDec(dr("valor_total"))
                        .Item(Me.cParcelas.Index, .RowCount - 1).Value = mCInt(dr("parcelas"))
                        .Item(Me.cNota.Index, .RowCount - 1).Value = dr("numero_nota") & ""
                        .Item(Me.cObservacao.Index, .RowCount - 1).Value = dr("observacao") & ""

                        ' The installment value is derived from the total, so 1200 over 4 parcelas
                        ' shows 300.
                        .Item(Me.cValorParcela.Index, .RowCount - 1).Value = mCDec(dr("valor_total")) / mCInt(dr("parcelas"))
                    End With
                End While
                dr.Close()
            End Using
        End Using
        Me.dtgDados.AutoResizeColumns()
    End Sub
    Sub filtracelula()
        ' With an empty grid there is no current cell, so filtering is skipped instead of reading
        ' a null cell.
        If Me.dtgDados.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(Me.dtgDados, Me.dtgDados.CurrentCell.Value, Me.dtgDados.CurrentCell.ColumnIndex)
    End Sub
    Sub digitarTexto()
        If Me.dtgDados.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(Me.dtgDados, Me.dtgDados.CurrentCell.ColumnIndex)
    End Sub
    Sub exibirtudo()
        mostrarTudo(Me.dtgDados)
    End Sub

    Private Sub frmDepartamentos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Dim f As Object
            ' The form is treated as hosted inside a tab page of the main menu, so Escape removes
            ' that page before closing the form.
            f = Me.Parent
            frmMenu.tbcGuias.TabPages.Remove(f)
            Me.Close()
        End If

        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab so that it moves focus to the next control.
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub dtgDados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = Me.cRemover.Index Then
                If MsgBox("Deseja remover este lançamento?", vbYesNo) = vbYes Then
                    Using conecta As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
                        conecta.Open()
                        ' A record is identified by licensee plus start date, so any rows sharing
                        ' that pair are deleted together.
                        Using cmd As New Npgsql.NpgsqlCommand("DELETE FROM licensed_taxa_adesao WHERE licensed_id=@licensed_id AND data_inicial=@data_inicial", conecta)
                            cmd.Parameters.Add("licensed_id", NpgsqlTypes.NpgsqlDbType.Integer).Value = CInt(dtgDados.Item(Me.cLicenciado.Index, e.RowIndex).Tag)
                            ' Date drops any time part so the value compares with the date column.
                            cmd.Parameters.Add("data_inicial", NpgsqlTypes.NpgsqlDbType.Date).Value = CDate(dtgDados.Item(Me.cDataInicial.Index, e.RowIndex).Value).Date
                            cmd.ExecuteNonQuery()
                        End Using
                    End Using
                    MsgBox("Lançamento excluído", MsgBoxStyle.Information)
                    ' The grid is reloaded so the deleted row disappears.
                    carregaDados()
                End If
            End If
        End If
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex <> Me.cRemover.Index Then
                ' Disposing the default form instance makes the next reference create a new one,
                ' so the editor opens fresh with this row's licensee id.
                frmCadastrarTaxaAdesao.Dispose()
                frmCadastrarTaxaAdesao.licensed_id = dtgDados.Item(Me.cLicenciado.Index, e.RowIndex).Tag
                frmCadastrarTaxaAdesao.Show()
            End If
        End If
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        frmCadastrarTaxaAdesao.Dispose()
        ' Zero is passed instead of a row's id, since no record is selected for a new entry.
        frmCadastrarTaxaAdesao.licensed_id = 0
        frmCadastrarTaxaAdesao.Show()
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        exportarExcel(Me.dtgDados, True)
    End Sub
End Class
