' Lists the comissionados records in a read-only grid, optionally filtered by a search text, and
' opens the registration form for a new or selected record. Loading the form and clicking search
' both call carregaDados, which rebuilds the grid from a fresh query. Each row keeps the record id
' in the Tag of its name cell, and the edit column passes that id to the registration form as
' comissionadoId, while the new button passes 0.
Imports Npgsql

Public Class frmComissoes
    Dim strSQL As String

    Private Sub frmComissoes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgDados.AllowUserToAddRows = False

        dtgDados.ReadOnly = True

        carregaDados()
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' Disposing the default instance first makes the next access create a fresh form that
        ' picks up the new id.
        frmCadastrarComissoes.Dispose()
        frmCadastrarComissoes.comissionadoId = 0
        frmCadastrarComissoes.Show()
    End Sub

    Sub carregaDados()
        ' Clearing first keeps repeated searches from appending rows to the previous results.
        dtgDados.Rows.Clear()

        strSQL = "SELECT id, name, inscription, observacao, ativo FROM comissionados" & vbCrLf

        If txtPesquisa.Text <> "" Then
            ' Doubling single quotes keeps the text inside the literal, so d'ar becomes '%D''AR%',
            ' matched case-insensitively against name or inscription.
            strSQL += "WHERE UPPER(name) LIKE '%" & Replace(UCase(txtPesquisa.Text), "'", "''") & "%' OR UPPER(inscription) LIKE '%" & Replace(UCase(txtPesquisa.Text), "'", "''") & "%'"
        End If


        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using rwComissao As IDataReader = getReader(conn, strSQL)
                Do While rwComissao.Read
                    dtgDados.Rows.Add()
                    dtgDados.Item(nome.Index, dtgDados.RowCount - 1).Tag = mCInt(rwComissao("id"))
                    dtgDados.Item(nome.Index, dtgDados.RowCount - 1).Value = rwComissao("name") & ""
                    dtgDados.Item(cCpfCnpj.Index, dtgDados.RowCount - 1).Value = rwComissao("inscription") & ""
                    dtgDados.Item(cObservacao.Index, dtgDados.RowCount - 1).Value = rwComissao("observacao") & ""
                    ' Only rows whose ativo reads as the string "True" get the checkbox set.
                    If rwComissao("ativo") = "True" Then
                        dtgDados.Item(cAtivo.Index, dtgDados.RowCount - 1).Value = True
                    End If
                Loop
                rwComissao.Close()
            End Using
        End Using

    End Sub

    Sub btnPesquisa_Click(sender As Object, e As EventArgs) Handles btnPesquisa.Click
        carregaDados()
    End Sub

    Private Sub dtgDados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = editar.Index Then
                frmCadastrarComissoes.Dispose()
                frmCadastrarComissoes.comissionadoId = mCInt(dtgDados.Item(nome.Index, e.RowIndex).Tag)
                frmCadastrarComissoes.Show()
            End If
        End If
    End Sub


End Class
