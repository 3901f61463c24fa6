Imports Npgsql

''' <summary>
''' Edits a commissioned agent (comissionados) chosen by comissionadoId, 0 for a new one, and the
''' agent's commission rules (comissionados_comissoes), one per licensee: the commission and
''' discount percentages and the client states, product departments and product references the
''' rule is limited to. modComissoes calculates the commissions from these rules.
''' </summary>
Public Class frmCadastrarComissoes
    ''' <summary>
    ''' 0 means a new agent. After the first save it holds the id returned by the database.
    ''' </summary>
    Public comissionadoId As Integer
    ''' <summary>
    ''' Ids of saved rules removed from the grid. They are deleted only in the next save's
    ''' transaction.
    ''' </summary>
    Private regrasRemovidas As New List(Of Integer)

    Private Sub frmCadastrarComissoes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr = getReader(conn, "SELECT id, name FROM licensed ORDER BY name")
                While dr.Read()
                    cbxLicenciado.Items.Add(New MeuItemData(mCInt(dr("id")), dr("name") & ""))
                End While
            End Using
            ' A new agent has nothing to read and starts out active.
            If comissionadoId = 0 Then
                lblId.Text = "Novo"
                chkAtivo.Checked = True
                Exit Sub
            End If
            lblId.Text = comissionadoId
            Using cmd As New NpgsqlCommand("SELECT name, inscription, observacao, ativo FROM comissionados WHERE id=@id", conn)
                cmd.Parameters.AddWithValue("@id", comissionadoId)
                Using dr = cmd.ExecuteReader()
                    If dr.Read() Then
                        txtNome.Text = dr("name") & ""
                        txtCpfCnpj.Text = dr("inscription") & ""
                        txtObservacao.Text = dr("observacao") & ""
                        ' The column's value is compared through its text. A true value gives
                        ' "True", while false or NULL gives something else, which means unchecked.
                        chkAtivo.Checked = dr("ativo") & "" = "True"
                    End If
                End Using
            End Using
            Using cmd As New NpgsqlCommand("SELECT cc.id, cc.licensed_id, l.name, cc.perc_comissao, cc.perc_desconto, cc.estados, cc.departamentos, cc.referencias, cc.ativo" &
                                           " FROM comissionados_comissoes cc LEFT JOIN licensed l ON l.id=cc.licensed_id WHERE cc.comissionado_id=@id ORDER BY l.name", conn)
                cmd.Parameters.AddWithValue("@id", comissionadoId)
                Using dr = cmd.ExecuteReader()
                    While dr.Read()
                        ' The grid shows only the licensee's name. The row Tag keeps the rule's
                        ' id, and the licensee cell's Tag keeps licensed_id; Salvar reads both.
                        Dim linha = dtgRegras.Rows.Add(dr("name") & "", mCDec(dr("perc_comissao")), mCDec(dr("perc_desconto")), dr("estados") & "", dr("departamentos") & "", dr("referencias") & "", dr("ativo") & "" = "True")
                        dtgRegras.Rows(linha).Tag = mCInt(dr("id"))
                        dtgRegras(cLicenciado.Index, linha).Tag = mCInt(dr("licensed_id"))
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnIncluirRegra_Click(sender As Object, e As EventArgs) Handles btnIncluirRegra.Click
        If Not TypeOf cbxLicenciado.SelectedItem Is MeuItemData Then
            MsgBox("Selecione o licenciado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim item = DirectCast(cbxLicenciado.SelectedItem, MeuItemData)
        ' A new rule starts with zero percentages, no limits and active. Row Tag 0 marks it for
        ' INSERT.
        Dim linha = dtgRegras.Rows.Add(item.Descricao, 0D, 0D, "", "", "", True)
        dtgRegras.Rows(linha).Tag = 0
        dtgRegras(cLicenciado.Index, linha).Tag = item.Valor
    End Sub

    Private Sub dtgRegras_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgRegras.CellContentClick
        ' Only clicks in the remove column act, and never on the header row.
        If e.RowIndex < 0 OrElse e.ColumnIndex <> cRemover.Index Then Exit Sub
        ' Only rules already saved (Tag > 0) need a DELETE. An unsaved row simply disappears.
        If mCInt(dtgRegras.Rows(e.RowIndex).Tag) > 0 Then regrasRemovidas.Add(mCInt(dtgRegras.Rows(e.RowIndex).Tag))
        dtgRegras.Rows.RemoveAt(e.RowIndex)
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If Trim(txtNome.Text) = "" Then
            MsgBox("Informe o nome do comissionado.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Trim(txtCpfCnpj.Text) = "" Then
            MsgBox("Informe o Cpf/Cnpj do comissionado.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Commits the cell being edited, so its value is included in the save.
        dtgRegras.EndEdit()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' The agent, the deletions and every rule are committed together. If anything throws
            ' before Commit, disposing the uncommitted transaction rolls all of it back.
            Using tran = conn.BeginTransaction()
                ' Both statements end in RETURNING id, so ExecuteScalar gives the new id or the
                ' same one. The INSERT simply does not use @id.
                Dim sql = If(comissionadoId = 0, "INSERT INTO comissionados (name, inscription, observacao, ativo) VALUES (@nome, @cpf, @obs, @ativo) RETURNING id",
                                                 "UPDATE comissionados SET name=@nome, inscription=@cpf, observacao=@obs, ativo=@ativo WHERE id=@id RETURNING id")
                Using cmd As New NpgsqlCommand(sql, conn, tran)
                    cmd.Parameters.AddWithValue("@id", comissionadoId)
                    cmd.Parameters.AddWithValue("@nome", Trim(txtNome.Text))
                    cmd.Parameters.AddWithValue("@cpf", Trim(txtCpfCnpj.Text))
                    cmd.Parameters.AddWithValue("@obs", txtObservacao.Text)
                    cmd.Parameters.AddWithValue("@ativo", chkAtivo.Checked)
                    ' Set before the rules are written, so that new rules of a new agent reference
                    ' its id.
                    comissionadoId = mCInt(cmd.ExecuteScalar())
                End Using
                For Each id In regrasRemovidas
                    Using cmd As New NpgsqlCommand("DELETE FROM comissionados_comissoes WHERE id=@id", conn, tran)
                        cmd.Parameters.AddWithValue("@id", id)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                For Each linha As DataGridViewRow In dtgRegras.Rows
                    ' An UPDATE never changes a rule's licensee or agent. Only the percentages,
                    ' limits and active flag are rewritten.
                    sql = If(mCInt(linha.Tag) = 0, "INSERT INTO comissionados_comissoes (comissionado_id, licensed_id, perc_comissao, perc_desconto, estados, departamentos, referencias, ativo)" &
                                                   " VALUES (@comissionado, @lic, @comissao, @desconto, @estados, @deps, @refs, @ativo) RETURNING id",
                                                   "UPDATE comissionados_comissoes SET perc_comissao=@comissao, perc_desconto=@desconto, estados=@estados, departamentos=@deps, referencias=@refs, ativo=@ativo" &
                                                   " WHERE id=@id RETURNING id")
                    Using cmd As New NpgsqlCommand(sql, conn, tran)
                        cmd.Parameters.AddWithValue("@id", mCInt(linha.Tag))
                        cmd.Parameters.AddWithValue("@comissionado", comissionadoId)
                        cmd.Parameters.AddWithValue("@lic", mCInt(linha.Cells(cLicenciado.Index).Tag))
                        cmd.Parameters.AddWithValue("@comissao", mCDec(linha.Cells(cPercComissao.Index).Value))
                        cmd.Parameters.AddWithValue("@desconto", mCDec(linha.Cells(cPercDesconto.Index).Value))
                        ' States are trimmed and uppercased: " sp,rj " is stored as "SP,RJ".
                        ' Departments and references are only trimmed.
                        cmd.Parameters.AddWithValue("@estados", Trim(linha.Cells(cEstados.Index).Value & "").ToUpper())
                        cmd.Parameters.AddWithValue("@deps", Trim(linha.Cells(cDepartamentos.Index).Value & ""))
                        cmd.Parameters.AddWithValue("@refs", Trim(linha.Cells(cReferencias.Index).Value & ""))
                        ' A check cell that was never touched can hold Nothing, which If turns
                        ' into False.
                        cmd.Parameters.AddWithValue("@ativo", CBool(If(linha.Cells(cAtivo.Index).Value, False)))
                        ' The row takes the returned id, so saving again updates this rule instead
                        ' of inserting it a second time.
                        linha.Tag = mCInt(cmd.ExecuteScalar())
                    End Using
                Next
                tran.Commit()
            End Using
        End Using
        ' Cleared only after Commit, because those rows are gone by then. If the save threw, the
        ' list is kept and the next save retries the deletions.
        regrasRemovidas.Clear()
        lblId.Text = comissionadoId
        MsgBox("Comissões registradas com sucesso.", MsgBoxStyle.Information)
    End Sub

    Private Sub frmCadastrarComissoes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Refreshes frmComissoes on every close, whether or not anything was saved.
        frmComissoes.carregaDados()
    End Sub
End Class
