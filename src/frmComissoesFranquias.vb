Imports Npgsql

''' <summary>
''' Franchise commission recipients (comissionados_franquias), searched by name or CPF/CNPJ. Novo and
''' Editar open frmCadastrarComissoesFranquias, which calls btnPesquisa_Click on the default instance
''' when it closes.
''' </summary>
Public Class frmComissoesFranquias
    Private Sub frmComissoesFranquias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregaDados()
    End Sub

    Public Sub btnPesquisa_Click(sender As Object, e As EventArgs) Handles btnPesquisa.Click
        carregaDados()
    End Sub

    ''' <summary>
    ''' The search text is wrapped in %, so an empty box becomes %% and matches every row whose name
    ''' or inscription is not null.
    ''' </summary>
    Sub carregaDados()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("SELECT id, name, inscription, valor_fixo, perc_comissao, ativo, observacoes FROM comissionados_franquias " &
                                           "WHERE name ILIKE @pesquisa OR inscription ILIKE @pesquisa ORDER BY name", conn)
                cmd.Parameters.AddWithValue("@pesquisa", "%" & txtPesquisa.Text.Trim & "%")
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' ativo is compared through its text with "True", so both null and false
                        ' give False.
                        dtgDados.Rows.Add(dr("id"), dr("name") & "", dr("inscription") & "", mCDec(dr("valor_fixo")), mCDec(dr("perc_comissao")),
                                          dr("ativo") & "" = "True", dr("observacoes") & "")
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        abrirCadastro(0)
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        ' Editar does nothing when no row is selected.
        If dtgDados.CurrentRow IsNot Nothing Then abrirCadastro(mCInt(dtgDados.CurrentRow.Cells("id").Value))
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        ' Double-clicks on the header row (index -1) are ignored.
        If e.RowIndex >= 0 Then abrirCadastro(mCInt(dtgDados.Rows(e.RowIndex).Cells("id").Value))
    End Sub

    ''' <summary>Opens a fresh default instance of the editor; id 0 is a new recipient.</summary>
    Private Sub abrirCadastro(id As Integer)
        frmCadastrarComissoesFranquias.Dispose()
        frmCadastrarComissoesFranquias.comissionadoId = id
        frmCadastrarComissoesFranquias.Show()
    End Sub
End Class
