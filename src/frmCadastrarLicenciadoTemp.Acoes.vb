Imports Npgsql
Imports System.Text.RegularExpressions

''' <summary>
''' frmCadastrarLicenciadoTemp's actions. A licensee awaiting approval is kept in licensed_temp, under
''' an id taken from licensed's sequence (an existing licensee's id when it is a change to it), with
''' its contract documents in licensed_temp_documents. The legal team is told through a pending item;
''' finishing the contract copies the record and its documents into licensed and removes them here.
''' </summary>
Partial Public Class frmCadastrarLicenciadoTemp

    Const TIPO_PENDENCIA As String = "JURÍDICO - Avaliar cadastro de licenciado"

    ''' <summary>Text columns and the boxes (or date pickers) that show them.</summary>
    Private Function textos() As Dictionary(Of String, Control)
        ' Returns a new dictionary on each call. Its keys are column names used for loading,
        ' saving and finishing, so a pair added here is read, written and copied into licensed
        ' without further changes. No key may repeat one set in camposLicenciado, or the Add there
        ' throws.
        Return New Dictionary(Of String, Control) From {
            {"name", txtNome}, {"sim_numerocontrato", txtNumContrato}, {"sim_prazopagamento", txtPrazoPagamento},
            {"sim_diafechamento", txtDiaFechamento}, {"sim_diasdevolucao", txtDiasDevolucao}, {"sim_diastroca", txtDiasTroca},
            {"sim_diascancelamento", txtDiasCancelamento}, {"sim_verbapublicidade", txtVerbaPublicidade}, {"sim_observacao", txtObservacao},
            {"sim_responsavel", txtResponsavel}, {"sim_email", txtEmail}, {"sim_tipo_produto", txtTipoProduto},
            {"sim_data_inicial_meta", txtMetaInicial}, {"sim_data_final_meta", txtMetaFinal}, {"sim_verba_pirataria", txtVerbaPirataria},
            {"sim_dados_correspondencia", txtDadosCorrespondencia}, {"sim_verba_atleta", txtVerbaAtleta}, {"sim_mercado", txtMercado},
            {"sim_exclusividade_produtos", txtExclusividadeProduto}, {"sim_mercado_royalties", txtMercadoRoyalties},
            {"sim_taxa_adesao", txtTaxaAdesao}, {"sim_info_complementar", txtInfoComplementar}}
    End Function

    ''' <summary>Flag columns, text "True"/"False" as in licensed.</summary>
    Private Function marcas() As Dictionary(Of String, CheckBox)
        ' Flags are written as Checked.ToString ("True"/"False") and read back through
        ' setaCheckBox, so both directions use these same keys.
        Return New Dictionary(Of String, CheckBox) From {
            {"sim_descontaicms", chkICMS}, {"sim_descontapis", chkPis}, {"sim_descontacofins", chkCofins}, {"sim_descontast", chkST},
            {"sim_descontaipi", chkIPI}, {"sim_descontafrete", chkFrete}, {"sim_descontasuframa", chkSuframa},
            {"sim_descontadesconto", chkDesconto}, {"cobrabrinde", chkCobraBrinde}, {"controlabrinde", chkControlaBrinde}}
    End Function

    ''' <summary>licensed_temp's columns (all but bloqueado are licensed's) and the form's values for them.</summary>
    Private Function camposLicenciado() As Dictionary(Of String, Object)
        ' The CNPJ keeps only its digits, e.g. "12.345.678/0001-90" becomes "12345678000190". The
        ' combos give the text before the first "-", e.g. "15-Nome" gives "15". Master stays a
        ' string and group is converted with mCInt. CObj keeps the If typed as Object, so an empty
        ' group stays Nothing instead of becoming 0, and salvar writes Nothing as DBNull.
        Dim campos As New Dictionary(Of String, Object) From {
            {"cnpj", Regex.Replace(txtCnpj.Text, "\D", "")}, {"active", chkAtivo.Checked},
            {"sim_validadecontrato", txtValidadeContrato.Value.Date}, {"sim_royalties", mCDec(txtRoyalties.Text)},
            {"sim_valor_meta", mCDec(txtFaturamento.Text)},
            {"sim_masterlicenciado", If(cbxMaster.Text = "", Nothing, Split(cbxMaster.Text, "-")(0))},
            {"sim_grupo", If(cbxGrupo.Text = "", Nothing, CObj(mCInt(Split(cbxGrupo.Text, "-")(0))))}}
        ' Text and flag columns come after the fixed ones; the key order sets the column order of
        ' the SQL built in salvar and btnFinalizarContrato_Click.
        For Each campo In textos()
            campos.Add(campo.Key, campo.Value.Text)
        Next
        For Each marca In marcas()
            campos.Add(marca.Key, marca.Value.Checked.ToString)
        Next
        ' bloqueado is absent here and added only by salvar, so finishing a contract never copies
        ' it into licensed.
        Return campos
    End Function

    ''' <summary>
    ''' Builds one row per contract document name. The name is kept in the first cell's Tag, which
    ''' carregaDadosLicenciado and the click handler use to match rows, so this must run before
    ''' loading.
    ''' </summary>
    Private Sub criaDocumentos()
        dtgDocumentos.AllowUserToAddRows = False
        dtgDocumentos.Rows.Clear()
        For Each nome In frmCadastrarLicenciado.documentosContrato
            ' Rows.Add returns the new row's index, which places the Tag on that row.
            dtgDocumentos(0, dtgDocumentos.Rows.Add(nome)).Tag = nome
        Next
    End Sub

    ''' <summary>An attached document's row is shown green.</summary>
    Private Sub marcarAnexo(linha As Integer, anexado As Boolean)
        ' The anexo cell's Tag holds "pdf" while a file is attached and Nothing otherwise.
        dtgDocumentos("anexo", linha).Tag = If(anexado, "pdf", Nothing)
        dtgDocumentos.Rows(linha).DefaultCellStyle.BackColor = If(anexado, Color.LightGreen, Color.Empty)
    End Sub

    ''' <summary>The combos hold "id-name": chooses the item whose id matches.</summary>
    Private Sub selecionarId(cbx As ComboBox, id As String)
        ' An empty id matches nothing and leaves the combo as it is. Only the whole part before
        ' the first "-" is compared, so "15" matches "15-Nome" but not "150-Nome". Every item must
        ' be a String for Cast to succeed.
        Dim item = cbx.Items.Cast(Of String).FirstOrDefault(Function(i) id <> "" AndAlso Split(i, "-")(0) = id)
        If item IsNot Nothing Then cbx.Text = item
    End Sub

    Private Sub carregaDadosLicenciado()
        ' An id of 0 means a record not yet saved, shown as a blank label.
        lblId.Text = If(licenciadoId = 0, "", CStr(licenciadoId))
        lblStatus.Text = "Em Aprovação"
        lblStatus.ForeColor = Color.Orange
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("SELECT * FROM licensed_temp WHERE id=@id", conn)
                cmd.Parameters.AddWithValue("@id", licenciadoId)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    ' ON CONFLICT (id) in salvar relies on id being unique, so at most one row is
                    ' read.
                    While dr.Read
                        For Each campo In textos()
                            ' Appending "" turns a DBNull column into an empty string.
                            campo.Value.Text = dr(campo.Key) & ""
                        Next
                        For Each marca In marcas()
                            marca.Value.Checked = setaCheckBox(dr(marca.Key) & "")
                        Next
                        txtCnpj.Text = dr("cnpj") & ""
                        chkAtivo.Checked = setaCheckBox(dr("active") & "")
                        chkBloqueado.Checked = setaCheckBox(dr("bloqueado") & "")
                        txtValidadeContrato.Text = dr("sim_validadecontrato") & ""
                        txtRoyalties.Text = mCDec(dr("sim_royalties"))
                        txtFaturamento.Text = mCDec(dr("sim_valor_meta"))
                        selecionarId(cbxMaster, dr("sim_masterlicenciado") & "")
                        selecionarId(cbxGrupo, dr("sim_grupo") & "")
                        ' existe is set only when the row was found; a missing id leaves it
                        ' unchanged, and gerarPendenciaAvaliarLicenciado checks it.
                        existe = True
                    End While
                End Using
            End Using
            ' Stored documents are kept only when a grid row has the same name. Others never reach
            ' dicDocumentos1 and are dropped by the next salvar, which deletes every document and
            ' reinserts from that dictionary.
            Using cmd As New NpgsqlCommand("SELECT document, attach FROM licensed_temp_documents WHERE licensed_id=@id", conn)
                cmd.Parameters.AddWithValue("@id", licenciadoId)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        For Each linha As DataGridViewRow In dtgDocumentos.Rows
                            If linha.Cells(0).Tag = dr("document") Then
                                dicDocumentos1(dr("document")) = dr("attach")
                                marcarAnexo(linha.Index, True)
                            End If
                        Next
                    End While
                End Using
            End Using
        End Using
        ' A record the legal team has locked can only be changed by a user with licensed_edit.
        If chkBloqueado.Checked AndAlso Not validaPermissao("licensed_edit") Then bloquearAlteracoes()
    End Sub

    ''' <summary>Writes the record and its documents; a new one takes its id from licensed's sequence.</summary>
    Private Function salvar() As Boolean
        ' Without a name nothing is written and the caller stops; btnFinalizarContrato_Click
        ' relies on this False.
        If txtNome.Text.Trim = "" Then
            MsgBox("Informe o nome do licenciado.", MsgBoxStyle.Critical, "Erro")
            Return False
        End If
        Dim campos = camposLicenciado()
        ' bloqueado goes only to licensed_temp.
        campos.Add("bloqueado", chkBloqueado.Checked)
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' A new record reserves its id from licensed's sequence so that finishing can insert
            ' into licensed under the same id. The id is kept in licenciadoId, so later saves
            ' update this row rather than create another.
            If licenciadoId = 0 Then
                Using cmd As New NpgsqlCommand("SELECT nextval(pg_get_serial_sequence('licensed', 'id'))", conn)
                    licenciadoId = CInt(cmd.ExecuteScalar())
                End Using
            End If
            ' One command upserts the record and then deletes all of its documents; the loop below
            ' reinserts those still in dicDocumentos1, so removals in the grid take effect here.
            Using cmd As New NpgsqlCommand("INSERT INTO licensed_temp (id, " & String.Join(", ", campos.Keys) & ") VALUES (@id, " &
                                           String.Join(", ", campos.Keys.Select(Function(c) "@" & c)) & ") ON CONFLICT (id) DO UPDATE SET " &
                                           String.Join(", ", campos.Keys.Select(Function(c) c & "=EXCLUDED." & c)) & ";" &
                                           "DELETE FROM licensed_temp_documents WHERE licensed_id=@id", conn)
                cmd.Parameters.AddWithValue("@id", licenciadoId)
                For Each campo In campos
                    ' A Nothing value is sent as DBNull, e.g. an empty master or group.
                    cmd.Parameters.AddWithValue("@" & campo.Key, If(campo.Value, DBNull.Value))
                Next
                cmd.ExecuteNonQuery()
            End Using
            ' Entries without bytes are skipped, and every document is stored with extension
            ' 'pdf'.
            For Each doc In dicDocumentos1.Where(Function(d) d.Value IsNot Nothing)
                Using cmd As New NpgsqlCommand("INSERT INTO licensed_temp_documents (licensed_id, document, attach, extension) VALUES (@id, @documento, @anexo, 'pdf')", conn)
                    cmd.Parameters.AddWithValue("@id", licenciadoId)
                    cmd.Parameters.AddWithValue("@documento", doc.Key)
                    cmd.Parameters.AddWithValue("@anexo", doc.Value)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        lblId.Text = licenciadoId
        ' Marks the record as saved, which the pending item for the legal team requires.
        existe = True
        Return True
    End Function

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If salvar() Then MsgBox("Licenciado em aprovação salvo com sucesso.", MsgBoxStyle.Information, "Sucesso")
    End Sub

    ''' <summary>Saves, then moves the record and its documents into licensed (insert, or update of the licensee it changes).</summary>
    Private Sub btnFinalizarContrato_Click(sender As Object, e As EventArgs) Handles btnFinalizarContrato.Click
        ' Saving first makes licensed_temp hold the form's current values, since the copy below
        ' reads from that table, not from the form.
        If Not salvar() Then Exit Sub
        ' The same keys as salvar minus bloqueado; id is added separately in the SQL.
        Dim colunas = camposLicenciado().Keys
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' All statements commit together. Steps: upsert licensed from licensed_temp; delete
            ' licensed_documents whose names are being replaced; copy the temp documents; delete
            ' temp documents, then the temp record. Documents already in licensed under other
            ' names are kept. Without Commit the transaction is rolled back on dispose.
            Using transacao = conn.BeginTransaction(), cmd As New NpgsqlCommand(
                    "INSERT INTO licensed (id, " & String.Join(", ", colunas) & ") SELECT id, " & String.Join(", ", colunas) &
                    " FROM licensed_temp WHERE id=@id ON CONFLICT (id) DO UPDATE SET " & String.Join(", ", colunas.Select(Function(c) c & "=EXCLUDED." & c)) & ";" &
                    "DELETE FROM licensed_documents WHERE licensed_id=@id AND document IN (SELECT document FROM licensed_temp_documents WHERE licensed_id=@id);" &
                    "INSERT INTO licensed_documents (licensed_id, document, attach, extension) SELECT licensed_id, document, attach, extension FROM licensed_temp_documents WHERE licensed_id=@id;" &
                    "DELETE FROM licensed_temp_documents WHERE licensed_id=@id;" &
                    "DELETE FROM licensed_temp WHERE id=@id", conn, transacao)
                cmd.Parameters.AddWithValue("@id", licenciadoId)
                cmd.ExecuteNonQuery()
                transacao.Commit()
            End Using
        End Using
        MsgBox("Contrato finalizado: o licenciado " & licenciadoId & " está no cadastro de licenciados.", MsgBoxStyle.Information, "Sucesso")
        ' Closing raises FormClosing, which reloads the list of records in approval.
        Me.Close()
    End Sub

    Private Sub btnExcluir_Click(sender As Object, e As EventArgs) Handles btnExcluir.Click
        If MsgBox("Deseja excluir este licenciado em aprovação?", MsgBoxStyle.YesNo, "Confirma") <> MsgBoxResult.Yes Then Exit Sub
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Documents are deleted before the record they belong to.
            Using cmd As New NpgsqlCommand("DELETE FROM licensed_temp_documents WHERE licensed_id=@id; DELETE FROM licensed_temp WHERE id=@id", conn)
                cmd.Parameters.AddWithValue("@id", licenciadoId)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        MsgBox("Licenciado em aprovação excluído.", MsgBoxStyle.Information, "Sucesso")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens a pending item for the legal team to evaluate this record (responsible users from
    ''' sim_pendencias_responsaveis, else user 7; due in three days). Returns the error text, "" when done.
    ''' </summary>
    Private Function gerarPendenciaAvaliarLicenciado() As String
        ' Returns "não salvo" when the record was never saved or loaded; "" means the item was
        ' created.
        If Not existe Then
            MsgBox("Salve o licenciado antes de informar o jurídico.", MsgBoxStyle.Exclamation, "Jurídico")
            Return "não salvo"
        End If
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' The aggregate SELECT yields exactly one row even on an empty table, so the new id is
            ' MAX+1, or 1 when empty. Responsible users are the highest non-empty sim_responsaveis
            ' for this type, or '7' when there are none.
            Using cmd As New NpgsqlCommand("INSERT INTO sim_pendencias (id, sim_tipo, sim_referencia, sim_descricao, sim_dataabertura, sim_usuarioabertura_id, sim_prazo, sim_responsaveis) " &
                                           "SELECT COALESCE(MAX(id), 0) + 1, @tipo, @referencia, 'Avaliar cadastro de licenciado em aprovação', @agora, @usuario, @prazo, " &
                                           "COALESCE((SELECT MAX(sim_responsaveis) FROM sim_pendencias_responsaveis WHERE sim_tipo=@tipo AND sim_responsaveis<>''), '7') FROM sim_pendencias", conn)
                cmd.Parameters.AddWithValue("@tipo", TIPO_PENDENCIA)
                ' The reference joins id and name, e.g. 42 and "Nome" give "42-Nome".
                cmd.Parameters.AddWithValue("@referencia", licenciadoId & "-" & txtNome.Text)
                cmd.Parameters.AddWithValue("@agora", Now)
                cmd.Parameters.AddWithValue("@usuario", frmMenu.usuarioLogadoID)
                ' Due three days after today, with no time part.
                cmd.Parameters.AddWithValue("@prazo", Today.AddDays(3))
                cmd.ExecuteNonQuery()
            End Using
        End Using
        MsgBox("Jurídico informado para avaliação do cadastro.", MsgBoxStyle.Information, "Jurídico")
        Return ""
    End Function

    Private Sub dtgDocumentos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDocumentos.CellClick
        ' Clicks on the header row (RowIndex -1) are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim nome As String = dtgDocumentos(0, e.RowIndex).Tag
        ' Add and remove work only while the grid is editable; a Nothing from lerDocumentoPdf ends
        ' the click with no change.
        If e.ColumnIndex = adicionar.Index AndAlso Not dtgDocumentos.ReadOnly Then
            Dim bytes = frmCadastrarLicenciado.lerDocumentoPdf()
            If bytes Is Nothing Then Exit Sub
            ' A second attach replaces the earlier bytes. Changes stay in memory until salvar.
            dicDocumentos1(nome) = bytes
            marcarAnexo(e.RowIndex, True)
        ElseIf e.ColumnIndex = remover.Index AndAlso Not dtgDocumentos.ReadOnly Then
            dicDocumentos1.Remove(nome)
            marcarAnexo(e.RowIndex, False)
            pdfPreview.Visible = False
        ElseIf e.ColumnIndex = anexo.Index AndAlso dicDocumentos1.ContainsKey(nome) Then
            ' The file name joins id and document name, e.g. id 42 and "Contrato" give
            ' "temp-42-Contrato.pdf" in the temp folder. A later preview of the same pair
            ' overwrites it, and an unsaved record uses 0.
            Dim arquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "temp-" & licenciadoId & "-" & nome & ".pdf")
            IO.File.WriteAllBytes(arquivo, dicDocumentos1(nome))
            pdfPreview.LoadFile(arquivo)
            pdfPreview.Visible = True
        End If
    End Sub

    Private Sub txtCnpj_Leave(sender As Object, e As EventArgs) Handles txtCnpj.Leave
        frmCadastrarLicenciado.conferirCnpj(txtCnpj)
    End Sub

    Private Sub frmCadastrarLicenciadoTemp_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, after saving, finishing, deleting or cancelling.
        frmLicenciadosTemp.carregarLicenciados()
    End Sub

End Class
