' Shows a client's stored registration next to the matching federal registry record and its CNAE
' codes, all read-only, and lets the user choose one active classification. The caller must set
' inscription before the form loads, because every load query filters by it. Load reads the
' classifications, the client row, the registry row and the CNAE rows, in that order, on one
' connection. On save the classification is written to client, and up to three checkboxes copy
' registry values over the client's data through SalvarSql.
Imports Npgsql
Public Class frmAlteraClassificacao
    ''' <summary>
    ''' Reused as the text of each query in turn; it holds no state between methods.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Client key matched against client.inscription and against the registry's st_cnpj; it is also
    ''' shown as-is in both CNPJ/CPF boxes.
    ''' </summary>
    Public inscription As String
    Private Sub frmAlteraClassificacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtBairro.ReadOnly = True
        txtCEP.ReadOnly = True
        txtCidade.ReadOnly = True
        txtCnpjCpf.ReadOnly = True
        txtEmail.ReadOnly = True
        txtEstado.ReadOnly = True
        txtNomeFantasia.ReadOnly = True
        txtRazaoSocial.ReadOnly = True
        txtRua.ReadOnly = True
        txtTelefone.ReadOnly = True
        txtPais.ReadOnly = True

        txtBairroRF.ReadOnly = True
        txtCepRF.ReadOnly = True
        txtCidadeRF.ReadOnly = True
        txtCnpjCpfRF.ReadOnly = True
        txtEmailRF.ReadOnly = True
        txtEstadoRF.ReadOnly = True
        txtNomeFantasiaRF.ReadOnly = True
        txtRazaoSocialRF.ReadOnly = True
        txtRuaRF.ReadOnly = True
        txtTelefoneRF.ReadOnly = True
        txtPaisRF.ReadOnly = True

        ' Each reader is closed before the next getReader call, because Npgsql allows only one
        ' open reader per connection.
        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            cbxClassificacao.Items.Clear()
            ' Blank first entry whose value is the text "null", so an unclassified client shows an
            ' empty choice that saving rejects.
            cbxClassificacao.Items.Add(New MeuItemData("null", ""))
            strSQL = "SELECT id, name FROM classification WHERE active='t'"
            Using r As IDataReader = getReader(conn, strSQL)
                ' If several rows match, the last one wins; if none match, the fields stay empty
                ' and nothing is selected.
                Do While r.Read
                    cbxClassificacao.Items.Add(New MeuItemData(r("id"), r("name")))
                Loop
                r.Close()
            End Using
            strSQL = "select c.corporatename, c.tradename, c.street, c.city, c.neighborhood, c.zipcode,
            c.phone,c.email,c.country,c.state, classification_id from client c
            where c.inscription=" & cSQLString(inscription)
            Using r As IDataReader = getReader(conn, strSQL)
                Do While r.Read
                    ' Appending an empty string turns a NULL column into empty text instead of
                    ' failing on DBNull.
                    txtBairro.Text = r("neighborhood") & ""
                    txtCEP.Text = r("zipcode") & ""
                    txtCidade.Text = r("city") & ""
                    txtCnpjCpf.Text = inscription
                    txtEmail.Text = r("email") & ""
                    txtEstado.Text = r("state") & ""
                    txtNomeFantasia.Text = r("tradename") & ""
                    txtRazaoSocial.Text = r("corporatename") & ""
                    txtRua.Text = r("street") & ""
                    txtTelefone.Text = r("phone") & ""
                    txtPais.Text = r("country") & ""

                    For Each item As MeuItemData In cbxClassificacao.Items
                        ' Skips the placeholder so its "null" text is never compared with a
                        ' numeric id.
                        If item.Valor & "" <> "null" Then
                            ' Selects the item whose id equals the client's classification_id;
                            ' with no match the selection is left unset.
                            If item.Valor = mCInt(r("classification_id")) Then
                                cbxClassificacao.SelectedItem = item
                            End If
                        End If
                    Next
                Loop
                r.Close()
            End Using

            'RECEITA FEDERAL
            strSQL = "select emp.st_razao_social, est.st_nome_fantasia, est.st_bairro, est.st_cep,
            mun.st_municipio, est.st_email, est.st_uf, est.st_logradouro, est.st_numero, est.st_bairro,
            est.st_ddd1, est.st_telefone1, est.st_tipo_logradouro, pais.st_pais
            from rf_estabelecimento est
            left join rf_empresa emp
            on est.st_cnpj_base=emp.st_cnpj_base
            left join rf_municipios mun
            on mun.cd_municipio=est.cd_municipio
             left join rf_pais pais
            on est.cd_pais=pais.cd_pais
           where est.st_cnpj=" & cSQLString(inscription)
            Using r As IDataReader = getReader(conn, strSQL)
                Do While r.Read
                    txtBairroRF.Text = r("st_bairro") & ""
                    txtCepRF.Text = r("st_cep") & ""
                    txtCidadeRF.Text = r("st_municipio") & ""
                    txtCnpjCpfRF.Text = inscription
                    txtEmailRF.Text = r("st_email") & ""
                    txtEstadoRF.Text = r("st_uf") & ""
                    txtNomeFantasiaRF.Text = r("st_nome_fantasia") & ""
                    txtRazaoSocialRF.Text = r("st_razao_social") & ""
                    ' Street is the type and the name joined by a space, e.g. "RUA" and "DAS
                    ' FLORES" give "RUA DAS FLORES".
                    txtRuaRF.Text = r("st_tipo_logradouro") & " " & r("st_logradouro")
                    ' Area code and number joined by a dash; when both are NULL the box shows just
                    ' "-".
                    txtTelefoneRF.Text = r("st_ddd1") & "-" & r("st_telefone1") & ""
                    ' Country is filled only when a city came back; a city with a NULL country
                    ' shows "Brasil", while no registry row leaves the country empty.
                    If txtCidadeRF.Text & "" <> "" Then txtPaisRF.Text = If(r("st_pais") & "" <> "", r("st_pais") & "", "Brasil")
                Loop
                r.Close()
            End Using

            strSQL = "SELECT emp.cd_cnae,  ibge.st_subclasse
            FROM rf_cnae_por_empresa emp
            LEFT JOIN rf_cnae_ibge ibge
            ON ibge.cd_cnae=emp.cd_cnae
            WHERE emp.st_cnpj=" & cSQLString(inscription)
            Using r As IDataReader = getReader(conn, strSQL)
                Do While r.Read
                    ' Each CNAE row adds a grid row, then fills that last row by column index.
                    dtgCnaes.Rows.Add()
                    dtgCnaes.Item(cCodigo.Index, dtgCnaes.RowCount - 1).Value = r("cd_cnae") & ""
                    dtgCnaes.Item(cSubClasse.Index, dtgCnaes.RowCount - 1).Value = r("st_subclasse") & ""
                Loop
                r.Close()
            End Using

        End Using
        dtgCnaes.AutoResizeColumns()
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' Empty text catches the blank placeholder entry.
        If cbxClassificacao.Text & "" = "" Then
            MsgBox("Informe a classificação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The update runs only when the selected value converts to a positive id; otherwise the
        ' same warning shows.
        If mCInt(CType(cbxClassificacao.SelectedItem, MeuItemData).Valor) > 0 Then
            ' The classification is saved first and on its own, whatever the checkboxes say.
            executaSqlNonQuery("update client set classification_id=" & mCInt(CType(cbxClassificacao.SelectedItem, MeuItemData).Valor) & " where inscription=" &
                               cSQLString(inscription))
            Dim strTabelaDepara As String = "client"
            Dim dicWhere As New Dictionary(Of String, String)
            Dim dic As New Dictionary(Of String, String)
            Dim blnSalvar As Boolean = False
            dicWhere.Add("inscription", cSQLString(inscription))
            If chkAtualizarDados.Checked Then
                blnSalvar = True
                ' Values come from the registry boxes, so if no registry row was found, empty text
                ' overwrites the client's data.
                dic.Add("corporatename", cSQLString(txtRazaoSocialRF.Text))
                dic.Add("tradename", cSQLString(txtNomeFantasiaRF.Text))
                dic.Add("street", cSQLString(txtRuaRF.Text))
                dic.Add("neighborhood", cSQLString(txtBairroRF.Text))
                dic.Add("city", cSQLString(txtCidadeRF.Text))
                dic.Add("state", cSQLString(txtEstadoRF.Text))
                dic.Add("zipcode", cSQLString(txtCepRF.Text))
                dic.Add("country", cSQLString(txtPaisRF.Text))
            End If
            If chkAtualizarEmail.Checked Then
                blnSalvar = True
                dic.Add("email", cSQLString(txtEmailRF.Text))
            End If
            If chkAtualizaTelefone.Checked Then
                blnSalvar = True
                dic.Add("phone", cSQLString(txtTelefoneRF.Text))
            End If
            ' SalvarSql runs only when at least one checkbox added columns, on a new connection
            ' because the one from Load is already disposed.
            If blnSalvar Then
                Using conn = ConexaoDB.GetConnection("")
                    conn.Open()
                    SalvarSql(conn, dicWhere, dic, strTabelaDepara, True)
                End Using

            End If
            ' Shown after a classification update whether or not any registry columns were copied.
            MsgBox("Salvo com sucesso.", MsgBoxStyle.Information)
            Me.Close()

        Else
            MsgBox("Informe a classificação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
    End Sub
End Class
