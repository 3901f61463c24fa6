' This form creates, edits or displays one royalty rule: a licensee, a validity period, a person
' type, tax and discount flags, a set of note types that each carry a royalty multiplier, and a
' list of countries. Load fills the combos and the grid of available note types, and for "editar"
' or "visualizar" it also loads the stored header and the rule's note-type rows. Double-clicks and
' the load-all button move rows between the available grid and the rule grid. Saving validates the
' input and rejects clashes with other rules, then writes the header, each note-type row and the
' country changes, in that order. The caller must set regraID, acao and viewmode before the form
' loads.
Imports Npgsql

Public Class frmCadastrarRoyaltiesTipoNota


    ''' <summary>
    ''' Scratch buffer for SQL text, shared by every query method here; each method rebuilds it
    ''' before use.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Key of the rule being edited. The caller sets it before Load, and every query and save here
    ''' filters or keys on it.
    ''' </summary>
    Public regraID As Integer
    ''' <summary>
    ''' Holds sim_royalties of the selected licensee; only the selection handler assigns it.
    ''' </summary>
    Dim royaltyLicenciado As Double = 0.0
    ''' <summary>
    ''' When True, the save controls are hidden, the data group and flags are disabled, and
    ''' double-clicks no longer move rows; it is also passed to the country dialog.
    ''' </summary>
    Public viewmode As Boolean
    Public usarConexao As String
    ''' <summary>
    ''' "editar" or "visualizar" makes Load read the stored rule; any other value leaves the form
    ''' blank for a new rule.
    ''' </summary>
    Public acao As String
    ''' <summary>
    ''' Countries held in memory. Load fills it from the database, the country dialog replaces it,
    ''' and it is written back only after a successful save.
    ''' </summary>
    Private listaPaíses As List(Of String) = New List(Of String)

    ''' <summary>
    ''' Order matters here: the licensee combo is filled before carregarDadosRegra so that method
    ''' can select the stored licensee by id, and the commit handler is then called by hand because
    ''' SelectionChangeCommitted only fires on user action.
    ''' </summary>
    Private Sub frmCadastrarRoyaltiesTipoNota_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        cbxLicenciado.Items.Clear()
        lblId.Text = regraID
        ' These items are added on every load; carregarDadosRegra later sets the combo text to the
        ' stored value.
        cbxTipoPessoa.Items.Add("J")
        cbxTipoPessoa.Items.Add("F")
        cbxTipoPessoa.Items.Add("A")

        ' Without the blank new-row line, RowCount equals the number of data rows, so the loops
        ' that write to RowCount - 1 address the row just added.
        Me.dtgRegraCadastro.AllowUserToAddRows = False
        Me.dtgTipoNotas.AllowUserToAddRows = False

        ' For an existing rule this query already leaves out the note types linked to it, so the
        ' same note type never sits in both grids.
        carregaDadosTipoNota()
        carregaLicenciado()

        ' New rules default to tomorrow because save rejects a start date on or before today for a
        ' rule not yet stored.
        Me.txtDataValidadeInicial.Text = Today.AddDays(1)
        Me.txtDataValidadeFinal.Text = Today.AddDays(1)

        If Me.acao = "editar" Or Me.acao = "visualizar" Then
            carregarDadosRegra()
        End If


        ' For a new rule the combo text is empty, so this call does nothing.
        cbxLicenciado_SelectionChangeCommitted(sender, e)

        If Me.viewmode = True Then
            btnSalvar.Visible = False
            gbxDados.Enabled = False
            Me.dtgRegraCadastro.ReadOnly = True
            Me.btnCarregarCli.Visible = False
            Me.grupoBtnSalvar.Visible = False

            Me.chkIPI.Enabled = False
            Me.chkST.Enabled = False
            Me.chkICMS.Enabled = False
            Me.chkPis.Enabled = False
            Me.chkCofins.Enabled = False
            Me.chkFrete.Enabled = False
            Me.chkDesconto.Enabled = False
            Me.chkSuframa.Enabled = False
        End If

        ' Countries are read after the header; the label then shows a summary of what was loaded.
        carregaListaPaises()
        atualizaLabelPais()

        ' Context menu for the rule grid. Each entry's Click handler is attached through
        ' Items(Count - 1), which is the item just added.
        Dim cntxMenu As ContextMenuStrip = New ContextMenuStrip()

        cntxMenu.Items.Add("Pesquisar esta célula.")
        AddHandler cntxMenu.Items(cntxMenu.Items.Count - 1).Click, Sub()
                                                                       filtracelula()
                                                                   End Sub
        cntxMenu.Items.Add("Digitar texto para pesquisa.")
        AddHandler cntxMenu.Items(cntxMenu.Items.Count - 1).Click, Sub()
                                                                       digitarTexto()
                                                                   End Sub
        cntxMenu.Items.Add("Mostrar tudo.")
        AddHandler cntxMenu.Items(cntxMenu.Items.Count - 1).Click, Sub()
                                                                       exibirtudo()
                                                                   End Sub

        Me.dtgRegraCadastro.ContextMenuStrip = cntxMenu
    End Sub

    ''' <summary>
    ''' Reads all licensees ordered by name and adds each one to the combo as a MeuItemData holding
    ''' id and name; the transaction wraps only this read. It does not clear the combo itself, so
    ''' Load clears it first.
    ''' </summary>
    Public Sub carregaLicenciado()
        strSQL = "SELECT  id, name " & vbCrLf
        strSQL &= "FROM licensed" & vbCrLf
        strSQL &= "ORDER BY name" & vbCrLf

        Dim ds As DataSet = New DataSet

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()

            Using transaction As NpgsqlTransaction = conn.BeginTransaction
                Dim cmd As NpgsqlCommand = New NpgsqlCommand(strSQL, conn)
                cmd.CommandType = CommandType.Text

                Dim da As NpgsqlDataAdapter = New NpgsqlDataAdapter(cmd)
                da.Fill(ds, "licenciado")

                transaction.Commit()
            End Using
        End Using

        Dim dt As DataTable = ds.Tables("licenciado")

        For Each row In dt.Rows
            cbxLicenciado.Items.Add(New MeuItemData(row("id"), row("name")))
        Next

    End Sub

    ''' <summary>
    ''' Looks up sim_royalties for the chosen licensee. Returning early on empty text keeps the cast
    ''' away from a missing SelectedItem; if several rows came back, the last one would win.
    ''' </summary>
    Private Sub cbxLicenciado_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxLicenciado.SelectionChangeCommitted
        If cbxLicenciado.Text <> "" Then
            Dim licenciadoID As Integer = CType(cbxLicenciado.SelectedItem, MeuItemData).Valor
            Me.strSQL = "SELECT sim_royalties FROM licensed WHERE id=" & licenciadoID
            Dim ds = New DataSet
            Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                conn.Open()
                Using transaction As NpgsqlTransaction = conn.BeginTransaction
                    Dim cmd As NpgsqlCommand = New NpgsqlCommand(Me.strSQL, conn)
                    cmd.CommandType = CommandType.Text
                    Dim da As NpgsqlDataAdapter = New NpgsqlDataAdapter(cmd)
                    da.Fill(ds, "licenciado")
                    transaction.Commit()
                End Using
            End Using
            Dim dt As DataTable = ds.Tables("licenciado")
            For Each row In dt.Rows
                royaltyLicenciado = mCDec(row("sim_royalties"))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills the available grid with note types not yet linked to rule regraID, ordered by type.
    ''' The grid is cleared first so repeated calls do not duplicate rows.
    ''' </summary>
    Public Sub carregaDadosTipoNota()
        dtgTipoNotas.Rows.Clear()

        Me.strSQL = "Select  id, sim_tipo_movimento, sim_tipo from sim_tipo_nota l WHERE   Not EXISTS     (   " &
                    "Select  r.sim_tipo_nota_id " &
                    "        From sim_regra_tipo_nota r " &
                    "        Where r.sim_tipo_nota_id = l.id  and r.sim_regra_tipo_nota_id = " & regraID &
                    " )  order by sim_tipo "

        Dim ds = New DataSet
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using transaction As NpgsqlTransaction = conn.BeginTransaction

                Dim cmd As NpgsqlCommand = New NpgsqlCommand(Me.strSQL, conn)
                cmd.CommandType = CommandType.Text

                Dim da As NpgsqlDataAdapter = New NpgsqlDataAdapter(cmd)
                da.Fill(ds, "tipoNota")

                transaction.Commit()
            End Using
        End Using

        Dim dt As DataTable = ds.Tables("tipoNota")

        For Each row In dt.Rows

            Me.dtgTipoNotas.Rows.Add()

            ' Columns 0 to 2 of this grid are copied by index into the rule grid, so their order
            ' must match the first columns of dtgRegraCadastro.
            dtgTipoNotas.Item("tipoNotaID", Me.dtgTipoNotas.RowCount - 1).Value = row("id")
            dtgTipoNotas.Item("tipoMovimento", Me.dtgTipoNotas.RowCount - 1).Value = row("sim_tipo_movimento")
            dtgTipoNotas.Item("tipoNota", Me.dtgTipoNotas.RowCount - 1).Value = row("sim_tipo")

        Next

        dtgTipoNotas.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Filters the rule grid by the value of the current cell in its column; does nothing when no
    ''' cell is current.
    ''' </summary>
    Public Sub filtracelula()
        If Me.dtgRegraCadastro.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(Me.dtgRegraCadastro, Me.dtgRegraCadastro.CurrentCell.Value, Me.dtgRegraCadastro.CurrentCell.ColumnIndex)
    End Sub

    Public Sub digitarTexto()
        If Me.dtgRegraCadastro.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(Me.dtgRegraCadastro, Me.dtgRegraCadastro.CurrentCell.ColumnIndex)
    End Sub

    Public Sub exibirtudo()
        mostrarTudo(Me.dtgRegraCadastro)
    End Sub

    ''' <summary>
    ''' Escape closes the form, which also runs the FormClosing refresh. Enter is turned into Tab so
    ''' it moves focus to the next field.
    ''' </summary>
    Private Sub frmCadastrarRoyaltiesTipoNota_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If

    End Sub

    ''' <summary>
    ''' Reads the rule header and then its note-type rows over a single connection; the first reader
    ''' is disposed before the second opens.
    ''' </summary>
    Public Sub carregarDadosRegra()
        Me.lblId.Text = regraID
        Dim licenciadoId As Integer = 0

        strSQL = "Select  sim_nome, sim_descricao, sim_licensed_id, sim_data_validade_inicial, sim_data_validade_final, sim_cobra_ipi, sim_cobra_st, sim_desconta_icms, sim_desconta_pis, sim_desconta_cofins, sim_descontadesconto, sim_descontasuframa, sim_descontafrete, sim_tipo_pessoa, sim_active" & vbCrLf
        strSQL &= "FROM sim_regra_royalties_tipo_nota" & vbCrLf
        strSQL &= "WHERE id=" & regraID & vbCrLf

        Using consulta As NpgsqlConnection = ConexaoDB.GetConnection("")
            consulta.Open()

            Using dr As IDataReader = getReader(consulta, strSQL)
                While dr.Read
                    ' Concatenating with "" turns DBNull into an empty string, so missing columns
                    ' show as blank.
                    txtNome.Text = "" & dr("sim_nome")
                    txtDescricao.Text = "" & dr("sim_descricao")
                    licenciadoId = mCInt(dr("sim_licensed_id"))
                    txtDataValidadeInicial.Text = "" &
                    dr("sim_data_validade_inicial")
                    txtDataValidadeFinal.Text = "" &
                    dr("sim_data_validade_final")
                    ' Name and licensee are locked once a stored rule is loaded.
                    txtNome.Enabled = False
                    cbxLicenciado.Enabled = False
                    ' Flags are stored as text and a box is checked only when the value reads
                    ' exactly "True"; NULL or any other text leaves it unchecked.
                    chkIPI.Checked = (dr("sim_cobra_ipi") & "") = "True"
                    chkST.Checked = (dr("sim_cobra_st") & "") = "True"
                    chkICMS.Checked = (dr("sim_desconta_icms") & "") = "True"
                    chkPis.Checked = (dr("sim_desconta_pis") & "") = "True"
                    chkCofins.Checked = (dr("sim_desconta_cofins") & "") = "True"
                    chkFrete.Checked = (dr("sim_descontafrete") & "") = "True"
                    chkDesconto.Checked = (dr("sim_descontadesconto") & "") = "True"
                    chkSuframa.Checked = (dr("sim_descontasuframa") & "") = "True"
                    cbxTipoPessoa.Text = dr("sim_tipo_pessoa") & ""
                    ' chkAtivo is only ever set to True here, never cleared.
                    If (dr("sim_active") & "") = "True" Then chkAtivo.Checked = True

                End While
            End Using

            ' Selects the combo item whose id matches the stored licensee. With no match nothing
            ' is selected, and save then stops on the empty licensee.
            For i = 0 To cbxLicenciado.Items.Count - 1
                Dim id As Integer = CType(cbxLicenciado.Items.Item(i), MeuItemData).Valor
                If id = licenciadoId Then
                    cbxLicenciado.SelectedIndex = i
                End If

            Next

            ' Active rows come first, then the rows are ordered by note type.
            Me.dtgRegraCadastro.Rows.Clear()

            strSQL = "Select regra.sim_tipo_nota_id,  tipoNota.sim_tipo_movimento, tipoNota.sim_tipo, regra.sim_royalties, regra.sim_active " & vbCrLf
            strSQL &= " FROM sim_regra_tipo_nota regra LEFT JOIN sim_tipo_nota tipoNota " & vbCrLf
            strSQL &= " On regra.sim_tipo_nota_id=tipoNota.id" & vbCrLf
            strSQL &= " WHERE regra.sim_regra_tipo_nota_id = " & regraID & vbCrLf
            strSQL &= " ORDER BY regra.sim_active DESC, tipoNota.sim_tipo"

            Using dr = getReader(consulta, strSQL)
                While dr.Read

                    ' Rows loaded from the database keep the default back colour, so the rule-grid
                    ' double-click never moves them back to the available grid; only rows added in
                    ' this session (Lavender) can be removed that way.
                    Me.dtgRegraCadastro.Rows.Add()

                    dtgRegraCadastro.Item("id", Me.dtgRegraCadastro.RowCount - 1).Value = mCInt(dr("sim_tipo_nota_id"))
                    dtgRegraCadastro.Item("tipoMovimentoCad", Me.dtgRegraCadastro.RowCount - 1).Value = dr("sim_tipo_movimento") & ""
                    dtgRegraCadastro.Item("tipoNotaCad", Me.dtgRegraCadastro.RowCount - 1).Value = "" & dr("sim_tipo")
                    dtgRegraCadastro.Item("royalties", Me.dtgRegraCadastro.RowCount - 1).Value = mCDec(dr("sim_royalties"))

                    ' Inactive rows leave the ativo cell empty, which save treats as not active.
                    If (dr("sim_active") & "") = "True" Then
                        dtgRegraCadastro.Item("ativo", Me.dtgRegraCadastro.RowCount - 1).Value = True
                    End If

                End While
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Save runs its checks in order and stops with a message at the first failure: required
    ''' fields, date order, a royalty on every row, a unique name, note types already active in an
    ''' overlapping rule, and user confirmation. It then writes the header, the note-type rows and
    ''' the countries.
    ''' </summary>
    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click

        If txtDescricao.Text = "" Then
            MsgBox("Informe  a descrição da regra.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If txtNome.Text = "" Then
            MsgBox("Informe o nome da regra.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If cbxLicenciado.Text = "" Then
            MsgBox("Informe o licenciado da regra.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If txtDataValidadeInicial.Text = "" Then
            MsgBox("Informe a data de validade da regra.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If txtDataValidadeFinal.Text = "" Then
            MsgBox("Informe a data de validade da regra.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If cbxTipoPessoa.Text = "" Then
            MsgBox("Informe o tipo de pessoa.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        ' The text boxes are converted to Date by implicit conversion, using the current culture.
        Dim dataFinal As Date = txtDataValidadeFinal.Text
        Dim dataInicio As Date = txtDataValidadeInicial.Text

        ' Equal dates pass. For example, a start on the 10th and an end on the 9th gives a
        ' negative result and the save stops.
        Dim resultado As Integer = DateTime.Compare(dataFinal, dataInicio)

        If resultado < 0 Then
            MsgBox("A data final não pode ser menor que a data inicial.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If


        ' Appending "" turns an empty (Nothing) cell into "", so blank multipliers are caught
        ' here.
        For i = 0 To Me.dtgRegraCadastro.RowCount - 1
            If dtgRegraCadastro.Item("royalties", i).Value & "" = "" Then
                MsgBox("Informe os multiplicador(es) de royalties de todo(s) o(s) tipo de nota(s).", MsgBoxStyle.Critical, "Impossível salvar")
                Exit Sub

            End If
        Next

        ' Counts other rules whose trimmed, upper-cased name matches. Leaving out this rule's own
        ' id lets an edit keep its name. For example, "  regra a " clashes with an existing "REGRA
        ' A".
        strSQL = "Select COUNT(0) FROM sim_regra_royalties_tipo_nota WHERE id<>" & Me.regraID & " And UPPER(TRIM(sim_nome))=" & cSQLString(UCase(Trim(txtNome.Text)))
        Dim noExists As Boolean = True

        Using consulta As NpgsqlConnection = ConexaoDB.GetConnection("")
            consulta.Open()

            Using dr As IDataReader = getReader(consulta, strSQL)
                While dr.Read
                    If mCInt(dr(0)) > 0 Then
                        noExists = False
                    End If
                End While
            End Using
        End Using

        If noExists = False Then
            MsgBox("Esta regra ja existe no sistema.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        ' Builds a comma-separated list of the ids of active rows, each formatted by cSQLString.
        ' Rows whose ativo is not True are left out, so inactive note types never cause a clash.
        Dim tiponotas As String = ""
        For i = 0 To Me.dtgRegraCadastro.RowCount - 1
            If dtgRegraCadastro.Item("ativo", i).Value = True Then
                If tiponotas = "" Then
                    tiponotas = cSQLString(Me.dtgRegraCadastro.Item("id", i).Value)
                Else
                    tiponotas = tiponotas & "," & cSQLString(Me.dtgRegraCadastro.Item("id", i).Value)
                End If
            End If
        Next i

        Dim stringNotasDuplicadas As String = ""
        Dim licenciado As Object = CType(cbxLicenciado.SelectedItem, MeuItemData).Valor

        ' With no active rows there is nothing that can clash, so the overlap query is skipped.
        If tiponotas <> "" Then

            strSQL = "Select  regra.sim_nome, " & vbCrLf
            strSQL &= "regraTipoNotas.sim_tipo_nota_id, " & vbCrLf
            strSQL &= "tipoNota.sim_tipo " & vbCrLf
            strSQL &= "From sim_regra_royalties_tipo_nota regra " & vbCrLf
            strSQL &= "Left Join sim_regra_tipo_nota regraTipoNotas " & vbCrLf
            strSQL &= "     On regra.id = regraTipoNotas.sim_regra_tipo_nota_id " & vbCrLf
            strSQL &= "Left Join sim_tipo_nota tipoNota " & vbCrLf
            strSQL &= "     On regraTipoNotas.sim_tipo_nota_id = tipoNota.id " & vbCrLf
            strSQL &= "WHERE regra.id<>" & regraID & vbCrLf
            strSQL &= "And regra.sim_licensed_id=" & licenciado & Chr(13) & Chr(10)
            strSQL &= "And regraTipoNotas.sim_active='True'" & vbCrLf
            strSQL &= "AND regraTipoNotas.sim_tipo_nota_id IN (" & tiponotas & ")" & vbCrLf
            ' The four OR branches match another rule that contains the new start, lies inside the
            ' new range, contains the new end, or spans the whole new range, with inclusive
            ' bounds. For example, another rule running from day 10 to day 20 against a new rule
            ' from day 15 to day 25 matches the first branch.
            strSQL &= "AND ((regra.sim_data_validade_Inicial<=" & cDateSQL(txtDataValidadeInicial.Text) & " AND regra.sim_data_validade_final>=" & cDateSQL(txtDataValidadeInicial.Text) & ")" & vbCrLf
            strSQL &= "OR (regra.sim_data_validade_Inicial>=" & cDateSQL(txtDataValidadeInicial.Text) & " AND regra.sim_data_validade_final<=" & cDateSQL(txtDataValidadeFinal.Text) & ")" & vbCrLf
            strSQL &= "OR (regra.sim_data_validade_Inicial<=" & cDateSQL(txtDataValidadeFinal.Text) & " AND regra.sim_data_validade_final>=" & cDateSQL(txtDataValidadeFinal.Text) & ")" & vbCrLf
            strSQL &= "OR (regra.sim_data_validade_Inicial<=" & cDateSQL(txtDataValidadeInicial.Text) & " AND regra.sim_data_validade_final>=" & cDateSQL(txtDataValidadeFinal.Text) & "))" & vbCrLf

            Using consulta As NpgsqlConnection = ConexaoDB.GetConnection("")
                consulta.Open()

                Using dr = getReader(consulta, strSQL)
                    While dr.Read

                        ' One line is added per clashing note type, so a rule with several clashes
                        ' is listed several times.
                        stringNotasDuplicadas = stringNotasDuplicadas & "Regra: " & dr("sim_nome") & "  Tipo regra: " & dr("sim_tipo") & vbNewLine

                    End While
                End Using
            End Using
        End If

        If stringNotasDuplicadas <> "" Then
            MsgBox("Os seguintes tipo de nota(s) já estão ativos em outra regra: " & vbCrLf & vbCrLf & stringNotasDuplicadas, MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        If MsgBox("Confirma cadastro?", MsgBoxStyle.OkCancel, "Confirmação") = vbCancel Then
            Exit Sub
        End If

        ' Starts at 1 and becomes one more than the highest rev in the audit table for this id
        ' whenever the query returns a row.
        Dim j As Integer = 1

        strSQL = "SELECT max(rev) FROM sim_regra_royalties_tipo_nota_aud WHERE id=" & regraID

        Using consulta As NpgsqlConnection = ConexaoDB.GetConnection("")
            consulta.Open()

            Using dr = getReader(consulta, strSQL)
                While dr.Read
                    j = mCInt(dr(0)) + 1
                End While
            End Using
        End Using

        Dim existe As Boolean = False
        ' existe ends up True when a row with this id already exists. That value goes to SalvarSql
        ' for the rule header.
        strSQL = "SELECT COUNT(id) FROM sim_regra_royalties_tipo_nota where id=" & Me.regraID

        Using consulta As NpgsqlConnection = ConexaoDB.GetConnection("")
            consulta.Open()

            Using dr = getReader(consulta, strSQL)
                While dr.Read
                    If CType(dr(0), Integer) > 0 Then
                        existe = True
                    End If
                End While
            End Using
        End Using

        ' Only a rule not yet stored must start strictly after today: a start date equal to today
        ' gives Compare <= 0 and is rejected. Edited rules skip this check, so a rule that is
        ' already running can still be saved.
        If existe = False Then
            If Date.Compare(CType(txtDataValidadeInicial.Text, DateTime), Today) <= 0 Then
                MsgBox("A Data Inicial de Validade deve ser maior que a data de hoje.", MsgBoxStyle.OkOnly, "Impossível salvar")
                Exit Sub
            End If
        End If

        ' camposn holds the non-key columns and camposc the key columns. Values go in already
        ' formatted as SQL literals, and SalvarSql receives both with the existe flag.
        Dim camposn = New Dictionary(Of String, String)
        Dim camposc = New Dictionary(Of String, String)

        Dim nomeTabela As String = "sim_regra_royalties_tipo_nota"

        ' The name is stored as typed while the description is upper-cased; the uniqueness check
        ' above compares trimmed, upper-cased names.
        camposn.Add("sim_nome", cSQLString(txtNome.Text))
        camposn.Add("modificationdate", cTimeStampSQL(Now))

        ' registrationdate is written only when the row is first created, so later edits keep the
        ' original value.
        If existe = False Then
            camposn.Add("registrationdate", cTimeStampSQL(Now))
        End If

        camposn.Add("sim_descricao", cSQLString(UCase(txtDescricao.Text)))
        Dim licenciadoID As Object = CType(cbxLicenciado.SelectedItem, MeuItemData).Valor
        camposn.Add("sim_licensed_id", licenciadoID)
        camposn.Add("sim_data_validade_inicial", cDateSQL(txtDataValidadeInicial.Text))
        camposn.Add("sim_data_validade_final", cDateSQL(txtDataValidadeFinal.Text))
        camposn.Add("sim_tipo_pessoa", cSQLString(cbxTipoPessoa.Text))

        ' The key comes from lblId, which Load and carregarDadosRegra set to regraID.
        camposc.Add("id", cSQLNumber(lblId.Text))

        ' Flags are written as the quoted text 'True' or 'False', which is the form
        ' carregarDadosRegra compares against when reading.
        If chkAtivo.Checked = True Then
            camposn.Add("sim_active", "'True'")
        Else
            camposn.Add("sim_active", "'False'")
        End If

        If chkIPI.Checked = True Then
            camposn.Add("sim_cobra_ipi", "'True'")
        Else
            camposn.Add("sim_cobra_ipi", "'False'")
        End If

        If chkST.Checked = True Then
            camposn.Add("sim_cobra_st", "'True'")
        Else
            camposn.Add("sim_cobra_st", "'False'")
        End If

        If chkICMS.Checked = True Then
            camposn.Add("sim_desconta_icms", "'True'")
        Else
            camposn.Add("sim_desconta_icms", "'False'")
        End If

        If chkPis.Checked = True Then
            camposn.Add("sim_desconta_pis", "'True'")
        Else
            camposn.Add("sim_desconta_pis", "'False'")
        End If

        If chkCofins.Checked = True Then
            camposn.Add("sim_desconta_cofins", "'True'")
        Else
            camposn.Add("sim_desconta_cofins", "'False'")
        End If

        If chkDesconto.Checked = True Then
            camposn.Add("sim_descontadesconto", "'True'")
        Else
            camposn.Add("sim_descontadesconto", "'False'")
        End If

        If chkSuframa.Checked = True Then
            camposn.Add("sim_descontasuframa", "'True'")
        Else
            camposn.Add("sim_descontasuframa", "'False'")
        End If

        If chkFrete.Checked = True Then
            camposn.Add("sim_descontafrete", "'True'")
        Else
            camposn.Add("sim_descontafrete", "'False'")
        End If

        ' Header and rows share one connection. A non-empty return from SalvarSql means failure. A
        ' failing header stops everything; a failing row stops the loop, so earlier rows stay
        ' written and the countries are not saved.
        Using consulta As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim retorno As String
            consulta.Open()
            retorno = SalvarSql(consulta, camposc, camposn, nomeTabela, existe)

            If retorno <> "" Then
                MsgBox("Erro ao salvar regra.", MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If

            nomeTabela = "sim_regra_tipo_nota"

            ' Each row is keyed by rule id and note-type id. An insert is tried first; if the
            ' error text mentions "duplicar" or "duplicate", the same values are saved again with
            ' the update flag. For example, a note type saved in an earlier session fails on
            ' insert and is then updated with the new royalty and active state.
            For i As Integer = 0 To Me.dtgRegraCadastro.RowCount - 1
                camposc.Clear()
                camposn.Clear()

                camposc.Add("sim_regra_tipo_nota_id", regraID)
                camposc.Add("sim_tipo_nota_id", mCInt(dtgRegraCadastro.Item("id", i).Value))
                camposn.Add("sim_royalties", cSQLNumber(mCDec(dtgRegraCadastro.Item("royalties", i).Value)))

                ' An empty ativo cell does not equal "True", so the row is stored as inactive.
                If dtgRegraCadastro.Item("ativo", i).Value = "True" Then
                    camposn.Add("sim_active", "'True'")
                Else
                    camposn.Add("sim_active", "'False'")
                End If
                existe = False

                retorno = ""
                retorno = SalvarSql(consulta, camposc, camposn, nomeTabela, False)

                If retorno.ToLower.Contains("duplicar") Or retorno.ToLower.Contains("duplicate") Then
                    retorno = ""
                    retorno = SalvarSql(consulta, camposc, camposn, nomeTabela, True)
                End If

                If retorno <> "" Then
                    MsgBox("Erro ao salvar regra.", MsgBoxStyle.Critical, "Erro")
                    Exit Sub
                End If
            Next
        End Using

        ' Countries are synced only after the header and every row have saved.
        If Not IsNothing(listaPaíses) Then
            salvaPaises(listaPaíses)
        End If

        MsgBox("Regra cadastrada com sucesso.", MsgBoxStyle.Information, "Sucesso")

        ' Closing runs FormClosing, which refreshes the rule list.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Reloads the rules in frmRoyaltiesTipoNota on every close, including Escape and a cancelled
    ''' save.
    ''' </summary>
    Private Sub frmCadastrarRoyaltiesTipoNota_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        frmRoyaltiesTipoNota.carregarRegras()
    End Sub

    ''' <summary>
    ''' Moves a row back to the available grid only if it is Lavender, meaning it was added in this
    ''' session. Only columns 0 to ColumnCount - 3 are copied, so the last two rule-grid columns are
    ''' dropped. The grids are resized even when nothing moved.
    ''' </summary>
    Private Sub dtgRegraCadastro_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgRegraCadastro.CellDoubleClick
        If e.RowIndex >= 0 And viewmode = False Then

            If dtgRegraCadastro.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Lavender Then

                dtgTipoNotas.Rows.Add()

                For i As Integer = 0 To dtgRegraCadastro.ColumnCount - 3
                    dtgTipoNotas.Item(i, Me.dtgTipoNotas.RowCount - 1).Value = dtgRegraCadastro.Item(i, e.RowIndex).Value
                Next

                dtgRegraCadastro.Rows.RemoveAt(e.RowIndex)
            End If

            dtgTipoNotas.AutoResizeColumns()
            dtgRegraCadastro.AutoResizeColumns()
        End If
    End Sub

    ''' <summary>
    ''' Moves an available note type into the rule grid unless its text is Silver. The new row is
    ''' marked Lavender so it can be moved back, gets the suggested royalty, its cells are copied by
    ''' column index, it is marked active, and it is then removed from the source grid.
    ''' </summary>
    Private Sub dtgTipoNotas_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgTipoNotas.CellContentDoubleClick
        If e.RowIndex >= 0 And viewmode = False Then

            If dtgTipoNotas.Rows(e.RowIndex).DefaultCellStyle.ForeColor <> Color.Silver Then


                dtgRegraCadastro.Rows.Add()

                dtgRegraCadastro.Rows(Me.dtgRegraCadastro.RowCount - 1).DefaultCellStyle.BackColor = Color.Lavender


                For i As Integer = 0 To dtgTipoNotas.ColumnCount - 1
                    dtgRegraCadastro.Item("royalties", Me.dtgRegraCadastro.RowCount - 1).Value = Me.txtRoyaltySugerido.Text
                    dtgRegraCadastro.Item(i, Me.dtgRegraCadastro.RowCount - 1).Value = Me.dtgTipoNotas.Item(i, e.RowIndex).Value

                Next
                Me.dtgRegraCadastro.Item("ativo", Me.dtgRegraCadastro.RowCount - 1).Value = True

                Me.dtgTipoNotas.Rows.RemoveAt(e.RowIndex)
            End If


            dtgTipoNotas.AutoResizeColumns()
            dtgRegraCadastro.AutoResizeColumns()
        End If
    End Sub

    ''' <summary>
    ''' Copies every visible available row into the rule grid as active, then clears the whole
    ''' available grid. These rows are not Lavender and get no royalty, so save will ask for a
    ''' multiplier on each one.
    ''' </summary>
    Private Sub btnCarregarCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCarregarCli.Click
        For i As Integer = 0 To Me.dtgTipoNotas.RowCount - 1

            If dtgTipoNotas.Rows(i).Visible Then
                Me.dtgRegraCadastro.Rows.Add()

                For c As Integer = 0 To Me.dtgTipoNotas.ColumnCount - 1
                    Me.dtgRegraCadastro.Item(c, Me.dtgRegraCadastro.RowCount - 1).Value = Me.dtgTipoNotas.Item(c, i).Value
                    Me.dtgRegraCadastro.Item("ativo", Me.dtgRegraCadastro.RowCount - 1).Value = True
                Next
            End If
        Next

        Me.dtgTipoNotas.Rows.Clear()


    End Sub

    Private Sub txtRoyaltySugerido_TextChanged(sender As Object, e As EventArgs) Handles txtRoyaltySugerido.TextChanged

        Dim mRoyalties As Double = mCDecCulture(Me.txtRoyaltySugerido.Text, "N0")

    End Sub

    ''' <summary>
    ''' Opens the country dialog with the current list and view mode, then takes the dialog's list
    ''' as the new selection. Nothing is stored until the rule is saved.
    ''' </summary>
    Private Sub btnPaises_Click(sender As Object, e As EventArgs) Handles btnPaises.Click
        Dim f As frmPaíses = New frmPaíses(listaPaíses, viewmode)
        f.ShowDialog()
        listaPaíses = f.getPaises()

        atualizaLabelPais()
    End Sub

    ''' <summary>
    ''' Appends the stored countries for this rule to the list without clearing it; Load calls it
    ''' once.
    ''' </summary>
    Private Sub carregaListaPaises()
        Dim query = String.Format("SELECT pais FROM sim_regra_royalties_tipo_nota_paises WHERE id_regra={0};", regraID)

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, query)
                Do While dr.Read
                    Me.listaPaíses.Add(dr("pais"))
                Loop
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Syncs the stored countries with the selection as a diff. Countries only in the database are
    ''' deleted, countries only in the selection are inserted, and unchanged ones are left alone.
    ''' For example, stored {A, B} and selected {B, C} delete A and insert C.
    ''' </summary>
    Private Sub salvaPaises(selectedCountries As List(Of String))
        Dim paisesBd As List(Of String) = New List(Of String)
        Dim paisesAdd As List(Of String) = New List(Of String)
        Dim paisesDel As List(Of String) = New List(Of String)
        Dim query As String

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            query = String.Format("SELECT pais FROM sim_regra_royalties_tipo_nota_paises WHERE id_regra={0}", regraID)
            Using dr As IDataReader = getReader(conn, query)
                Do While dr.Read
                    paisesBd.Add(dr("pais"))
                Loop
            End Using
        End Using

        For Each selCountry In selectedCountries
            If Not paisesBd.Contains(selCountry) Then
                paisesAdd.Add(selCountry)
            End If
        Next

        For Each pais In paisesBd
            If Not selectedCountries.Contains(pais) Then
                paisesDel.Add(pais)
            End If
        Next

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()

            For Each pais In paisesDel
                Using cmd As New NpgsqlCommand
                    cmd.CommandText = String.Format("DELETE FROM sim_regra_royalties_tipo_nota_paises WHERE id_regra={0} AND pais=@pais;", regraID)
                    cmd.Parameters.AddWithValue("@pais", pais)
                    cmd.Connection = conn
                    cmd.ExecuteNonQuery()
                End Using
            Next

            For Each pais In paisesAdd
                Using cmd As New NpgsqlCommand
                    ' The insert lists no columns, so its values follow the table's column order:
                    ' rule id first, then the country.
                    cmd.CommandText = String.Format("INSERT INTO sim_regra_royalties_tipo_nota_paises VALUES({0}, @pais);", regraID)
                    cmd.Parameters.AddWithValue("@pais", pais)
                    cmd.Connection = conn
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Shows at most the first five countries, with a space after the colon for the first and a
    ''' comma before each of the rest. Text longer than 46 characters is cut to 44 characters plus
    ''' "...", for 47 in all.
    ''' </summary>
    Private Sub atualizaLabelPais()
        txtPaises.Text = "Países:"
        If listaPaíses.Count > 0 Then
            For Each pais As String In listaPaíses.Take(5)
                If txtPaises.Text.EndsWith(":") Then
                    txtPaises.Text &= " " & pais
                Else
                    txtPaises.Text &= ", " & pais
                End If
            Next
        End If

        If txtPaises.Text.Length > 46 Then
            txtPaises.Text = txtPaises.Text.Substring(0, 44) & "..."
        End If
    End Sub
End Class
