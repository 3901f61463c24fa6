Imports Npgsql

Public Class frmCadastrarDoca

    ''' <summary>
    ''' Holds the last query text. Only carregarCadastrados assigns it, and it does so on every
    ''' reload.
    ''' </summary>
    Dim strSQL As String

    Private Sub frmCadastrarDoca_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        carregarCadastrados()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the lojas table, sorted by descricao. The form load, a successful
    ''' save and a delete all call it, so the grid shows the table after each change.
    ''' </summary>
    Sub carregarCadastrados()

        ' Clearing first keeps a reload from appending duplicate rows under the old ones.
        dtgDados.Rows.Clear()
        strSQL = "SELECT id, cnpj, descricao, ativo FROM lojas ORDER BY descricao"
        Using conn As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, strSQL)
                Do While dr.Read
                    dtgDados.Rows.Add()
                    ' Appending "" turns a database null into an empty string, so null columns
                    ' show as blank cells.
                    dtgDados(cCnpj.Index, dtgDados.RowCount - 1).Value = dr("cnpj") & ""
                    dtgDados(cDescricao.Index, dtgDados.RowCount - 1).Value = dr("descricao") & ""
                    ' Only the text "t" checks the box. Any other value, null included, leaves the
                    ' cell unchecked.
                    If dr("ativo") & "" = "t" Then dtgDados(cAtivo.Index, dtgDados.RowCount - 1).Value = True
                Loop
                dr.Close()
            End Using
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click

        ' Only the length is tested. Fourteen characters of any kind pass, while a punctuated CNPJ
        ' is rejected.
        If txtCnpj.Text.Length <> 14 Then
            MsgBox("Cnpj inválido.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If txtDescricao.Text.Length < 3 Then
            MsgBox("Informe a descrição.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim tabela As String = "lojas"
        Dim campos_where As New Dictionary(Of String, String)
        Dim campos_values As New Dictionary(Of String, String)

        ' The cnpj goes to SalvarSql as the where key, and every other column goes as a value.
        campos_where.Add("cnpj", cSQLString(txtCnpj.Text))

        campos_values.Add("descricao", cSQLString(txtDescricao.Text))
        ' These values are SQL literal text, which is why ativo carries its own quotes. is_enable
        ' and data_fechamento get the same fixed values on every save.
        campos_values.Add("is_enable", "1")
        campos_values.Add("data_fechamento", "10")
        If chkAtivo.Checked Then
            campos_values.Add("ativo", "'t'")
        Else
            campos_values.Add("ativo", "'f'")
        End If

        Using conn As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
            conn.Open()
            Dim erro As String = SalvarSql(conn, campos_where, campos_values, tabela, False)
            ' Returning early here skips both the success message and the grid reload.
            If erro <> "" Then
                MsgBox("Erro ao salvar." & vbCrLf & erro, MsgBoxStyle.Critical)
                Exit Sub
            End If
        End Using

        MsgBox("Salvo com sucesso.", MsgBoxStyle.Information)
        carregarCadastrados()
    End Sub

    Private Sub dtgDados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellClick
        ' The × column removes the doca by its cnpj, the key the save writes.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = cRemover.Index AndAlso MsgBox("Deseja excluir esta doca?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            executaSqlNonQueryFechamentoEcommerce("DELETE FROM lojas WHERE cnpj=@cnpj", New NpgsqlParameter("cnpj", dtgDados(cCnpj.Index, e.RowIndex).Value))
            MsgBox("Excluído com sucesso.", MsgBoxStyle.Information)
            carregarCadastrados()
        End If
    End Sub
End Class
