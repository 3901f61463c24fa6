' Loads a price table and its items from PostgreSQL into this form's controls and grid, and saves
' the table back. Load reads the licensee list first, then the header row for tabelaID, then that
' table's items. The items go into the shared frmItensPendentesTabelaPreco.arItensNovos collection
' before being copied into dtgDados. The existe flag is set only when the header row is found; it
' locks the name, licensee and grid, and in btnSalvar it decides whether the header is saved as an
' existing row and whether items are written at all. Closing the form calls back into
' frmItensPendentesTabelaPreco.
Imports Npgsql

Public Class frmCadastrarTabelaPreco
    Public arNovos As ArrayList
    ''' <summary>
    ''' True only after Load finds a header row for tabelaID; both the read-only state and the save
    ''' path depend on it.
    ''' </summary>
    Dim existe As Boolean = False
    ''' <summary>
    ''' Must be set before the form loads, because Load and the duplicate-name check build their
    ''' queries from it; an id with no matching row leaves the form in new-table mode.
    ''' </summary>
    Public tabelaID As Integer
    ''' <summary>
    ''' Shared query buffer that each step rebuilds from scratch before running it.
    ''' </summary>
    Dim strSQL As String
    Public usarConexao As String

    Private Sub frmCadastrarTabelaPreco_Load(sender As Object, e As EventArgs) Handles Me.Load
        Using ConDB As NpgsqlConnection = ConexaoDB.GetConnection("")
            ConDB.Open()
            ' Each combo entry is stored as "id-name", such as "12-Alpha". The rest of the form
            ' splits the text on "-" and takes part 0 to get the id back, giving 12 here.
            strSQL = "SELECT  id, name " + vbNewLine
            strSQL &= "FROM licensed" + vbNewLine
            strSQL &= "ORDER BY name" + vbNewLine
            Dim dr As IDataReader = getReader(ConDB, strSQL)
            While dr.Read()
                Me.cbxLicenciado.Items.Add(dr("id") & "-" & dr("name"))
            End While
            dr.Close()
            ' Default for a new table; a stored value replaces it below if the header row exists.
            chkAtivo.Checked = True

            dtgDados.AllowUserToAddRows = False
            existe = False
            ' If no row matches, every field keeps its default and existe stays False.
            strSQL = "SELECT sim_nome, sim_descricao, sim_data_inicial, sim_data_final, sim_active, licensed_id FROM sim_tabela_preco WHERE id=" + tabelaID.ToString
            Using dr2 As NpgsqlDataReader = getReader(ConDB, strSQL)
                While dr2.Read()
                    txtNome.Text = dr2("sim_nome") & ""
                    txtDescricao.Text = dr2("sim_descricao") & ""
                    txtDataValidadeInicial.Value = dr2("sim_data_inicial") & ""
                    txtDataValidadeFinal.Value = dr2("sim_data_final") & ""
                    chkAtivo.Checked = setaCheckBox(dr2("sim_active") & "")
                    txtNome.ReadOnly = True
                    cbxLicenciado.Enabled = False
                    existe = True
                    dtgDados.ReadOnly = True
                    ' Selects the combo entry whose id prefix equals the stored licensed_id. If no
                    ' entry matches, the selection is left unchanged.
                    For i = 0 To cbxLicenciado.Items.Count - 1 Step 1
                        If Ultis.mCInt(Split(cbxLicenciado.Items(i), "-")(0)) = Ultis.mCInt(dr2("licensed_id")) Then
                            cbxLicenciado.SelectedIndex = i
                        End If
                    Next
                End While
            End Using
            ' Clears items left from an earlier opening so they don't mix with this table's items.
            frmItensPendentesTabelaPreco.arItensNovos.Clear()
            strSQL = "SELECT item.id, item.sim_product_integrationid, pro.ean, pro.reference, pro.name, item.sim_preco,  item.sim_preco_7, item.sim_preco_12, item.sim_preco_17, item.sim_preco_distribuidor, item.sim_preco_franquia, item.sim_preco_ecom " + vbNewLine
            ' The LEFT JOIN keeps items whose product row is missing; their ean, name and
            ' reference then come back null and become "" through the & "" concatenation.
            strSQL &= "FROM sim_tabela_preco_itens item LEFT JOIN product pro" + vbNewLine
            strSQL &= "ON item.sim_product_integrationid=pro.integrationid" + vbNewLine
            strSQL &= "WHERE sim_tabela_id=" & tabelaID & vbNewLine
            dr = getReader(ConDB, strSQL)
            Dim ctItem As Integer = 0
            ' A new instance is created after each Add, so every stored entry references its own
            ' object instead of all pointing at the last row read.
            Dim itemNew As New ItemTabelaPreco
            While dr.Read()
                itemNew.id = dr("id")
                itemNew.integrationid = dr("sim_product_integrationid") & ""
                itemNew.ean = dr("ean") & ""
                itemNew.nome = dr("name") & ""
                itemNew.referencia = dr("reference") & ""
                itemNew.preco = Ultis.mCDec(dr("sim_preco"))
                itemNew.preco7 = Ultis.mCDec(dr("sim_preco_7"))
                itemNew.preco12 = Ultis.mCDec(dr("sim_preco_12"))
                itemNew.preco17 = Ultis.mCDec(dr("sim_preco_17"))
                itemNew.precoDistribuidor = Ultis.mCDec(dr("sim_preco_distribuidor"))
                itemNew.precoFranquia = Ultis.mCDec(dr("sim_preco_franquia"))
                itemNew.precoEcom = Ultis.mCDec(dr("sim_preco_ecom"))
                ctItem += 1
                ' Keys are a 1-based running count, so three items get keys 1, 2 and 3.
                frmItensPendentesTabelaPreco.arItensNovos.Add(ctItem, itemNew)
                itemNew = New ItemTabelaPreco
            End While
            dr.Close()
            ' Each row is written at index RowCount - 1. That is the new row only because
            ' AllowUserToAddRows was turned off, which removes the blank placeholder row at the
            ' end of the grid.
            For Each it As ItemTabelaPreco In frmItensPendentesTabelaPreco.arItensNovos.Values
                dtgDados.Rows.Add()
                dtgDados.Item("id", dtgDados.RowCount - 1).Value = it.id
                dtgDados.Item("integrationid", dtgDados.RowCount - 1).Value = it.integrationid
                dtgDados.Item("ean", dtgDados.RowCount - 1).Value = it.ean
                dtgDados.Item("referencia", dtgDados.RowCount - 1).Value = it.referencia
                dtgDados.Item("nome", dtgDados.RowCount - 1).Value = it.nome
                dtgDados.Item("preco", dtgDados.RowCount - 1).Value = it.preco
                dtgDados.Item("preco12", dtgDados.RowCount - 1).Value = it.preco12
                dtgDados.Item("preco7", dtgDados.RowCount - 1).Value = it.preco7
                dtgDados.Item("preco17", dtgDados.RowCount - 1).Value = it.preco17
                dtgDados.Item("precoFranquia", dtgDados.RowCount - 1).Value = it.precoFranquia
                dtgDados.Item("precoDistribuidor", dtgDados.RowCount - 1).Value = it.precoDistribuidor
                dtgDados.Item("precoEcom", dtgDados.RowCount - 1).Value = it.precoEcom
                ' Runs once per item, so the licensee text is copied from the pending-items form
                ' only when the table has at least one item.
                cbxLicenciado.Text = frmItensPendentesTabelaPreco.cbxLicenciado.Text
            Next
        End Using
        dtgDados.AutoResizeColumns()
    End Sub

    Private Sub frmCadastrarTabelaPreco_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape assumes the form is hosted inside a TabPage of frmMenu.tbcGuias; it removes
            ' that page and then closes the form. Enter is turned into Tab to move focus.
            Dim tb = CType(Me.Parent, TabPage)
            frmMenu.tbcGuias.TabPages.Remove(tb)
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' Checks run in order; the first failure shows its message and stops before any connection
        ' is opened.
        If txtNome.Text = "" Then
            MsgBox("Informe o nome da tabela.", vbCritical, "Erro") : Exit Sub
        End If
        If txtDescricao.Text = "" Then
            MsgBox("Informe a descrição da tabela.", vbCritical, "Erro") : Exit Sub
        End If
        If cbxLicenciado.Text = "" Then
            MsgBox("Informe o licenciado da tabela.", vbCritical, "Erro") : Exit Sub
        End If
        Using sqlCon As NpgsqlConnection = ConexaoDB.GetConnection("")
            sqlCon.Open()
            Dim pode As Boolean = True
            ' Counts other tables (id differs) with the same licensee whose name matches after
            ' trimming and upper-casing, so " tabela a " conflicts with "TABELA A".
            strSQL = "SELECT COUNT(id) FROM sim_tabela_preco where id<>" & tabelaID & " AND licensed_id=" & cSQLNumber(Split(cbxLicenciado.Text, "-")(0)) & " AND UPPER(Trim(sim_nome)) = " & cSQLString(UCase(Trim(txtNome.Text)))
            Dim dr As IDataReader = getReader(sqlCon, strSQL)
            While dr.Read
                If CInt(dr(0)) > 0 Then pode = False
            End While
            dr.Close()
            If pode = False Then
                MsgBox("Esta tabela já está cadastrada no sistema.", vbExclamation, "Impossível salvar")
                Exit Sub
            End If
            Dim desc As String = ""
            ' Only an active table is checked: each grid item goes to validaItemTabelaPreco, and a
            ' non-empty result names the table where that item is already active. The first
            ' conflict aborts the save before anything is written.
            If chkAtivo.Checked = True Then
                For i As Integer = 0 To dtgDados.RowCount - 1 Step 1
                    desc = validaItemTabelaPreco(sqlCon, tabelaID, dtgDados.Item("integrationid", i).Value & "")
                    If desc <> "" Then
                        MsgBox("O item " & dtgDados.Item("nome", i).Value & " já está ativo na tabela " & desc, vbCritical, "Erro") : Exit Sub
                    End If
                Next
            End If
            Dim tabela As String = "sim_tabela_preco"
            Dim parametros As New Dictionary(Of String, String)
            Dim valores As New Dictionary(Of String, String)
            ' The row key is taken from lblId.Text, not from tabelaID.
            parametros.Add("id", Ultis.mCInt(lblId.Text))
            ' The name is stored upper-case, matching the upper-case comparison in the duplicate
            ' check above.
            valores.Add("sim_nome", cSQLString(UCase(txtNome.Text)))
            valores.Add("sim_descricao", cSQLString(txtDescricao.Text))
            valores.Add("sim_data_inicial", cDateSQL(txtDataValidadeInicial.Value))
            valores.Add("sim_data_final", cDateSQL(txtDataValidadeFinal.Value))
            valores.Add("licensed_id", cSQLNumber(Split(cbxLicenciado.Text, "-")(0)))
            valores.Add("sim_active", getCheckSQLValue(chkAtivo.Checked))
            ' existe is passed as the last argument, and an empty return string is treated as
            ' success.
            Dim retorno As String = SalvarSql(sqlCon, parametros, valores, tabela, existe)
            If retorno <> "" Then
                MsgBox("Erro ao salvar tabela." & vbNewLine & vbNewLine & retorno, vbCritical, "Erro")
                Exit Sub
            End If
            ' Items are written only for a table that was not found at load time; for an existing
            ' table only the header is saved, since its grid was made read-only.
            If existe = False Then
                For i As Integer = 0 To dtgDados.RowCount - 1
                    ' When validaRevisaoTabelaPrecoAud returns more than 1, the current stored
                    ' item row is copied into the audit table under that revision number before
                    ' the item is saved again.
                    Dim revisaoNumber As Integer = validaRevisaoTabelaPrecoAud(sqlCon, Ultis.mCInt(lblId.Text), dtgDados.Item("integrationid", i).Value & "")
                    If revisaoNumber > 1 Then
                        strSQL = "INSERT INTO sim_tabela_preco_itens_aud (sim_tabela_id, sim_product_integrationid, sim_product_id, rev, sim_preco, sim_preco_7, sim_preco_12, sim_preco_17, sim_preco_distribuidor, sim_preco_franquia, sim_preco_ecom, sim_active, sim_usuario_id)" & vbNewLine
                        strSQL &= "SELECT sim_tabela_id, sim_product_integrationid, sim_product_id, " & revisaoNumber & ", sim_preco, sim_preco_7, sim_preco_12, sim_preco_17, sim_preco_distribuidor, sim_preco_franquia, sim_preco_ecom, sim_active, sim_usuario_id" + vbNewLine
                        strSQL &= "FROM sim_tabela_preco_itens" & vbNewLine
                        strSQL &= "WHERE sim_tabela_id=" & Ultis.mCInt(lblId.Text) & vbNewLine
                        strSQL &= "AND sim_product_integrationid=" & cSQLString(dtgDados.Item("integrationid", i).Value) & vbNewLine
                        Dim comando As New NpgsqlCommand
                        comando.Connection = sqlCon
                        comando.CommandText = strSQL
                        ' A failure here stops the loop. The header and any earlier items stay
                        ' saved, because no transaction is opened in this method.
                        Try
                            comando.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox("Erro ao salvar item." & ex.Message, vbCritical, "Erro") : Exit Sub
                        End Try
                    End If
                    parametros.Clear()
                    valores.Clear()
                    tabela = "sim_tabela_preco_itens"
                    parametros.Add("id", cSQLNumber(dtgDados.Item("id", i).Value))
                    valores.Add("sim_tabela_id", Ultis.mCInt(lblId.Text))
                    valores.Add("sim_product_integrationid", cSQLString(dtgDados.Item("integrationid", i).Value))
                    valores.Add("sim_product_id", cSQLNumber(dtgDados.Item("id", i).Value))
                    valores.Add("sim_preco", cSQLNumber(dtgDados.Item("preco", i).Value))
                    valores.Add("sim_preco_7", cSQLNumber(dtgDados.Item("preco7", i).Value))
                    valores.Add("sim_preco_12", cSQLNumber(dtgDados.Item("preco12", i).Value))
                    valores.Add("sim_preco_17", cSQLNumber(dtgDados.Item("preco17", i).Value))
                    valores.Add("sim_preco_distribuidor", cSQLNumber(dtgDados.Item("precoDistribuidor", i).Value))
                    valores.Add("sim_preco_franquia", cSQLNumber(dtgDados.Item("precoFranquia", i).Value))
                    valores.Add("sim_preco_ecom", cSQLNumber(dtgDados.Item("precoEcom", i).Value))
                    ' Every item saved here is marked active and stamped with the logged-in user's
                    ' id from frmMenu.
                    valores.Add("sim_active", "'True'")
                    valores.Add("sim_usuario_id", frmMenu.usuarioLogadoID)
                    ' The first attempt passes False. If the error text contains "duplicar" or
                    ' "duplicate", the save is retried with True, the same flag value the header
                    ' save uses when the table exists.
                    retorno = SalvarSql(sqlCon, parametros, valores, tabela, False)
                    If retorno.ToLower.Contains("duplicar") Or retorno.ToLower.Contains("duplicate") Then
                        retorno = ""
                        retorno = SalvarSql(sqlCon, parametros, valores, tabela, True)
                    End If
                    If retorno <> "" Then
                        MsgBox("Erro ao salvar item." & vbNewLine & vbNewLine & retorno, vbCritical, "Erro") : Exit Sub
                    End If
                    ' After each item is saved, its rows in sim_tabela_preco_temp are deleted by
                    ' integration id; the result of excluirSql is not checked.
                    tabela = "sim_tabela_preco_temp"
                    parametros.Clear()
                    parametros.Add("sim_product_integrationid", cSQLString(dtgDados.Item("integrationid", i).Value))
                    retorno = excluirSql(sqlCon, parametros, tabela)
                Next
            End If
        End Using
        ' Reached only when no earlier step exited, so any failure leaves the form open with its
        ' data.
        MsgBox("Tabela cadastrada com sucesso.", vbInformation, "Sucesso")
        Me.Close()
    End Sub

    Private Sub frmCadastrarTabelaPreco_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Runs the pending-items form's licensee handler so it refreshes after this form
            ' closes; any exception is swallowed so closing still goes ahead.
            frmItensPendentesTabelaPreco.cbxLicenciado_SelectedValueChanged(sender, e)
        Catch ex As Exception

        End Try

    End Sub

End Class
