' Provides a Windows form for creating or editing a temporary royalty rule that links one
' licensee, a validity period and a set of clients with their royalty percentages. On load, the
' form fills the licensee and classification combos and then reads the rule named by regraID
' together with its client rows. A candidate client grid is filtered by the chosen licensee and
' the filter boxes, and double-clicks move clients between that grid and the rule grid. Saving
' first checks the rule against the existing permanent rules, then opens a pending approval item,
' then writes the rule and its clients to the temporary tables. regraID must be set before the
' form loads, because every load, save and delete keys on it.
Imports Npgsql

Public Class frmCadastrarRoyaltiesClienteTemp
    ''' <summary>
    ''' Shared buffer for the SQL text of each query; every method overwrites it before running a
    ''' query.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Id of the rule being edited, set by the opening code; it is shown in lblId and used as the
    ''' key in every temp-table read, write and delete.
    ''' </summary>
    Public regraID As Integer
    ''' <summary>
    ''' True once carregarDadosRegra finds a stored row for regraID; it decides whether
    ''' registrationdate is written and which flag the rule save passes to SalvarSql.
    ''' </summary>
    Dim existe As Boolean
    ''' <summary>
    ''' Percentage read from the licensed table when the licensee combo loses focus.
    ''' </summary>
    Dim royaltyLicenciado As Double = 0
    Private Sub frmCadastrarRoyaltiesCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        existe = False
        ' Licensee items are stored as "id-name", and the id is later recovered by splitting on
        ' "-" and taking the first piece, e.g. "12-Acme" gives 12.
        cbxLicenciado.Items.Clear()
        dtgRegraClientes.AllowUserToAddRows = False
        dtgClientes.AllowUserToAddRows = False
        ' The filter group stays disabled until a licensee is known, either from a stored rule or
        ' from leaving the licensee combo.
        gbxFiltrar.Enabled = False
        Using nConn = ConexaoDB.GetConnection("")
            nConn.Open()

            Dim ddT As IDataReader
            strSQL = "SELECT  id, name " + vbCrLf
            strSQL += "FROM licensed" + vbCrLf
            strSQL += "ORDER BY name" + vbCrLf
            Dim nT As NpgsqlConnection = nConn
            ddT = GalrovioMod.getReader(nT, strSQL)

            While ddT.Read()
                cbxLicenciado.Items.Add(ddT("id") & "-" & ddT("name"))
            End While
            ddT.Close()

            strSQL = "SELECT  id, name " + vbCrLf
            strSQL += "FROM classification" + vbCrLf
            strSQL += "ORDER BY name" + vbCrLf
            nT = nConn
            ddT = GalrovioMod.getReader(nT, strSQL)
            While ddT.Read()
                cbxClassificacao.Items.Add(ddT("id") & "-" & ddT("name"))
            End While
            ddT.Close()

        End Using

        ' Both dates default to tomorrow, because the save rejects an initial or final date on or
        ' before today.
        txtDataValidadeInicial.Text = Today().AddDays(1)
        txtDataValidadeFinal.Text = Today().AddDays(1)
        ' Runs after the combos are filled so the stored licensee id can be matched to a combo
        ' item.
        carregarDadosRegra()
    End Sub

    ''' <summary>
    ''' Escape closes the form, and Enter is turned into Tab to move to the next field.
    ''' </summary>
    Private Sub frmCadastrarRoyaltiesCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' Loads the header and client rows of rule regraID from the temp tables, then rebuilds the
    ''' filter lists and the candidate client grid. If no header row exists, the fields keep their
    ''' defaults and existe stays False.
    ''' </summary>
    Public Sub carregarDadosRegra()
        lblId.Text = regraID

        Dim licensedId As Integer = 0
        strSQL = "SELECT  sim_nome, sim_descricao, sim_licensed_id, sim_data_validade_inicial, sim_data_validade_final" + vbCrLf
        strSQL += "FROM sim_regra_royalties_cliente_temp" + vbCrLf
        strSQL += "WHERE id=" & regraID & vbCrLf
        Using nConn = ConexaoDB.GetConnection("")
            nConn.Open()
            Dim dd As IDataReader
            Dim n As NpgsqlConnection = nConn
            dd = GalrovioMod.getReader(n, strSQL)
            ' A found row marks the rule as existing and locks the name and licensee, so an
            ' existing rule cannot be renamed or moved to another licensee here.
            Do While dd.Read
                txtNome.Text = "" & dd("sim_nome")
                txtDescricao.Text = "" & dd("sim_descricao")
                licensedId = Ultis.mCInt(dd("sim_licensed_id"))
                txtDataValidadeInicial.Text = "" & dd("sim_data_validade_inicial")
                txtDataValidadeFinal.Text = "" & dd("sim_data_validade_final")
                gbxFiltrar.Enabled = True
                existe = True
                txtNome.Enabled = False
                cbxLicenciado.Enabled = False
            Loop
            dd.Close()

            ' Selects the combo item whose leading id matches the stored licensee. When several
            ' items match, the last one wins, and when none match the selection is left unchanged.
            For i As Integer = 0 To cbxLicenciado.Items.Count - 1
                If Ultis.mCInt(Split(cbxLicenciado.Items(i), "-")(0)) = licensedId Then
                    cbxLicenciado.SelectedIndex = i
                End If
            Next

            dtgRegraClientes.Rows.Clear()
            ' The LEFT JOIN keeps rule clients that have no matching client record; their Nome
            ' cell is then empty.
            strSQL = "SELECT regra.sim_client_id, regra.sim_client_integrationid, cliente.tradename, regra.sim_royalties, regra.sim_active FROM sim_regra_clientes_temp regra LEFT JOIN client cliente ON regra.sim_client_integrationid=cliente.integrationid WHERE regra.sim_regra_id=" & regraID
            n = nConn
            dd = GalrovioMod.getReader(n, strSQL)
            Do While dd.Read
                dtgRegraClientes.Rows.Add()
                dtgRegraClientes("id", dtgRegraClientes.RowCount - 1).Value = Ultis.mCInt(dd("sim_client_id"))
                dtgRegraClientes("integrationid", dtgRegraClientes.RowCount - 1).Value = dd("sim_client_integrationid") & ""
                dtgRegraClientes("Nome", dtgRegraClientes.RowCount - 1).Value = "" & dd("tradename")
                dtgRegraClientes("royalties", dtgRegraClientes.RowCount - 1).Value = Ultis.mCDec(dd("sim_royalties"))
                ' The flag is compared as text, so only a value rendering as "True" ticks the box
                ' and any other value leaves the cell unset.
                If dd("sim_active") & "" = "True" Then
                    dtgRegraClientes("ativo", dtgRegraClientes.RowCount - 1).Value = True
                End If

            Loop
            dd.Close()
        End Using
        ' lblStatus is not filled here, so the colour reflects whatever text the label already
        ' holds.
        If lblStatus.Text = "Reprovado" Then
            lblStatus.ForeColor = Color.Red
        Else
            lblStatus.ForeColor = Color.Orange
        End If
        ' The filters depend on the licensee selected above, and the candidate grid excludes the
        ' clients just loaded into dtgRegraClientes, so this order matters.
        carregaFiltros()
        CarregaClientesRegra()

    End Sub

    ''' <summary>
    ''' Validates the form, checks it against the permanent rule tables, opens an approval pending
    ''' item, and only then writes the temp rule and its clients. Every failure shows a message and
    ''' leaves the form open.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If lblStatus.Text = "Aguardando Aprovação" Then
            MsgBox("Já existe um cadastro aguardando aprovação.", vbCritical, Title:="Impossível salvar")
            Exit Sub
        End If
        If txtDescricao.Text = "" Then
            MsgBox("Informe  a descrição da regra.", vbOKOnly, Title:="Impossível salvar")
            Exit Sub
        End If
        If txtNome.Text = "" Then
            MsgBox("Informe o nome da regra.", vbOKOnly, Title:="Impossível salvar")
            Exit Sub
        End If
        If cbxLicenciado.Text = "" Then
            MsgBox("Informe o licenciado da regra.", vbOKOnly, Title:="Impossível salvar")
            Exit Sub
        End If
        If txtDataValidadeInicial.Text = "" Then
            MsgBox("Informe a data de validade da regra.", vbOKOnly, Title:="Impossível salvar")
            Exit Sub
        End If
        If txtDataValidadeFinal.Text = "" Then
            MsgBox("Informe a data de validade da regra.", vbOKOnly, Title:="Impossível salvar")
            Exit Sub
        End If
        ' With today as D, the initial date must be at least D+1, and the final date must be at
        ' least the initial date and later than D.
        If CDate(txtDataValidadeInicial.Text) <= Today() Then
            MsgBox("A data inicial de validade não pode ser menor que a data de hoje.", vbOKOnly, Title:="Impossível salvar")
            Exit Sub
        End If
        If CDate(txtDataValidadeFinal.Text) < CDate(txtDataValidadeInicial.Text) Then
            MsgBox("A data final não pode ser menor que a data inicial.", vbOKOnly, Title:="Impossível salvar")
            Exit Sub
        End If
        If CDate(txtDataValidadeFinal.Text) <= Today() Then
            MsgBox("A data final não pode ser menor que a data de hoje.", vbOKOnly, Title:="Impossível salvar")
            Exit Sub
        End If

        ' Every row of the rule grid, active or not, needs a royalty value before anything is
        ' written.
        For i As Integer = 0 To dtgRegraClientes.RowCount - 1
            If dtgRegraClientes("royalties", i).Value & "" = "" Then
                MsgBox("Informe os percentuais de royalties de todos os clientes.", vbCritical, Title:="Impossível salvar")
                Exit Sub
            End If
        Next

        Using nConn = ConexaoDB.GetConnection("")
            nConn.Open()

            'VERIFICAR SE JÁ EXISTE REGRA COM O MESMO NOME EM VIGOR
            strSQL = "SELECT COUNT(0) FROM sim_regra_royalties_cliente WHERE id<>" & regraID & " AND UPPER(TRIM(sim_nome))=" & GalrovioMod.cSQLString(UCase(Trim(txtNome.Text))) & " AND sim_data_validade_final>=" & GalrovioMod.cDateSQL(txtDataValidadeInicial.Text)
            Dim dd As IDataReader
            Dim n As NpgsqlConnection = nConn
            dd = GalrovioMod.getReader(n, strSQL)
            Dim sucesso As Boolean = True
            While dd.Read
                If Ultis.mCInt(dd(0)) > 0 Then
                    sucesso = False
                End If
            End While
            dd.Close()
            If Not sucesso Then
                MsgBox("Esta regra ja existe no sistema.", vbOKOnly, Title:="Impossível salvar")
                Exit Sub
            End If

            'VERIFICAR SE CLIENTE SELECIONADO JÁ ESTA EM OUTRA REGRA
            Dim clientes As String = ""
            ' Only clients ticked as active are collected into a quoted, comma-separated list for
            ' the IN clause below, so inactive rows are never checked for conflicts.
            For i As Integer = 0 To dtgRegraClientes.RowCount - 1
                If dtgRegraClientes("ativo", i).Value = True Then
                    If clientes = "" Then
                        clientes = GalrovioMod.cSQLString(dtgRegraClientes("integrationid", i).Value)
                    Else
                        clientes += "," & GalrovioMod.cSQLString(dtgRegraClientes("integrationid", i).Value)
                    End If
                End If
            Next

            Dim msgErro As String = ""
            If clientes <> "" Then
                strSQL = "SELECT regra.sim_nome, clientes.sim_client_id, clientes.sim_client_integrationid, cliente.tradename FROM sim_regra_royalties_cliente regra" & vbCrLf
                strSQL += "LEFT JOIN sim_regra_clientes clientes ON " & vbCrLf
                strSQL += "regra.id=clientes.sim_regra_id" & vbCrLf
                strSQL += "LEFT JOIN client cliente ON " & vbCrLf
                strSQL += "clientes.sim_client_integrationid=cliente.integrationid" & vbCrLf
                strSQL += "WHERE regra.id<>" & regraID & vbCrLf
                ' Only rules of the same licensee are considered conflicts.
                strSQL += "AND regra.sim_licensed_id=" & Ultis.mCInt(Split(cbxLicenciado.Text, "-")(0)) & vbCrLf
                strSQL += "AND clientes.sim_client_integrationid IN (" & clientes & ")" & vbCrLf
                ' The four OR branches catch every way two periods can overlap. For example, with
                ' an existing rule running 10 to 20, a new period of 15 to 25 matches the first
                ' branch (existing covers the new start), 12 to 18 matches the second and fourth,
                ' 5 to 12 matches the third (existing covers the new end), and 21 to 25 matches
                ' none.
                strSQL += "AND ((regra.sim_data_validade_Inicial<=" & GalrovioMod.cDateSQL(txtDataValidadeInicial.Text) & " AND regra.sim_data_validade_final>=" & GalrovioMod.cDateSQL(txtDataValidadeInicial.Text) & ")" & vbCrLf
                strSQL += "OR (regra.sim_data_validade_Inicial>=" & GalrovioMod.cDateSQL(txtDataValidadeInicial.Text) & " AND regra.sim_data_validade_final<=" & GalrovioMod.cDateSQL(txtDataValidadeFinal.Text) & ")" & vbCrLf
                strSQL += "OR (regra.sim_data_validade_Inicial<=" & GalrovioMod.cDateSQL(txtDataValidadeFinal.Text) & " AND regra.sim_data_validade_final>=" & GalrovioMod.cDateSQL(txtDataValidadeFinal.Text) & ")" & vbCrLf
                strSQL += "OR (regra.sim_data_validade_Inicial<=" & GalrovioMod.cDateSQL(txtDataValidadeInicial.Text) & " AND regra.sim_data_validade_final>=" & GalrovioMod.cDateSQL(txtDataValidadeFinal.Text) & "))" & vbCrLf
                n = nConn
                dd = GalrovioMod.getReader(n, strSQL)
                While dd.Read
                    ' Each matching rule and client pair adds a line, so one message lists every
                    ' conflict.
                    msgErro &= "Regra: " & dd("sim_nome") & "  Cliente: " & dd("tradename") & vbCrLf
                End While
                dd.Close()
            End If
            If msgErro <> "" Then
                MsgBox("Os seguintes clientes já estão ativos em outra regra: " + vbCrLf + vbCrLf + msgErro, vbCritical, Title:="Erro")
                Exit Sub
            End If

            If MsgBox("Confirma cadastro?", vbOKCancel, Title:="Confirmação") = MsgBoxResult.Cancel Then
                Exit Sub
            End If

            'GERAR PENDÊNCIA PARA AVALIAR CADASTRO
            Dim erroPendencia As String = gerarPendenciaAvaliarRegraRoyaltiesClientes()
            If erroPendencia <> "" Then
                Exit Sub
            End If

            'REGRA ROYALTIES POR CLIENTE
            Dim campos As New Dictionary(Of String, String)
            Dim campoKey As New Dictionary(Of String, String)
            Dim tabela As String
            Dim erro As String

            tabela = "sim_regra_royalties_cliente_temp"
            campos.Add("sim_nome", GalrovioMod.cSQLString(txtNome.Text))
            campos.Add("modificationdate", GalrovioMod.cTimeStampSQL(Now()))
            ' registrationdate is written only for a rule that was not found on load, so an edit
            ' keeps its original registration time.
            If Not existe Then
                campos.Add("registrationdate", GalrovioMod.cTimeStampSQL(Now()))
            End If
            campos.Add("sim_descricao", GalrovioMod.cSQLString(UCase(txtDescricao.Text)))
            campos.Add("sim_licensed_id", Ultis.mCInt(Split(cbxLicenciado.Text, "-")(0)))
            campos.Add("sim_data_validade_inicial", GalrovioMod.cDateSQL(txtDataValidadeInicial.Text))
            campos.Add("sim_data_validade_final", GalrovioMod.cDateSQL(txtDataValidadeFinal.Text))

            ' The key comes from lblId, which carregarDadosRegra set to regraID.
            campoKey.Add("id", GalrovioMod.cSQLNumber(lblId.Text))

            ' existe is passed as the final flag, so a rule found on load and a new one go through
            ' SalvarSql differently.
            erro = GalrovioMod.SalvarSql(nConn, campoKey, campos, tabela, existe)

            If erro <> "" Then
                MsgBox("Erro ao salvar regra.", vbCritical, Title:="Erro")
                Exit Sub
            End If

            'CLIENTES
            tabela = "sim_regra_clientes_temp"
            ' Each client row is keyed by rule id and integration id. The save is tried with the
            ' flag False first, and when the error text mentions a duplicate ("duplicar" or
            ' "duplicate") it is repeated with True for the same key.
            For i As Integer = 0 To dtgRegraClientes.RowCount - 1
                campoKey.Clear()
                campos.Clear()
                campoKey.Add("sim_regra_id", regraID)
                campoKey.Add("sim_client_integrationid", GalrovioMod.cSQLString(dtgRegraClientes("integrationid", i).Value))
                campos.Add("sim_client_id", Ultis.mCInt(dtgRegraClientes("id", i).Value))
                campos.Add("sim_royalties", GalrovioMod.cSQLNumber(Ultis.mCDec(dtgRegraClientes("royalties", i).Value)))
                ' The ativo cell is compared with the text "True", and the boolean is stored as
                ' the quoted literal 'True' or 'False'.
                If dtgRegraClientes("ativo", i).Value = "True" Then
                    campos.Add("sim_active", "'True'")
                Else
                    campos.Add("sim_active", "'False'")
                End If

                existe = False
                erro = ""
                erro = GalrovioMod.SalvarSql(nConn, campoKey, campos, tabela, False)
                If erro.ToLower.Contains("duplicar") Or erro.ToLower.Contains("duplicate") Then
                    erro = ""
                    erro = GalrovioMod.SalvarSql(nConn, campoKey, campos, tabela, True)
                End If
                If erro <> "" Then
                    MsgBox("Erro ao salvar regra.", vbCritical, Title:="Erro")
                    ' On a client failure the loop stops, so any rows after the failing one are
                    ' not written, while the rule header and the earlier rows stay saved.
                    existe = True
                    Exit Sub
                End If
            Next
        End Using
        MsgBox("Regra cadastrada com sucesso.", vbInformation, Title:="Sucesso")
        ' Closing raises FormClosing, which reloads the rule list on frmRoyaltiesClienteTemp.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Creates one approval pending item for this rule and returns the SalvarSql error text, which
    ''' is empty on success; btnSalvar stops when it is not empty. It opens its own connection,
    ''' separate from the caller's.
    ''' </summary>
    Private Function gerarPendenciaAvaliarRegraRoyaltiesClientes()
        Dim msgErro As String = ""
        ' Starts at 1 and is replaced by MAX(id)+1 from the single row the aggregate query
        ' returns.
        Dim pendencia As Integer = 1
        Using nConn = ConexaoDB.GetConnection("")
            nConn.Open()
            strSQL = "SELECT MAX(id) FROM sim_pendencias"
            Dim dd As IDataReader
            Dim n As NpgsqlConnection = nConn
            dd = GalrovioMod.getReader(n, strSQL)
            While dd.Read
                pendencia = Ultis.mCInt(dd(0)) + 1
            End While
            dd.Close()
            ' Keeps this preset value unless a responsibles row for the same type has a non-empty
            ' value; when several rows do, the last one read wins.
            Dim usuarioAprovacao As String = "7"
            strSQL = "SELECT sim_responsaveis FROM sim_pendencias_responsaveis WHERE sim_tipo='COMERCIAL - Avaliar regra de royalties por cliente'"
            n = nConn
            dd = GalrovioMod.getReader(n, strSQL)
            While dd.Read()
                If ("" & dd("sim_responsaveis")) <> "" Then
                    usuarioAprovacao = "" & dd("sim_responsaveis")
                End If
            End While
            dd.Close()

            Dim campos As New Dictionary(Of String, String)
            Dim campoKey As New Dictionary(Of String, String)
            Dim tabela As String
            tabela = "sim_pendencias"
            campoKey.Add("id", GalrovioMod.cSQLNumber(pendencia))
            campos.Add("sim_tipo", "'COMERCIAL - Avaliar regra de royalties por cliente'")
            ' The reference combines the rule id and name, such as "15-Summer rule", so the
            ' pending item can be traced back to this rule.
            campos.Add("sim_referencia", GalrovioMod.cSQLString(lblId.Text & "-" & txtNome.Text))
            campos.Add("sim_descricao", "'Avaliar cadastro de regra de royalties por cliente'")
            campos.Add("sim_dataabertura", GalrovioMod.cTimeStampSQL(Now()))
            campos.Add("sim_usuarioabertura_id", GalrovioMod.cSQLNumber(frmMenu.usuarioLogadoID))
            ' The deadline is three days after today.
            campos.Add("sim_prazo", GalrovioMod.cDateSQL(Today().AddDays(3)))
            campos.Add("sim_responsaveis", GalrovioMod.cSQLString(usuarioAprovacao))

            msgErro = GalrovioMod.SalvarSql(nConn, campoKey, campos, tabela, False)
            If msgErro <> "" Then
                MsgBox("Erro ao salvar pendência de avaliação de cadastro.", vbCritical, Title:="Erro")
            End If
        End Using
        Return msgErro
    End Function

    Private Sub frmCadastrarCor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether by Escape, a save or a delete, so the list form always
        ' reloads its rules.
        frmRoyaltiesClienteTemp.carregarRegras()
    End Sub

    ''' <summary>
    ''' Rebuilds the candidate grid with the active clients of the selected licensee that pass the
    ''' filter boxes and are not already in the rule grid. It does nothing beyond clearing the grid
    ''' when no licensee is chosen.
    ''' </summary>
    Sub CarregaClientesRegra()
        dtgClientes.Rows.Clear()

        Dim clientes As String = ""
        ' Every rule-grid row is excluded, active or not, so a client can never appear in both
        ' grids.
        For i As Integer = 0 To dtgRegraClientes.RowCount - 1
            If clientes = "" Then
                clientes = GalrovioMod.cSQLString(dtgRegraClientes("integrationid", i).Value)
            Else
                clientes += "," & GalrovioMod.cSQLString(dtgRegraClientes("integrationid", i).Value)
            End If
        Next

        If cbxLicenciado.Text <> "" Then
            Using nConn = ConexaoDB.GetConnection("")
                nConn.Open()
                strSQL = "SELECT cliente.id, cliente.integrationid, cliente.tradename FROM client cliente " & vbCrLf
                strSQL += "LEFT JOIN client_address cliEnd ON " & vbCrLf
                strSQL += "     cliente.id=cliEnd.client_id  " & vbCrLf
                strSQL += "LEFT JOIN address endereco ON  " & vbCrLf
                strSQL += "     endereco.id=cliEnd.addresses_id " & vbCrLf
                strSQL += "LEFT JOIN classification classe ON  " & vbCrLf
                strSQL += "     classe.id=cliente.classification_id " & vbCrLf
                strSQL += "WHERE cliente.licensed_id = " & Ultis.mCInt(Split(cbxLicenciado.Text, "-")(0)) & vbCrLf
                strSQL += "AND cliente.active='True'" & vbCrLf
                If cbxCidade.Text <> "" Then
                    ' Text filters match substrings without regard to case, and single quotes are
                    ' doubled so typed text stays inside the SQL literal.
                    strSQL += "AND UPPER(endereco.city) LIKE '%" & UCase(cbxCidade.Text).Replace("'", "''") & "%'" & vbCrLf
                End If
                If cbxEstado.Text <> "" Then
                    strSQL += "AND UPPER(endereco.state) LIKE '%" & UCase(cbxEstado.Text).Replace("'", "''") & "%'" & vbCrLf
                End If
                If txtCliente.Text <> "" Then
                    strSQL += "AND UPPER(cliente.tradename) LIKE '%" & UCase(txtCliente.Text).Replace("'", "''") & "%'" & vbCrLf
                End If
                If txtCNPJ.Text <> "" Then
                    strSQL += "AND UPPER(cliente.inscription) LIKE '%" & UCase(txtCNPJ.Text).Replace("'", "''") & "%'" & vbCrLf
                End If
                If cbxClassificacao.Text <> "" Then
                    ' The classification filter takes the leading id before "-".
                    strSQL += "AND cliente.classification_id =" & Ultis.mCInt(Split(cbxClassificacao.Text, "-")(0)) & vbCrLf
                End If
                If clientes <> "" Then
                    strSQL += "AND cliente.integrationid NOT IN (" & clientes & ")" & vbCrLf
                End If
                ' The address joins can return one row per address, and grouping collapses them to
                ' one row per client.
                strSQL += " GROUP BY cliente.id, cliente.integrationid, cliente.tradename" & vbCrLf
                ' Validated clients are listed first, then clients are sorted by trade name.
                strSQL += " ORDER BY cliente.validated DESC, cliente.tradename " & vbCrLf

                Dim dd As IDataReader
                Dim n As NpgsqlConnection = nConn
                dd = GalrovioMod.getReader(n, strSQL)
                While dd.Read
                    dtgClientes.Rows.Add()
                    dtgClientes("cliID", dtgClientes.RowCount - 1).Value = Ultis.mCInt(dd("id"))
                    dtgClientes("cliintegrationid", dtgClientes.RowCount - 1).Value = dd("integrationid") & ""
                    dtgClientes("cliNome", dtgClientes.RowCount - 1).Value = "" & dd("tradename")
                End While
                dd.Close()
            End Using
            dtgClientes.AutoResizeColumns()
        End If
    End Sub

    ''' <summary>
    ''' Leaving any filter box reruns the candidate query with the current filters.
    ''' </summary>
    Private Sub txtEstado_Leave(sender As Object, e As EventArgs) Handles cbxCidade.Leave, cbxEstado.Leave, txtCliente.Leave, cbxClassificacao.Leave, txtCNPJ.Leave
        CarregaClientesRegra()
    End Sub

    ''' <summary>
    ''' Once a licensee is chosen, this enables filtering, reloads the filter lists, reads that
    ''' licensee's royalty into royaltyLicenciado, and refreshes the candidates. The refresh also
    ''' runs with an empty licensee, which just clears the grid.
    ''' </summary>
    Private Sub cbxlicenciado_Leave(sender As Object, e As EventArgs) Handles cbxLicenciado.Leave
        If cbxLicenciado.Text <> "" Then
            gbxFiltrar.Enabled = True
            carregaFiltros()
            Using nConn = ConexaoDB.GetConnection("")
                nConn.Open()

                Dim dd As IDataReader
                strSQL = "SELECT sim_royalties FROM licensed WHERE id=" & Ultis.mCInt(Split(cbxLicenciado.Text, "-")(0))
                Dim n As NpgsqlConnection = nConn
                dd = GalrovioMod.getReader(n, strSQL)
                While dd.Read()
                    royaltyLicenciado = Ultis.mCDec(dd("sim_royalties"))
                End While
                dd.Close()

            End Using
        End If
        CarregaClientesRegra()
    End Sub

    ''' <summary>
    ''' Refills the state, city and classification combos from the selected licensee's clients. Each
    ''' list starts with an empty item, which lets the user clear that filter.
    ''' </summary>
    Public Sub carregaFiltros()
        cbxEstado.Items.Clear()
        cbxCidade.Items.Clear()
        cbxClassificacao.Items.Clear()
        cbxEstado.Items.Add("")
        cbxCidade.Items.Add("")
        cbxClassificacao.Items.Add("")
        If cbxLicenciado.Text <> "" Then
            Using nConn = ConexaoDB.GetConnection("")
                nConn.Open()

                'CARREGA COMBO ESTADO
                strSQL = "SELECT DISTINCT(ende.state) FROM client cli LEFT JOIN client_address cliend ON cliend.client_id=cli.id LEFT JOIN address ende ON cliend.addresses_id=ende.id WHERE cli.licensed_id=" & Split(cbxLicenciado.Text, "-")(0)
                Dim dd As IDataReader
                Dim n As NpgsqlConnection = nConn
                dd = GalrovioMod.getReader(n, strSQL)
                While dd.Read
                    cbxEstado.Items.Add(dd(0) & "")
                End While
                dd.Close()

                'CARREGA COMBO CIDADE
                If cbxEstado.Text <> "" Then
                    strSQL = "SELECT DISTINCT(ende.city) FROM client cli LEFT JOIN client_address cliend ON cliend.client_id=cli.id LEFT JOIN address ende ON cliend.addresses_id=ende.id " & vbCrLf
                    strSQL += "WHERE cli.licensed_id = " & Split(cbxLicenciado.Text, " - ")(0) & vbCrLf
                    strSQL += "AND ende.state = " & GalrovioMod.cSQLString(cbxEstado.Text)
                    n = nConn
                    dd = GalrovioMod.getReader(n, strSQL)
                    While dd.Read
                        cbxCidade.Items.Add(dd(0) & "")
                    End While
                    dd.Close()
                End If

                'CARREGA COMBO CLASSIFICAÇÃO
                strSQL = "SELECT DISTINCT(cla.name) FROM client cli LEFT JOIN classification cla ON cla.id=cli.classification_id WHERE cli.licensed_id=" & Split(cbxLicenciado.Text, "-")(0)
                n = nConn
                dd = GalrovioMod.getReader(n, strSQL)
                While dd.Read
                    cbxClassificacao.Items.Add(dd(0) & "")
                End While
                dd.Close()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Moves a double-clicked candidate into the rule grid as active. Cells are copied by column
    ''' position, so the leading columns of both grids must stay in the same order (id, integration
    ''' id, name).
    ''' </summary>
    Private Sub dtgClientes_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgClientes.CellDoubleClick
        If e.RowIndex >= 0 Then
            'Enviando para o Grid
            If dtgClientes.Rows(e.RowIndex).DefaultCellStyle.ForeColor <> Color.Silver Then
                dtgRegraClientes.Rows.Add()
                For j As Integer = 0 To dtgClientes.ColumnCount - 1
                    dtgRegraClientes(j, dtgRegraClientes.RowCount - 1).Value = dtgClientes(j, e.RowIndex).Value
                Next
                dtgRegraClientes("ativo", dtgRegraClientes.RowCount - 1).Value = True
                ' The row is removed from the candidates so the same client cannot be added twice.
                dtgClientes.Rows.RemoveAt(e.RowIndex)
            End If

            dtgClientes.AutoResizeColumns()
            dtgRegraClientes.AutoResizeColumns()
        End If
    End Sub

    ''' <summary>
    ''' Moves a rule client back to the candidates only when its row is painted lavender. It copies
    ''' every column except the last two by position, and the rule row is then removed.
    ''' </summary>
    Private Sub dtgRegraClientes_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgRegraClientes.CellDoubleClick
        If e.RowIndex >= 0 Then
            'desativando do Grid
            If dtgRegraClientes.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Lavender Then
                dtgClientes.Rows.Add()
                For j As Integer = 0 To dtgRegraClientes.ColumnCount - 3
                    dtgClientes(j, dtgClientes.RowCount - 1).Value = dtgRegraClientes(j, e.RowIndex).Value
                Next
                dtgRegraClientes.Rows.RemoveAt(e.RowIndex)
            End If
            dtgClientes.AutoResizeColumns()
            dtgRegraClientes.AutoResizeColumns()
        End If
    End Sub

    ''' <summary>
    ''' Copies the suggested royalty into every royalty cell currently selected in the rule grid,
    ''' letting one value be applied to many clients at once.
    ''' </summary>
    Private Sub txtRoyaltySugerido_Leave(sender As Object, e As EventArgs) Handles txtRoyaltySugerido.Leave
        If txtRoyaltySugerido.Text <> "" Then
            For i As Integer = 0 To dtgRegraClientes.RowCount - 1
                If dtgRegraClientes("royalties", i).Selected = True Then
                    dtgRegraClientes("royalties", i).Value = Ultis.mCDec(txtRoyaltySugerido.Text)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the temp rule header and all temp client rows for the id in
    ''' lblId, then closes the form, which reloads the list.
    ''' </summary>
    Private Sub btnExcluir_Click(sender As Object, e As EventArgs) Handles btnExcluir.Click
        Dim resp = MsgBox("Confirma exclusão dos dados temporários?", vbYesNo, Title:="Confirmação")
        If resp = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim campos As New Dictionary(Of String, String)
        Dim tabela As String
        Dim erro As String
        tabela = "sim_regra_royalties_cliente_temp"
        campos.Add("id", GalrovioMod.cSQLNumber(lblId.Text))

        Using nConn = ConexaoDB.GetConnection("")
            nConn.Open()
            erro = GalrovioMod.excluirSql(nConn, campos, tabela)
            campos.Clear()
            tabela = "sim_regra_clientes_temp"
            campos.Add("sim_regra_id", GalrovioMod.cSQLNumber(lblId.Text))
            erro = GalrovioMod.excluirSql(nConn, campos, tabela)
        End Using
        Me.Close()
    End Sub

    Private Sub gbxFiltrar_Enter(sender As Object, e As EventArgs) Handles gbxFiltrar.Enter

    End Sub
End Class
