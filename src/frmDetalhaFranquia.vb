Imports Npgsql

''' <summary>
''' A franchise's detail: the franchise columns of its client row (nome_personalizado and
''' franquia_*), opened from frmFranquias with cnpj and clientId. Salvar writes them back and
''' refreshes the franchise list.
''' </summary>
Public Class frmDetalhaFranquia
    ''' <summary>
    ''' Used to find the row only when clientId is zero or less.
    ''' </summary>
    Public cnpj As String
    ''' <summary>
    ''' When this is zero or less, the row is found by cnpj. After loading, it holds the id of the
    ''' row found, and Salvar updates that row.
    ''' </summary>
    Public clientId As Integer

    Private Sub frmDetalhaFranquia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Only one of the two conditions goes into the query. ORDER BY id LIMIT 1 makes the
            ' lowest id win when several rows share an inscription.
            Using cmd As New NpgsqlCommand("SELECT * FROM client WHERE " & If(clientId > 0, "id=@id", "inscription=@cnpj") & " ORDER BY id LIMIT 1", conn)
                cmd.Parameters.AddWithValue("@id", clientId)
                ' Adding "" turns a null cnpj into an empty string.
                cmd.Parameters.AddWithValue("@cnpj", cnpj & "")
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    ' With no row found, Salvar is disabled, so no update can run with an id that
                    ' matched nothing.
                    If Not dr.Read Then
                        MsgBox("Franquia não encontrada.", MsgBoxStyle.Critical)
                        btnSalvar.Enabled = False
                        Exit Sub
                    End If
                    ' Replaces the lookup key with the row's real id, so a form opened by cnpj
                    ' still saves the same row.
                    clientId = dr("id")
                    txtCnpjCpf.Text = FormatarCnpjCpf(dr("inscription") & "")
                    txtRazaoSocial.Text = dr("corporatename") & ""
                    txtNomePersonalizado.Text = dr("nome_personalizado") & ""
                    ' A null flag reads as inactive.
                    chkFranquiaAtiva.Checked = Not IsDBNull(dr("franquia_ativa")) AndAlso dr("franquia_ativa")
                    txtCodigoGalrovio.Text = dr("franquia_codigo_galrovio") & ""
                    txtTipoLoja.Text = dr("franquia_tipo_de_loja") & ""
                    ' The opening date is kept as free text and saved back as text.
                    txtDataAbertura.Text = dr("franquia_data_abertura") & ""
                    ' The picker's checkbox shows whether a due date exists. On null it stays
                    ' unchecked and its value is left untouched.
                    dtpDataVencimento.Checked = Not IsDBNull(dr("franquia_data_vencimento"))
                    If dtpDataVencimento.Checked Then dtpDataVencimento.Value = dr("franquia_data_vencimento")
                    txtAreaAtuacao.Text = dr("franquia_area_atuacao") & ""
                    txtAreaExclusividade.Text = dr("franquia_area_exclusividade") & ""
                    txtProdutosExclusivos.Text = dr("franquia_produtos_exclusivos") & ""
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' The permission check runs before any connection is opened, so nothing is written without
        ' client_edit.
        If validaPermissao("client_edit") = False Then
            MsgBox("Você não possui permissão para alterar o cliente.", MsgBoxStyle.Critical, "Sem Permissão")
            Exit Sub
        End If
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Every save stamps modificationdate with the database server's current time.
            Using cmd As New NpgsqlCommand("UPDATE client SET nome_personalizado=@nome, franquia_ativa=@ativa, franquia_codigo_galrovio=@codigo, " &
                    "franquia_tipo_de_loja=@tipo, franquia_data_abertura=@abertura, franquia_data_vencimento=@vencimento, franquia_area_atuacao=@atuacao, " &
                    "franquia_area_exclusividade=@exclusividade, franquia_produtos_exclusivos=@produtos, modificationdate=now() WHERE id=@id", conn)
                cmd.Parameters.AddWithValue("@nome", txtNomePersonalizado.Text)
                cmd.Parameters.AddWithValue("@ativa", chkFranquiaAtiva.Checked)
                cmd.Parameters.AddWithValue("@codigo", txtCodigoGalrovio.Text)
                cmd.Parameters.AddWithValue("@tipo", txtTipoLoja.Text)
                cmd.Parameters.AddWithValue("@abertura", txtDataAbertura.Text)
                ' An unchecked picker stores null; otherwise only the date part is stored. CObj
                ' lets both branches of If have type Object, so DBNull.Value can be chosen.
                cmd.Parameters.AddWithValue("@vencimento", If(dtpDataVencimento.Checked, CObj(dtpDataVencimento.Value.Date), DBNull.Value))
                cmd.Parameters.AddWithValue("@atuacao", txtAreaAtuacao.Text)
                cmd.Parameters.AddWithValue("@exclusividade", txtAreaExclusividade.Text)
                cmd.Parameters.AddWithValue("@produtos", txtProdutosExclusivos.Text)
                ' The id from Load, not the cnpj, picks the row to update.
                cmd.Parameters.AddWithValue("@id", clientId)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        MsgBox("Franquia salva com sucesso.", MsgBoxStyle.Information, "Sucesso")
        ' Reloads the list on frmFranquias so it shows the saved values before this form closes.
        frmFranquias.Consultar()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form and drops any unsaved edits.
    ''' </summary>
    Private Sub frmDetalhaFranquia_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
