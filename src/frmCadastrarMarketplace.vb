''' <summary>
''' Lists the marketplace table in the dtgDados grid, saves a code, description and active flag
''' keyed by code, and deletes rows by code. Each save or delete is followed by carregarCadastrados,
''' so the grid is always rebuilt from the database instead of being edited in place.
''' </summary>
Public Class frmCadastrarMarketplace
    Private strSQL As String
    Private Sub frmCadastrarDoca_Load(sender As Object, e As EventArgs) Handles Me.Load
        carregarCadastrados()
    End Sub

    Public Sub carregarCadastrados()
        ' The grid is cleared first, so each reload replaces the rows rather than adding to them.
        dtgDados.Rows.Clear()

        strSQL = "SELECT id_mkt, cod, descricao, ativo FROM marketplace ORDER BY descricao"

        Using conexao As Npgsql.NpgsqlConnection = SIM_Galrovio.ConexaoDB.GetConnectionFechamentoEcommerce("")
            conexao.Open()

            Using dr As IDataReader = GalrovioMod.getReader(conexao, strSQL)
                Do While dr.Read
                    dtgDados.Rows.Add()
                    ' Concatenating with an empty string turns a null column into empty text
                    ' before it reaches the cell.
                    dtgDados(cCod.Index, dtgDados.RowCount - 1).Value = dr("cod") & ""
                    dtgDados(cDescricao.Index, dtgDados.RowCount - 1).Value = dr("descricao") & ""

                    ' The check box is set only when the column reads "t"; for any other value the
                    ' new row's cell keeps its default.
                    If (dr("ativo") & "") = "t" Then
                        dtgDados(cAtivo.Index, dtgDados.RowCount - 1).Value = True
                    End If
                Loop
                dr.Close()
            End Using
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If txtCodigo.Text = "" Then
            MsgBox("Código inválido.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' A description of 0 to 2 characters is rejected, while any non-empty code passes.
        If txtDescricao.Text.Length < 3 Then
            MsgBox("Informe a descrição.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim tabela As String = "marketplace"

        Dim dictPrimaryKey As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Dim dictDados As Dictionary(Of String, String) = New Dictionary(Of String, String)

        dictPrimaryKey.Add("cod", GalrovioMod.cSQLString(txtCodigo.Text))
        dictDados.Add("descricao", GalrovioMod.cSQLString(txtDescricao.Text))
        dictDados.Add("data_fechamento", "10")

        If chkAtivo.Checked Then
            ' The flag goes in with its quotes, so each dictDados value is written as SQL literal
            ' text rather than as a parameter.
            dictDados.Add("ativo", "'t'")
        Else
            dictDados.Add("ativo", "'f'")
        End If

        Using conexao As Npgsql.NpgsqlConnection = SIM_Galrovio.ConexaoDB.GetConnectionFechamentoEcommerce("")
            conexao.Open()

            Dim erroSql As String = GalrovioMod.SalvarSql(conexao, dictPrimaryKey, dictDados, tabela, False)
            ' An empty string from SalvarSql means success; on error, Exit Sub still disposes the
            ' connection and skips the reload.
            If erroSql <> "" Then
                MsgBox("Erro ao salvar." & vbNewLine & erroSql, MsgBoxStyle.Critical)
                Exit Sub
            End If
        End Using

        MsgBox("Salvo com sucesso.", MsgBoxStyle.Information)
        carregarCadastrados()
    End Sub

    Private Sub dtgDados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellClick
        ' The × column removes the marketplace by its code, the key the save writes.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = cRemover.Index AndAlso MsgBox("Deseja excluir este marketplace?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Checking RowIndex >= 0 in the If above keeps header clicks from reaching this
            ' delete.
            ConexaoDB.executaSqlNonQueryFechamentoEcommerce("DELETE FROM marketplace WHERE cod=@cod", New Npgsql.NpgsqlParameter("cod", dtgDados(cCod.Index, e.RowIndex).Value))
            MsgBox("Excluído com sucesso.", MsgBoxStyle.Information)
            carregarCadastrados()
        End If
    End Sub
End Class
