Imports Npgsql

''' <summary>
''' Client royalty rules awaiting approval (sim_regra_royalties_cliente_temp): lists them and opens,
''' for a rule, frmCadastrarRoyaltiesClienteTemp, its observations and its attachments; "Regras em
''' Vigor" opens the editor of the rules in force, frmCadastrarRoyaltiesCliente.
''' </summary>
Public Class frmRoyaltiesClienteTemp

    Private Sub frmRoyaltiesClienteTemp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarRegras()
    End Sub

    ''' <summary>Reloads the list; frmCadastrarRoyaltiesClienteTemp calls it when it closes.</summary>
    Public Sub carregarRegras()
        dtgRegras.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT r.id, r.sim_nome, r.sim_descricao, lic.name, r.sim_data_validade_inicial, r.sim_data_validade_final " &
                                                     "FROM sim_regra_royalties_cliente_temp r LEFT JOIN licensed lic ON lic.id = r.sim_licensed_id ORDER BY lic.name, r.sim_nome, r.id")
                While dr.Read
                    dtgRegras.Rows.Add(dr("id"), dr("sim_nome") & "", dr("sim_descricao") & "", dr("name") & "", dr("sim_data_validade_inicial"), dr("sim_data_validade_final"))
                End While
            End Using
        End Using
    End Sub

    Private Function regraSelecionada() As Integer
        If dtgRegras.CurrentRow Is Nothing Then Return 0
        Return mCInt(dtgRegras.CurrentRow.Cells("id").Value)
    End Function

    ''' <summary>
    ''' The editor saves a new rule under the id it is given and checks it against the rules in
    ''' force with the same id, so a new rule takes an id above those of both tables.
    ''' </summary>
    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection(""),
              cmd As New NpgsqlCommand("SELECT COALESCE(GREATEST(MAX(id), (SELECT MAX(id) FROM sim_regra_royalties_cliente)), 0) + 1 FROM sim_regra_royalties_cliente_temp", conn)
            conn.Open()
            abrirEditor(CInt(cmd.ExecuteScalar()))
        End Using
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click, dtgRegras.CellDoubleClick
        If regraSelecionada() > 0 Then abrirEditor(regraSelecionada())
    End Sub

    Private Sub abrirEditor(id As Integer)
        frmCadastrarRoyaltiesClienteTemp.Dispose()
        frmCadastrarRoyaltiesClienteTemp.regraID = id
        frmCadastrarRoyaltiesClienteTemp.Show()
    End Sub

    Private Sub btnObservacoes_Click(sender As Object, e As EventArgs) Handles btnObservacoes.Click
        If regraSelecionada() = 0 Then Exit Sub
        Dim frm As New frmRoyaltiesClienteObservacao
        frm.regraID = regraSelecionada()
        frm.usuarioLogadoID = frmMenu.usuarioLogadoID
        frm.Show()
    End Sub

    Private Sub btnAnexos_Click(sender As Object, e As EventArgs) Handles btnAnexos.Click
        If regraSelecionada() = 0 Then Exit Sub
        Dim frm As New frmAnexosRegraCliente
        frm.regraID = regraSelecionada()
        frm.Show()
    End Sub

    ''' <summary>frmopcoesCliente fills the default instance, so the editor is opened as that instance.</summary>
    Private Sub btnRegrasVigor_Click(sender As Object, e As EventArgs) Handles btnRegrasVigor.Click
        frmCadastrarRoyaltiesCliente.Show()
        frmCadastrarRoyaltiesCliente.Activate()
    End Sub
End Class
