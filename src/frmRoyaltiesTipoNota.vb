Imports Npgsql

''' <summary>
''' Royalty rules by invoice type (sim_regra_royalties_tipo_nota): lists them and opens, for a rule,
''' its editor, its observations and its attachments. frmRoyaltiesMktTipoNota is the same list on
''' the marketing rules.
''' </summary>
Public Class frmRoyaltiesTipoNota
    Protected tabela As String = "sim_regra_royalties_tipo_nota"

    Private Sub frmRoyaltiesTipoNota_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarRegras()
    End Sub

    ''' <summary>Reloads the list; the editor calls it when it closes.</summary>
    Public Sub carregarRegras()
        dtgRegras.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT r.id, r.sim_nome, r.sim_descricao, lic.name, r.sim_data_validade_inicial, r.sim_data_validade_final, r.sim_tipo_pessoa, r.sim_active " &
                                                     "FROM " & tabela & " r LEFT JOIN licensed lic ON lic.id = r.sim_licensed_id ORDER BY lic.name, r.sim_nome, r.id")
                While dr.Read
                    dtgRegras.Rows.Add(dr("id"), dr("sim_nome") & "", dr("sim_descricao") & "", dr("name") & "", dr("sim_data_validade_inicial"),
                                       dr("sim_data_validade_final"), dr("sim_tipo_pessoa") & "", If((dr("sim_active") & "") = "True", "X", ""))
                End While
            End Using
        End Using
    End Sub

    Private Function regraSelecionada() As Integer
        If dtgRegras.CurrentRow Is Nothing Then Return 0
        Return mCInt(dtgRegras.CurrentRow.Cells("id").Value)
    End Function

    ''' <summary>The editor saves a new rule under the id it is given, so Novo hands it the next free one.</summary>
    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection(""), cmd As New NpgsqlCommand("SELECT COALESCE(MAX(id), 0) + 1 FROM " & tabela, conn)
            conn.Open()
            abrirEditor(CInt(cmd.ExecuteScalar()), "novo")
        End Using
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click, dtgRegras.CellDoubleClick
        If regraSelecionada() > 0 Then abrirEditor(regraSelecionada(), "editar")
    End Sub

    Protected Overridable Sub abrirEditor(id As Integer, acao As String)
        frmCadastrarRoyaltiesTipoNota.Dispose()
        frmCadastrarRoyaltiesTipoNota.regraID = id
        frmCadastrarRoyaltiesTipoNota.acao = acao
        frmCadastrarRoyaltiesTipoNota.Show()
    End Sub

    Private Sub btnObservacoes_Click(sender As Object, e As EventArgs) Handles btnObservacoes.Click
        If regraSelecionada() = 0 Then Exit Sub
        Dim frm As New frmRoyaltiesTipoNotaObservacao
        frm.regraID = regraSelecionada()
        frm.usuarioLogadoID = frmMenu.usuarioLogadoID
        frm.Show()
    End Sub

    Private Sub btnAnexos_Click(sender As Object, e As EventArgs) Handles btnAnexos.Click
        If regraSelecionada() = 0 Then Exit Sub
        Dim frm As New frmAnexosRegraTipoNota
        frm.regraID = regraSelecionada()
        frm.Show()
    End Sub
End Class
