' Imports a spreadsheet of store groups and their client CNPJs into sim_grupo_loja and
' sim_grupo_loja_clientes for a chosen licensee. On load it caches every existing group name with
' its id, notes the highest id, then fills the licensee combo. listaGruposPlanilha is public and
' is filled from outside before saving. On save, memberships of spreadsheet groups that already
' exist are deactivated. Each grid row is then written as an active membership, and a group whose
' name is new is inserted first with the next id.
Imports Npgsql
Imports NpgsqlTypes
Public Class frmImportarGrupoLoja

    Dim strSQL As String = ""
    ''' <summary>
    ''' Maps group name to id. Keys are case-sensitive, and both save branches look up rows here;
    ''' groups created during the save are added as they are inserted.
    ''' </summary>
    Dim listaGruposGeral As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)
    Public listaGruposPlanilha As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Highest group id read on load; each new group takes the next value.
    ''' </summary>
    Dim maxId As Integer = 0
    ''' <summary>
    ''' CNPJs that already have a membership under the selected licensee's groups. It grows during
    ''' the save, so a CNPJ repeated in the grid takes the True path the second time.
    ''' </summary>
    Dim listaCnpjs As List(Of String) = New List(Of String)

    Private Sub frmImportarGrupoLoja_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        strSQL = "SELECT id, sim_nome FROM sim_grupo_loja ORDER BY id"

        Using cn As NpgsqlConnection = GetConnection("")
            cn.Open()

            Using lcmd = getReader(cn, strSQL)
                While lcmd.Read
                    ' The & "" turns a null name into an empty key, and Add throws if two rows
                    ' share a name.
                    listaGruposGeral.Add(lcmd("sim_nome") & "", mCInt(lcmd("id")))

                    ' The query orders by id, so the last row leaves the largest id here: ids 1, 2
                    ' and 5 give 5.
                    maxId = mCInt(lcmd("id"))
                End While

                lcmd.Close()
            End Using

        End Using

        carregarLicenciados()

    End Sub

    Sub carregarLicenciados()


        cbxLicenciado.Items.Clear()
        ' The blank first entry lets the combo show no licensee, which the save rejects.
        cbxLicenciado.Items.Add("")

        Using cmbCn As NpgsqlConnection = GetConnection("")
            cmbCn.Open()

            strSQL = "Select  id, name " & vbNewLine
            strSQL += "FROM licensed" & vbNewLine
            strSQL += "ORDER BY name" & vbNewLine

            Dim cmbLcmd = getReader(cmbCn, strSQL)
            While cmbLcmd.Read
                ' Each item carries the licensee id as Valor, which the save concatenates into its
                ' SQL.
                cbxLicenciado.Items.Add(New MeuItemData(cmbLcmd("id"), cmbLcmd("name")))
            End While
            cmbLcmd.Close()

        End Using

    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click

        If (cbxLicenciado.Text & "") = "" Then
            MsgBox("Informe o licenciado.", MsgBoxStyle.Critical)
            Exit Sub
        End If


        Using cn As NpgsqlConnection = GetConnection("")
            cn.Open()

            ' Collects the distinct CNPJs already linked to any group of the selected licensee.
            strSQL = "SELECT distinct(inscription) FROM sim_grupo_loja_clientes WHERE sim_grupo_loja_id IN (SELECT id FROM sim_grupo_loja WHERE sim_licensed_id=" & CType(cbxLicenciado.SelectedItem, MeuItemData).Valor & ")"

            Using lcmd = getReader(cn, strSQL)
                While lcmd.Read
                    listaCnpjs.Add(lcmd(0))
                End While
                lcmd.Close()
            End Using

            Try
                ' Existing memberships of these groups are switched off first, so afterwards only
                ' CNPJs present in the grid are active. The SQL match is case-insensitive, unlike
                ' the dictionary check.
                For Each Grupo As String In listaGruposPlanilha
                    If listaGruposGeral.ContainsKey(Grupo) = True Then
                        strSQL = "UPDATE sim_grupo_loja_clientes set sim_active='f' WHERE sim_grupo_loja_id IN (SELECT id FROM sim_grupo_loja WHERE UPPER(sim_nome)=" & cSQLString(UCase(Grupo)) & ")"
                        Dim cmd As New NpgsqlCommand
                        cmd.Connection = cn
                        cmd.CommandText = strSQL
                        cmd.ExecuteNonQuery()
                    End If
                Next


                Dim tabela As String = ""
                For i As Integer = 0 To dtgDados.RowCount - 1
                    ' Rows whose CNPJ cell is painted red are not saved.
                    If dtgDados("cCnpj", i).Style.ForeColor <> Color.Red Then

                        Dim campo As New Dictionary(Of String, String)
                        Dim valores As New Dictionary(Of String, String)

                        tabela = "sim_grupo_loja_clientes"


                        If listaGruposGeral.ContainsKey(dtgDados("cGrupo", i).Value) Then
                            campo.Add("sim_grupo_loja_id", mCInt(listaGruposGeral.Item(dtgDados("cGrupo", i).Value)))
                            valores.Add("inscription", cSQLString(dtgDados("cCnpj", i).Value))
                            valores.Add("sim_active", "'t'")

                            ' A known CNPJ is passed with True. A new one is passed with False and
                            ' then recorded, so a later duplicate row gets True.
                            If listaCnpjs.Contains(dtgDados("cCnpj", i).Value) Then
                                SalvarSql(cn, campo, valores, tabela, True)
                            Else
                                SalvarSql(cn, campo, valores, tabela, False)
                                listaCnpjs.Add(dtgDados("cCnpj", i).Value)
                            End If

                        Else
                            ' Unknown group: with maxId 5 it is inserted as 6 and registered, so
                            ' later rows with the same name take the branch above.
                            maxId += 1

                            listaGruposGeral.Add(dtgDados("cGrupo", i).Value, maxId)

                            tabela = "sim_grupo_loja"
                            campo.Add("id", mCInt(listaGruposGeral.Item(dtgDados("cGrupo", i).Value)))
                            valores.Add("sim_licensed_id", CType(cbxLicenciado.SelectedItem, MeuItemData).Valor)
                            valores.Add("sim_nome", cSQLString(dtgDados("cGrupo", i).Value))
                            valores.Add("sim_descricao", cSQLString(dtgDados("cDescricao", i).Value))
                            ' Values are SQL literal text, which is why the boolean is already
                            ' quoted.
                            valores.Add("sim_active", "'t'")
                            SalvarSql(cn, campo, valores, tabela, False)

                            tabela = "sim_grupo_loja_clientes"
                            campo.Clear()
                            valores.Clear()


                            ' The membership points at the group id that was just inserted.
                            campo.Add("sim_grupo_loja_id", maxId)
                            valores.Add("inscription", cSQLString(dtgDados("cCnpj", i).Value))
                            valores.Add("sim_active", "'t'")

                            If listaCnpjs.Contains(dtgDados("cCnpj", i).Value) Then
                                SalvarSql(cn, campo, valores, tabela, True)
                            Else
                                SalvarSql(cn, campo, valores, tabela, False)
                                listaCnpjs.Add(dtgDados("cCnpj", i).Value)
                            End If

                        End If

                    End If
                Next
            Catch ex As Exception

            End Try

        End Using

        ' Also reached after an exception in the loop, because the catch does nothing. The group
        ' list form is then reloaded and this form closed.
        MsgBox("Concluído", MsgBoxStyle.Information)
        frmGruposLoja.carregarGruposLoja()
        Me.Close()

    End Sub

End Class
