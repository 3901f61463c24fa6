Imports Npgsql

''' <summary>
''' Licensees' representation agreements (licensed_representacao, one per licensee). Novo and Editar
''' open frmCadastrarRepresentacao, which calls CarregarRepresentacoes on the default instance after
''' saving.
''' </summary>
Public Class frmRepresentacao
    Private Sub frmRepresentacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarRepresentacoes()
    End Sub

    Public Sub CarregarRepresentacoes()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' The INNER JOIN leaves out any agreement whose licensee row is missing. The report
            ' lists use a LEFT JOIN instead.
            Using cmd As New NpgsqlCommand("SELECT lr.licensed_id, l.name, l.cnpj, lr.comissao, lr.tipo, lr.prazo_inicial, lr.prazo_final, lr.ativo " &
                                           "FROM licensed_representacao lr INNER JOIN licensed l ON l.id=lr.licensed_id ORDER BY l.name", conn)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' Appending "" turns a true ativo into "True", so the last cell gets a
                        ' Boolean. It is True only for true, and False for false or null, because
                        ' null appended to "" gives "". The term dates are shown as text.
                        dtgDados.Rows.Add(dr("licensed_id"), dr("name") & "", FormatarCnpjCpf(dr("cnpj") & ""), mCDec(dr("comissao")), dr("tipo") & "",
                                          dr("prazo_inicial") & "", dr("prazo_final") & "", dr("ativo") & "" = "True")
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' A new instance without an id opens the editor for a new agreement.
        Dim frm As New frmCadastrarRepresentacao()
        frm.Show()
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        ' Editar acts on the current row and does nothing when the grid is empty.
        If dtgDados.CurrentRow IsNot Nothing Then editar(dtgDados.CurrentRow.Index)
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        ' Header double-clicks (RowIndex -1) are skipped.
        If e.RowIndex >= 0 Then editar(e.RowIndex)
    End Sub

    ''' <summary>The editor is keyed by the licensee's id.</summary>
    Private Sub editar(linha As Integer)
        Dim frm As New frmCadastrarRepresentacao(mCInt(dtgDados.Rows(linha).Cells("licensed_id").Value))
        frm.Show()
    End Sub
End Class
