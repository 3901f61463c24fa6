Imports Npgsql

''' <summary>
''' Editor of the client royalty rules in force (sim_regra_royalties_cliente, clients and rates in
''' sim_regra_clientes): pick a rule or "(Nova regra)", move the licensee's clients in and out with
''' a double click, type each rate or let frmopcoesCliente fill the empty ones, or all, with
''' txtRoyaltySugerido. frmopcoesCliente writes to the default instance. frmCadastrarRoyaltiesMktCliente
''' is this screen on the marketing tables.
''' </summary>
Public Class frmCadastrarRoyaltiesCliente
    ''' <summary>
    ''' Every SQL statement below joins these table names in when it runs, so a subclass that sets
    ''' them in its constructor sends each load, check, save and delete to its own pair of tables.
    ''' </summary>
    Protected tabelaRegra As String = "sim_regra_royalties_cliente"
    Protected tabelaClientes As String = "sim_regra_clientes"
    ''' <summary>
    ''' Passed to frmopcoesCliente.tipo in btnOpcoes_Click.
    ''' </summary>
    Protected tipoOpcoes As String = "ROY"
    ' A rule awaiting approval keeps the id of the rule in force it replaces, so a new rule takes an id above both tables.
    Protected sqlUltimoId As String = "SELECT GREATEST(MAX(id), (SELECT MAX(id) FROM sim_regra_royalties_cliente_temp)) FROM sim_regra_royalties_cliente"
    ''' <summary>
    ''' Id of the rule on screen; 0 is the "(Nova regra)" item, not yet stored. After a save it
    ''' holds the id just written, so carregarRegras selects that rule again; a delete sets it back
    ''' to 0.
    ''' </summary>
    Private regraID As Integer

    ''' <summary>
    ''' The licensee combo is filled before carregarRegras, because loading a rule finds its
    ''' licensee among these items; with an empty combo no licensee would be selected.
    ''' </summary>
    Private Sub frmCadastrarRoyaltiesCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT id, name FROM licensed ORDER BY name")
                While dr.Read
                    ' The item's value is the licensee id, and its text is the id and the name
                    ' joined by "-".
                    cbxLicenciado.Items.Add(New MeuItemData(mCInt(dr("id")), dr("id") & "-" & dr("name")))
                End While
            End Using
        End Using
        ' regraID is 0 here, so the "(Nova regra)" item is selected and the form opens blank.
        carregarRegras()
    End Sub

    ''' <summary>Fills the rule picker and selects regraID in it, which loads that rule.</summary>
    Private Sub carregarRegras()
        cbxRegra.Items.Clear()
        ' This item is added after every Clear, so the First call below always finds a match when
        ' regraID is 0.
        cbxRegra.Items.Add(New MeuItemData(0, "(Nova regra)"))
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' With the LEFT JOIN, a rule whose licensee has no licensed row is still listed, with
            ' empty parentheses.
            Using dr As IDataReader = getReader(conn, "SELECT r.id, r.sim_nome, lic.name FROM " & tabelaRegra & " r LEFT JOIN licensed lic ON lic.id = r.sim_licensed_id ORDER BY r.sim_nome, r.id")
                While dr.Read
                    cbxRegra.Items.Add(New MeuItemData(mCInt(dr("id")), dr("id") & " - " & dr("sim_nome") & " (" & dr("name") & ")"))
                End While
            End Using
        End Using
        ' First needs regraID among the items: 0 always is, and after a save regraID is the id
        ' just stored. Selecting it raises SelectedIndexChanged, which loads the rule.
        cbxRegra.SelectedItem = cbxRegra.Items.Cast(Of MeuItemData).First(Function(i) i.Valor = regraID)
    End Sub

    Private Sub cbxRegra_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxRegra.SelectedIndexChanged
        ' With no item selected there is no rule to load.
        If cbxRegra.SelectedItem Is Nothing Then Exit Sub
        regraID = cbxRegra.SelectedItem.Valor
        lblId.Text = regraID
        ' The fields are reset first, so id 0, which matches no row, shows a blank form dated
        ' today, while a stored rule overwrites them.
        txtNome.Text = ""
        cbxLicenciado.SelectedIndex = -1
        dtpInicial.Value = Today
        dtpFinal.Value = Today
        dtgRegraClientes.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("SELECT sim_nome, sim_licensed_id, sim_data_validade_inicial, sim_data_validade_final FROM " & tabelaRegra & " WHERE id = @id", conn)
                cmd.Parameters.AddWithValue("@id", regraID)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    If dr.Read Then
                        txtNome.Text = dr("sim_nome") & ""
                        ' If no item carries the stored licensee id, the combo stays with no
                        ' selection.
                        cbxLicenciado.SelectedItem = cbxLicenciado.Items.Cast(Of MeuItemData).FirstOrDefault(Function(i) i.Valor = mCInt(dr("sim_licensed_id")))
                        ' A null date leaves today's date in the picker.
                        If Not IsDBNull(dr("sim_data_validade_inicial")) Then dtpInicial.Value = dr("sim_data_validade_inicial")
                        If Not IsDBNull(dr("sim_data_validade_final")) Then dtpFinal.Value = dr("sim_data_validade_final")
                    End If
                End Using
            End Using
            ' The LEFT JOIN keeps a rule client whose integrationid matches no client; its name
            ' shows empty.
            Using cmd As New NpgsqlCommand("SELECT r.sim_client_id, r.sim_client_integrationid, c.tradename, r.sim_royalties FROM " & tabelaClientes & " r " &
                                           "LEFT JOIN client c ON c.integrationid = r.sim_client_integrationid WHERE r.sim_regra_id = @id ORDER BY c.tradename", conn)
                cmd.Parameters.AddWithValue("@id", regraID)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' Stored rates enter the grid as decimals. A client added by double click
                        ' gets "" instead, which the save refuses.
                        dtgRegraClientes.Rows.Add(dr("sim_client_id"), dr("sim_client_integrationid") & "", dr("tradename") & "", mCDec(dr("sim_royalties")))
                    End While
                End Using
            End Using
        End Using
        ' A stored rule keeps its licensee, whose clients it holds.
        cbxLicenciado.Enabled = (regraID = 0)
        ' This runs after the rule's clients are in dtgRegraClientes, because carregarClientes
        ' leaves those clients out of the available list.
        carregarClientes()
    End Sub

    ''' <summary>The licensee's active clients that match txtCliente and are not in the rule yet.</summary>
    Private Sub carregarClientes()
        dtgClientes.Rows.Clear()
        If cbxLicenciado.SelectedItem Is Nothing Then Exit Sub
        ' Null integrationids become "", as the COALESCE does on the server. So once the rule
        ' holds a client with no integrationid, every such client is hidden. With an empty rule
        ' the array is empty, "<> ALL" is true, and every matching client is listed.
        Dim naRegra As String() = dtgRegraClientes.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("integrationid").Value & "")).ToArray()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection(""),
              cmd As New NpgsqlCommand("SELECT id, integrationid, tradename FROM client WHERE licensed_id = @licenciado AND active " &
                                       "AND COALESCE(integrationid, '') <> ALL(@naRegra) AND (tradename ILIKE @cliente OR inscription ILIKE @cliente) ORDER BY tradename", conn)
            conn.Open()
            cmd.Parameters.AddWithValue("@licenciado", CInt(cbxLicenciado.SelectedItem.Valor))
            cmd.Parameters.AddWithValue("@naRegra", naRegra)
            ' The filter is wrapped in %, so any part of a trade name or inscription matches, with
            ' no regard to case. An empty filter gives "%%", which matches every non-null value.
            cmd.Parameters.AddWithValue("@cliente", "%" & txtCliente.Text.Trim & "%")
            Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                While dr.Read
                    dtgClientes.Rows.Add(dr("id"), dr("integrationid") & "", dr("tradename") & "")
                End While
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The available list is rebuilt both when the licensee changes and when the filter button is
    ''' clicked.
    ''' </summary>
    Private Sub cbxLicenciado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxLicenciado.SelectedIndexChanged, btnFiltrar.Click
        carregarClientes()
    End Sub

    ''' <summary>A client enters the rule with an empty rate ("", which frmopcoesCliente fills).</summary>
    Private Sub dtgClientes_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgClientes.CellDoubleClick
        ' Double-clicking the header row gives RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        dtgRegraClientes.Rows.Add(dtgClientes("cliId", e.RowIndex).Value, dtgClientes("cliIntegrationid", e.RowIndex).Value, dtgClientes("cliNome", e.RowIndex).Value, "")
        ' The client leaves the available grid, so it can't be added twice.
        dtgClientes.Rows.RemoveAt(e.RowIndex)
    End Sub

    ''' <summary>Double-clicking a client outside its rate cell takes it out of the rule.</summary>
    Private Sub dtgRegraClientes_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgRegraClientes.CellDoubleClick
        ' The rate cell is excluded, so a double click there edits the rate instead of removing
        ' the client.
        If e.RowIndex < 0 OrElse e.ColumnIndex = dtgRegraClientes.Columns("royalties").Index Then Exit Sub
        dtgRegraClientes.Rows.RemoveAt(e.RowIndex)
        ' Reloading puts the removed client back among the available ones, if it is active and
        ' matches the filter.
        carregarClientes()
    End Sub

    Private Sub btnOpcoes_Click(sender As Object, e As EventArgs) Handles btnOpcoes.Click
        Dim frm As New frmopcoesCliente
        frm.tipo = tipoOpcoes
        ' The dialog is modal, so its changes are done before this screen goes on.
        frm.ShowDialog()
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' Commits a rate still being typed, so the checks and inserts below see it.
        dtgRegraClientes.EndEdit()
        If txtNome.Text.Trim = "" Then
            MsgBox("Informe o nome da regra.", vbOKOnly, Title:="Impossível salvar")
            Exit Sub
        End If
        If cbxLicenciado.SelectedItem Is Nothing Then
            MsgBox("Informe o licenciado da regra.", vbOKOnly, Title:="Impossível salvar")
            Exit Sub
        End If
        ' Only dates are compared, so the same start and end day is allowed.
        If dtpFinal.Value.Date < dtpInicial.Value.Date Then
            MsgBox("A data final não pode ser menor que a data inicial.", vbOKOnly, Title:="Impossível salvar")
            Exit Sub
        End If
        For Each row As DataGridViewRow In dtgRegraClientes.Rows
            ' Only an empty cell is refused here; the rate is turned into a number by mCDec when
            ' it is inserted.
            If row.Cells("royalties").Value & "" = "" Then
                MsgBox("Informe os percentuais de royalties de todos os clientes.", vbCritical, Title:="Impossível salvar")
                Exit Sub
            End If
        Next
        Dim licenciado As Integer = cbxLicenciado.SelectedItem.Valor
        ' The rule's integrationids are sent as one array, to be matched with ANY(@clientes).
        Dim clientes As String() = dtgRegraClientes.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("integrationid").Value & "")).ToArray()

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Another rule with the same name, ignoring case and outer spaces, counts only if it
            ' is still valid on or after this start date. A rule with that name that ended the day
            ' before does not block the save.
            Using cmd As New NpgsqlCommand("SELECT COUNT(*) FROM " & tabelaRegra & " WHERE id <> @id AND UPPER(TRIM(sim_nome)) = UPPER(TRIM(@nome)) AND sim_data_validade_final >= @inicial", conn)
                cmd.Parameters.AddWithValue("@id", regraID)
                cmd.Parameters.AddWithValue("@nome", txtNome.Text)
                cmd.Parameters.AddWithValue("@inicial", dtpInicial.Value.Date)
                If CLng(cmd.ExecuteScalar()) > 0 Then
                    MsgBox("Esta regra ja existe no sistema.", vbOKOnly, Title:="Impossível salvar")
                    Exit Sub
                End If
            End Using

            ' A client may be in only one rule of the licensee at a time: any other rule whose validity touches this one's blocks the save.
            Dim msgErro As String = ""
            ' Two periods overlap when each starts on or before the other ends. For example, days
            ' 1–31 against days 31–59: 1 ≤ 59 and 31 ≥ 31, so they meet on day 31 and this is a
            ' conflict.
            Using cmd As New NpgsqlCommand("SELECT r.sim_nome, c.tradename FROM " & tabelaRegra & " r JOIN " & tabelaClientes & " rc ON rc.sim_regra_id = r.id " &
                                           "LEFT JOIN client c ON c.integrationid = rc.sim_client_integrationid " &
                                           "WHERE r.id <> @id AND r.sim_licensed_id = @licenciado AND rc.sim_client_integrationid = ANY(@clientes) " &
                                           "AND r.sim_data_validade_inicial <= @final AND r.sim_data_validade_final >= @inicial", conn)
                cmd.Parameters.AddWithValue("@id", regraID)
                cmd.Parameters.AddWithValue("@licenciado", licenciado)
                cmd.Parameters.AddWithValue("@clientes", clientes)
                cmd.Parameters.AddWithValue("@inicial", dtpInicial.Value.Date)
                cmd.Parameters.AddWithValue("@final", dtpFinal.Value.Date)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' One line for each rule and client pair, so a client found in two rules
                        ' is listed twice.
                        msgErro &= "Regra: " & dr("sim_nome") & "  Cliente: " & dr("tradename") & vbCrLf
                    End While
                End Using
            End Using
            If msgErro <> "" Then
                MsgBox("Os seguintes clientes já estão ativos em outra regra: " & vbCrLf & vbCrLf & msgErro, vbCritical, Title:="Erro")
                Exit Sub
            End If

            ' The header, the delete of the client rows and their reinsertion commit together. If
            ' any step fails before Commit, disposing the transaction rolls it all back.
            Using tr As NpgsqlTransaction = conn.BeginTransaction()
                Dim sql As String = "UPDATE " & tabelaRegra & " SET sim_nome = @nome, sim_licensed_id = @licenciado, sim_data_validade_inicial = @inicial, sim_data_validade_final = @final WHERE id = @id"
                If regraID = 0 Then
                    Using cmd As New NpgsqlCommand(sqlUltimoId, conn, tr)
                        ' The next id is one above the highest, read inside the transaction. For
                        ' example, 41 in the rule table and 45 in the awaiting table give 46.
                        regraID = mCInt(cmd.ExecuteScalar()) + 1
                    End Using
                    ' A stored rule keeps the UPDATE; a new one is inserted with the id just
                    ' taken.
                    sql = "INSERT INTO " & tabelaRegra & " (id, sim_nome, sim_licensed_id, sim_data_validade_inicial, sim_data_validade_final) VALUES (@id, @nome, @licenciado, @inicial, @final)"
                End If
                Using cmd As New NpgsqlCommand(sql, conn, tr)
                    cmd.Parameters.AddWithValue("@id", regraID)
                    ' The name is stored trimmed, matching the TRIM used in the duplicate check.
                    cmd.Parameters.AddWithValue("@nome", txtNome.Text.Trim)
                    cmd.Parameters.AddWithValue("@licenciado", licenciado)
                    cmd.Parameters.AddWithValue("@inicial", dtpInicial.Value.Date)
                    cmd.Parameters.AddWithValue("@final", dtpFinal.Value.Date)
                    cmd.ExecuteNonQuery()
                End Using
                ' The rule's clients are replaced as a whole: removed clients disappear and each
                ' grid row is written with its current rate.
                Using cmd As New NpgsqlCommand("DELETE FROM " & tabelaClientes & " WHERE sim_regra_id = @id", conn, tr)
                    cmd.Parameters.AddWithValue("@id", regraID)
                    cmd.ExecuteNonQuery()
                End Using
                For Each row As DataGridViewRow In dtgRegraClientes.Rows
                    Using cmd As New NpgsqlCommand("INSERT INTO " & tabelaClientes & " (sim_regra_id, sim_client_id, sim_client_integrationid, sim_royalties) VALUES (@id, @cliente, @integrationid, @royalties)", conn, tr)
                        cmd.Parameters.AddWithValue("@id", regraID)
                        cmd.Parameters.AddWithValue("@cliente", mCInt(row.Cells("id").Value))
                        cmd.Parameters.AddWithValue("@integrationid", row.Cells("integrationid").Value & "")
                        cmd.Parameters.AddWithValue("@royalties", mCDec(row.Cells("royalties").Value))
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                tr.Commit()
            End Using
        End Using
        MsgBox("Regra cadastrada com sucesso.", vbInformation, Title:="Sucesso")
        ' The list is refreshed so a new or renamed rule shows, and regraID is selected again,
        ' which reloads the rule from the tables.
        carregarRegras()
    End Sub

    Private Sub btnExcluir_Click(sender As Object, e As EventArgs) Handles btnExcluir.Click
        ' A rule not yet stored has nothing to delete.
        If regraID = 0 Then Exit Sub
        If MsgBox("Confirma exclusão da regra?", vbYesNo, Title:="Confirmação") <> MsgBoxResult.Yes Then Exit Sub
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Both deletes go in one command, with the client rows removed before their rule.
            Using cmd As New NpgsqlCommand("DELETE FROM " & tabelaClientes & " WHERE sim_regra_id = @id; DELETE FROM " & tabelaRegra & " WHERE id = @id", conn)
                cmd.Parameters.AddWithValue("@id", regraID)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' After the delete the form returns to "(Nova regra)".
        regraID = 0
        carregarRegras()
    End Sub
End Class
