Imports Npgsql

''' <summary>
''' Load: reads the client (by clientid, or by cnpj when the caller set only that) into the controls
''' that btnSalvar_Click saves, from the same columns, and fills the lookups: classifications,
''' countries, the revisions in client_aud and the licensees the client bought from.
''' </summary>
Partial Public Class frmDetalhaCliente

    Private Sub frmDetalhaCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ckAtivo writes to the database on every change, so loading it must not raise the handler.
        RemoveHandler ckAtivo.CheckedChanged, AddressOf ckAtivo_CheckedChanged
        ' Finally re-adds the handler even when carregarCliente throws or leaves early.
        Try
            carregarCliente()
        Finally
            AddHandler ckAtivo.CheckedChanged, AddressOf ckAtivo_CheckedChanged
        End Try
    End Sub

    ''' <summary>
    ''' One connection serves every lookup. Each reader is disposed before the next command runs.
    ''' </summary>
    Private Sub carregarCliente()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Filled before the client row is read, so the loop further down can select the
            ' client's classification.
            cbxClassificacao.Items.Clear()
            Using dr As IDataReader = getReader(conn, "SELECT id, name FROM classification ORDER BY name")
                While dr.Read
                    cbxClassificacao.Items.Add(New MeuItemData(mCInt(dr("id")), dr("name") & ""))
                End While
            End Using
            cbxPais.Items.Clear()
            ' The blank first entry stands for no country.
            cbxPais.Items.Add("")
            Using dr As IDataReader = getReader(conn, "SELECT DISTINCT country FROM client WHERE country<>'' ORDER BY country")
                While dr.Read
                    cbxPais.Items.Add(dr("country") & "")
                End While
            End Using

            ' A clientid above 0 selects by id, and otherwise by inscription. Both parameters are
            ' always bound, though the text uses only one. If several rows share an inscription,
            ' ORDER BY id LIMIT 1 takes the lowest id.
            Using cmd As New NpgsqlCommand("SELECT * FROM client WHERE " & If(clientid > 0, "id=@id", "inscription=@cnpj") & " ORDER BY id LIMIT 1", conn)
                cmd.Parameters.AddWithValue("@id", clientid)
                ' Appending "" covers a cnpj of Nothing. Punctuation is stripped, so
                ' "123.456.789-09" becomes "12345678909".
                cmd.Parameters.AddWithValue("@cnpj", (cnpj & "").Replace(".", "").Replace("/", "").Replace("-", "").Trim)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    ' When no row is found, saving is disabled and the revision and licensee
                    ' lookups below are skipped.
                    If Not dr.Read Then
                        MsgBox("Cliente não encontrado.", MsgBoxStyle.Critical, "Erro")
                        btnSalvar.Enabled = False
                        Exit Sub
                    End If
                    ' Overwritten with the row's id, so a client opened by cnpj is later saved and
                    ' audited by id.
                    clientid = dr("id")
                    inscription = dr("inscription") & ""
                    ' When the caller gave only an id, cnpj takes the stored inscription.
                    If (cnpj & "") = "" Then cnpj = inscription
                    txtCnpjCpf.Text = FormatarCnpjCpf(inscription)
                    txtRazaoSocial.Text = dr("corporatename") & ""
                    txtNomeFantasia.Text = dr("tradename") & ""
                    ' NULL reads as unchecked. The handler is detached here, so nothing is
                    ' written.
                    ckAtivo.Checked = Not IsDBNull(dr("active")) AndAlso dr("active")
                    ' When no item matches, nothing is selected, and the save then refuses while
                    ' the classification text is empty.
                    For Each item As MeuItemData In cbxClassificacao.Items
                        If item.Valor = mCInt(dr("classification_id")) Then cbxClassificacao.SelectedItem = item
                    Next
                    ' NULL leaves the box blank, and the save rejects it until Sim or Não is
                    ' chosen.
                    cbxParceiro.Text = If(IsDBNull(dr("galroviopartner")), "", If(dr("galroviopartner"), "Sim", "Não"))
                    txtEmail.Text = dr("email") & ""
                    txtTelefone.Text = dr("phone") & ""
                    txtRua.Text = dr("street") & ""
                    txtEstado.Text = dr("state") & ""
                    txtBairro.Text = dr("neighborhood") & ""
                    txtCidade.Text = dr("city") & ""
                    txtCEP.Text = dr("zipcode") & ""
                    ' The country is added when absent, so setting Text below finds a matching
                    ' item.
                    If (dr("country") & "") <> "" AndAlso Not cbxPais.Items.Contains(dr("country") & "") Then cbxPais.Items.Add(dr("country") & "")
                    cbxPais.Text = dr("country") & ""
                    txtPercRoy.Text = mCDec(dr("perc_royalties"))
                    txtPercMkt.Text = mCDec(dr("perc_marketing"))
                    txtValorServidor.Text = mCDec(dr("valor_servidor"))
                    chkSellOut.Checked = Not IsDBNull(dr("cobrar_sell_out")) AndAlso dr("cobrar_sell_out")
                    chkGrandeMercado.Checked = Not IsDBNull(dr("bloqueio_grande_mercado")) AndAlso dr("bloqueio_grande_mercado")
                    chkBloqueioCanadaEPI.Checked = Not IsDBNull(dr("bloqueio_canada_epi")) AndAlso dr("bloqueio_canada_epi")
                    txtAtividadePrimaria.Text = dr("atividade_principal") & ""
                    txtAtividadesSecundarias.Text = dr("atividades_secundarias") & ""
                    txtSituacaoReceita.Text = dr("situacao_receita") & ""
                    txtUltimaConsulta.Text = dr("data_ultima_consulta") & ""
                    txtDataReceita.Text = dr("externalupdatedate") & ""
                    txtDataAlteracao.Text = dr("modificationdate") & ""
                End Using
            End Using

            ' All three revision boxes get the same list, with a blank entry first and then the
            ' newest revision.
            For Each cbx In {cbxRevisao1, cbxRevisao2, cbxRevisao3}
                cbx.Items.Clear()
                cbx.Items.Add("")
            Next
            Using cmd As New NpgsqlCommand("SELECT DISTINCT rev FROM client_aud WHERE id=@id ORDER BY rev DESC", conn)
                cmd.Parameters.AddWithValue("@id", clientid)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        For Each cbx In {cbxRevisao1, cbxRevisao2, cbxRevisao3}
                            cbx.Items.Add(CStr(dr("rev")))
                        Next
                    End While
                End Using
            End Using

            dtgLicenciados.Rows.Clear()
            ' Each side of UNION ALL fills only its own date column and leaves the other NULL, and
            ' MIN and MAX skip NULLs. A licensee with invoices but no orders therefore shows empty
            ' order dates. NULL::date gives the union's order column a type. Rows with no matching
            ' licensee group under a NULL name.
            Using cmd As New NpgsqlCommand("SELECT lic.name, MIN(x.nota) AS primeira, MAX(x.nota) AS ultima, MIN(x.pedido) AS primeiro, MAX(x.pedido) AS ultimo FROM (" &
                    "SELECT licensed_id, date AS nota, NULL::date AS pedido FROM invoice WHERE clientinscriptiononclient=@inscricao " &
                    "UNION ALL SELECT licensed_id, NULL, emissiondate FROM orders WHERE clientinscriptiononclient=@inscricao) x " &
                    "LEFT JOIN licensed lic ON lic.id=x.licensed_id GROUP BY lic.name ORDER BY lic.name", conn)
                ' Uses the inscription read from the row, not the cnpj text.
                cmd.Parameters.AddWithValue("@inscricao", inscription)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' NULL dates become empty cells.
                        dtgLicenciados.Rows.Add(dr("name") & "", dr("primeira") & "", dr("ultima") & "", dr("primeiro") & "", dr("ultimo") & "")
                    End While
                End Using
            End Using
        End Using
    End Sub
End Class
