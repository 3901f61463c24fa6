' Edits one marketing royalty rule, along with the note types it covers and the countries it
' applies to. Load fills two grids: dtgTipoNotas holds note types not yet linked to the rule, and
' dtgRegraCadastro holds the rule's own note types. Double clicks move rows between the two grids.
' Saving validates the input, rejects a duplicate name and any note type already active in another
' overlapping rule of the same licensee, then writes the header, each grid row and the country
' list in that order. Callers set regraID, acao and viewmode before the form loads; closing the
' form always refreshes frmRoyaltiesMktTipoNota.
Imports Npgsql

Public Class frmCadastrarRoyaltiesMktTipoNota

    ''' <summary>
    ''' Shared query buffer; every method that queries overwrites it before use, so no query text
    ''' survives between calls.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Key of the rule for every read and write here, including the insert of a new rule, where it
    ''' is passed as the id column, so it must be set before Load.
    ''' </summary>
    Public regraID As Integer
    ''' <summary>
    ''' Filled from licensed.sim_royalties whenever a licensee is committed in the combo or Load
    ''' calls that handler.
    ''' </summary>
    Dim royaltyLicenciado As Double = 0.0
    ''' <summary>
    ''' When True, Load disables the inputs and hides the save controls, and both grid double-click
    ''' handlers do nothing.
    ''' </summary>
    Public viewmode As Boolean
    Public usarConexao As String
    ''' <summary>
    ''' Only "editar" and "visualizar" make Load read the stored rule; any other value leaves the
    ''' form blank for a new rule.
    ''' </summary>
    Public acao As String
    ''' <summary>
    ''' Working set of selected countries: read from the database in Load, replaced by the countries
    ''' dialog, and written back by salvaPaises only after a successful save.
    ''' </summary>
    Dim listaPaíses As New List(Of String)

    Private Sub frmCadastrarRoyaltiesTipoNota_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' cbxTipoPessoa is not cleared before its three options are added, so it assumes a fresh
        ' form instance.
        cbxLicenciado.Items.Clear()
        cbxTipoPessoa.Items.Add("J")
        cbxTipoPessoa.Items.Add("F")
        cbxTipoPessoa.Items.Add("A")
        lblId.Text = regraID
        dtgRegraCadastro.AllowUserToAddRows = False
        dtgTipoNotas.AllowUserToAddRows = False

        ' Both lookup lists must be filled before carregarDadosRegra, which selects the stored
        ' licensee by scanning cbxLicenciado's items.
        carregaDadosTipoNota()
        carregaLicenciado()
        ' A new rule defaults to tomorrow for both dates, which satisfies the save rule that a new
        ' rule must start after today; editing overwrites these with the stored dates.
        txtDataValidadeInicial.Text = Today.AddDays(+1)
        txtDataValidadeFinal.Text = Today.AddDays(+1)
        If (acao = "editar") Or (acao = "visualizar") Then carregarDadosRegra()

        ' Called directly so royaltyLicenciado reflects a licensee preselected by
        ' carregarDadosRegra; for a new rule the combo text is empty and the handler does nothing.
        cbxLicenciado_SelectionChangeCommitted(sender, e)

        If viewmode Then
            btnSalvar.Visible = False
            gbxDados.Enabled = False
            dtgRegraCadastro.ReadOnly = True
            btnCarregarCli.Visible = False
            grupoBtnSalvar.Visible = False
            chkIPI.Enabled = False
            chkST.Enabled = False
            chkICMS.Enabled = False
            chkPis.Enabled = False
            chkCofins.Enabled = False
            chkFrete.Enabled = False
            chkDesconto.Enabled = False
            chkSuframa.Enabled = False
        End If

        carregaListaPaises()
        atualizaLabelPais()


        ' Context menu on the rule grid; each handler is attached to Items(Count - 1), the item
        ' added just before it, so every Add must stay directly above its AddHandler.
        Dim cms As New ContextMenuStrip

        cms.Items.Add("Pesquisar esta célula.")
        AddHandler cms.Items(cms.Items.Count - 1).Click, New EventHandler(Sub() filtracelula())
        cms.Items.Add("Digitar texto para pesquisa.")
        AddHandler cms.Items(cms.Items.Count - 1).Click, New EventHandler(Sub() digitarTexto())
        cms.Items.Add("Mostrar tudo.")
        AddHandler cms.Items(cms.Items.Count - 1).Click, New EventHandler(Sub() exibirtudo())

        dtgRegraCadastro.ContextMenuStrip = cms

    End Sub

    ''' <summary>
    ''' Fills cbxLicenciado with MeuItemData items ordered by name; their Valor is later read back
    ''' as the licensee id when loading and saving the rule.
    ''' </summary>
    Sub carregaLicenciado()

        strSQL = "SELECT  id, name " & vbCrLf
        strSQL = strSQL & "FROM licensed" & vbCrLf
        strSQL = strSQL & "ORDER BY name" & vbCrLf

        Dim ds As New DataSet
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            ' The transaction wraps only this read and is committed right after the adapter fills
            ' the DataSet.
            Using dbTrans = cn.BeginTransaction
                Dim mCommand As New NpgsqlCommand(strSQL, cn)
                mCommand.CommandType = CommandType.Text
                Dim mAdapter As New NpgsqlDataAdapter(mCommand)
                mAdapter.Fill(ds, "licenciado")
                dbTrans.Commit()
            End Using
        End Using

        Dim dt As DataTable
        dt = ds.Tables("licenciado")

        For Each dr As Object In dt.Rows
            cbxLicenciado.Items.Add(New MeuItemData(dr("id"), dr("name")))
        Next

    End Sub

    ''' <summary>
    ''' Looks up sim_royalties for the committed licensee; if the query returned several rows, the
    ''' last row read would win.
    ''' </summary>
    Private Sub cbxLicenciado_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbxLicenciado.SelectionChangeCommitted

        ' An empty combo text skips the cast of SelectedItem, so nothing is queried while no
        ' licensee is chosen.
        If Not cbxLicenciado.Text = "" Then

            Dim mID As Integer = CType(cbxLicenciado.SelectedItem, MeuItemData).Valor

            strSQL = "SELECT sim_royalties FROM licensed WHERE id=" & mID

            Dim ds As New DataSet
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                Using dbTrans = cn.BeginTransaction
                    Dim mCommand As New NpgsqlCommand(strSQL, cn)
                    mCommand.CommandType = CommandType.Text
                    Dim mAdapter As New NpgsqlDataAdapter(mCommand)
                    mAdapter.Fill(ds, "licenciado")
                    dbTrans.Commit()
                End Using
            End Using

            Dim dt As DataTable
            dt = ds.Tables("licenciado")

            For Each dr As Object In dt.Rows
                royaltyLicenciado = mCDec(dr("sim_royalties"))
            Next

        End If

    End Sub

    ''' <summary>
    ''' Lists note types with no row in sim_regra_mkt_tipo_nota for this rule, active or not. For
    ''' example, if rule 7 already holds types 1 and 3, every other type is shown.
    ''' </summary>
    Sub carregaDadosTipoNota()

        ' The grid is cleared first, so calling this again rebuilds the list instead of appending
        ' duplicates.
        dtgTipoNotas.Rows.Clear()

        strSQL = "Select  id, sim_tipo_movimento, sim_tipo" &
                " from sim_tipo_nota l" &
                " WHERE   Not EXISTS " &
                "    (   Select  r.sim_tipo_nota_id " &
                "        From sim_regra_mkt_tipo_nota r " &
                "        Where r.sim_tipo_nota_id = l.id  and r.sim_regra_mkt_tipo_nota_id = " & regraID & " )  order by sim_tipo "

        Dim ds As New DataSet
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            Using dbTrans = cn.BeginTransaction
                Dim mCommand As New NpgsqlCommand(strSQL, cn)
                mCommand.CommandType = CommandType.Text
                Dim mAdapter As New NpgsqlDataAdapter(mCommand)
                mAdapter.Fill(ds, "tipoNota")
                dbTrans.Commit()
            End Using
        End Using

        Dim dt As DataTable
        dt = ds.Tables("tipoNota")

        ' Cells are filled in column order, and the double-click handlers later copy these rows
        ' into dtgRegraCadastro by column index, so both grids must keep their first columns in
        ' the same order.
        For Each dr As Object In dt.Rows

            dtgTipoNotas.Rows.Add()
            dtgTipoNotas.Item("tipoNotaID", dtgTipoNotas.RowCount - 1).Value = dr("id")
            dtgTipoNotas.Item("tipoMovimento", dtgTipoNotas.RowCount - 1).Value = dr("sim_tipo_movimento")
            dtgTipoNotas.Item("tipoNota", dtgTipoNotas.RowCount - 1).Value = dr("sim_tipo")

        Next

        dtgTipoNotas.AutoResizeColumns()

    End Sub


    Sub filtracelula()

        ' With no current cell there is no value or column to filter on, so the action is skipped.
        If dtgRegraCadastro.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(dtgRegraCadastro, dtgRegraCadastro.CurrentCell.Value, dtgRegraCadastro.CurrentCell.ColumnIndex)

    End Sub

    Sub digitarTexto()

        If dtgRegraCadastro.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(dtgRegraCadastro, dtgRegraCadastro.CurrentCell.ColumnIndex)

    End Sub

    Sub exibirtudo()

        mostrarTudo(dtgRegraCadastro)

    End Sub

    ''' <summary>
    ''' Escape closes the form, which still triggers the list refresh in FormClosing; Enter is
    ''' turned into Tab to move to the next control.
    ''' </summary>
    Private Sub frmCadastrarRoyaltiesTipoNota_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If

    End Sub

    ''' <summary>
    ''' Reads the rule header into the controls, locks the name and licensee so they cannot change
    ''' on edit, then loads the rule's note-type rows into dtgRegraCadastro.
    ''' </summary>
    Sub carregarDadosRegra()

        lblId.Text = regraID
        Dim intLicenciado As Integer = 0

        strSQL = "Select  sim_nome, sim_descricao, sim_licensed_id, sim_data_validade_inicial, sim_data_validade_final, sim_cobra_ipi, sim_cobra_st, sim_desconta_icms, sim_desconta_pis, sim_desconta_cofins, sim_descontadesconto, sim_descontasuframa, sim_descontafrete, sim_tipo_pessoa, sim_active" & vbCrLf
        strSQL = strSQL & "FROM sim_regra_mkt_royalties_tipo_nota" & vbCrLf
        strSQL = strSQL & "WHERE id=" & regraID & vbCrLf

        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            Using dr = GalrovioMod.getReader(cn, strSQL)
                While dr.Read
                    ' Prefixing with "" makes a DBNull column an empty string instead of raising
                    ' an error.
                    txtNome.Text = "" & dr("sim_nome")
                    txtDescricao.Text = "" & dr("sim_descricao")
                    intLicenciado = mCInt(dr("sim_licensed_id"))
                    txtDataValidadeInicial.Text = "" & dr("sim_data_validade_inicial")
                    txtDataValidadeFinal.Text = "" & dr("sim_data_validade_final")
                    txtNome.Enabled = False
                    cbxLicenciado.Enabled = False

                    ' Flags are compared with the text "True", the same form btnSalvar_Click
                    ' writes; a null or any other value leaves the box unchecked.
                    chkIPI.Checked = "" & dr("sim_cobra_ipi") = "True"
                    chkST.Checked = "" & dr("sim_cobra_st") = "True"
                    chkICMS.Checked = "" & dr("sim_desconta_icms") = "True"
                    chkPis.Checked = "" & dr("sim_desconta_pis") = "True"
                    chkCofins.Checked = "" & dr("sim_desconta_cofins") = "True"
                    chkFrete.Checked = "" & dr("sim_descontafrete") = "True"
                    chkDesconto.Checked = "" & dr("sim_descontadesconto") = "True"
                    chkSuframa.Checked = "" & dr("sim_descontasuframa") = "True"
                    cbxTipoPessoa.Text = "" & dr("sim_tipo_pessoa")
                    ' chkAtivo is only ever set here, never cleared, so its designer default
                    ' applies when the stored value is not "True".
                    If "" & dr("sim_active") = "True" Then
                        chkAtivo.Checked = True
                    End If

                End While
            End Using

            ' Selects the combo entry whose id equals the stored licensee; if none matches, the
            ' combo keeps no selection and a later save stops at the licensee check.
            For y As Integer = 0 To cbxLicenciado.Items.Count - 1
                Dim valor As Integer = CType(cbxLicenciado.Items(y), MeuItemData).Valor
                If valor = intLicenciado Then
                    cbxLicenciado.SelectedIndex = y
                End If
            Next

            ' These rows are not painted Lavender, so the rule grid's double-click handler will
            ' not move already stored note types back to the available list.
            dtgRegraCadastro.Rows.Clear()

            ' The LEFT JOIN keeps a rule row even if its note type no longer exists, showing empty
            ' type text; the ordering lists active rows first, then by type.
            strSQL = "Select regra.sim_tipo_nota_id, " &
                    " tipoNota.sim_tipo_movimento, tipoNota.sim_tipo, regra.sim_royalties, regra.sim_active " & vbCrLf

            strSQL = strSQL & " FROM sim_regra_mkt_tipo_nota regra LEFT JOIN sim_tipo_nota tipoNota " & vbCrLf
            strSQL = strSQL & " On regra.sim_tipo_nota_id=tipoNota.id" & vbCrLf

            strSQL = strSQL & " WHERE regra.sim_regra_mkt_tipo_nota_id = " & regraID & vbCrLf

            strSQL = strSQL & " ORDER BY regra.sim_active DESC, tipoNota.sim_tipo"


            Using dr = GalrovioMod.getReader(cn, strSQL)
                While dr.Read
                    dtgRegraCadastro.Rows.Add()
                    dtgRegraCadastro.Item("id", dtgRegraCadastro.RowCount - 1).Value = mCInt(dr("sim_tipo_nota_id"))
                    dtgRegraCadastro.Item("tipoMovimentoCad", dtgRegraCadastro.RowCount - 1).Value = dr("sim_tipo_movimento") & ""
                    dtgRegraCadastro.Item("tipoNotaCad", dtgRegraCadastro.RowCount - 1).Value = "" & dr("sim_tipo")
                    dtgRegraCadastro.Item("royalties", dtgRegraCadastro.RowCount - 1).Value = mCDec(dr("sim_royalties"))
                    If "" & dr("sim_active") = "True" Then dtgRegraCadastro.Item("ativo", dtgRegraCadastro.RowCount - 1).Value = True
                End While
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure: required fields, date order,
    ''' royalties on every row, unique name, then note types clashing with other rules. Only after
    ''' all pass does it confirm and write.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click

        If txtDescricao.Text = "" Then
            MsgBox("Informe  a descrição da regra.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If txtNome.Text = "" Then
            MsgBox("Informe o nome da regra.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If cbxTipoPessoa.Text = "" Then
            MsgBox("Informe o tipo de pessoa da regra.", MsgBoxStyle.OkOnly, "Impossível salvar")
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

        ' CDate raises an error on text that is not a date. Equal dates pass; a final date of
        ' 09/05 with an initial date of 10/05 gives a negative Compare and is rejected.
        Dim dtFinal = CDate(txtDataValidadeFinal.Text)
        Dim dtInicial = CDate(txtDataValidadeInicial.Text)
        Select Case DateTime.Compare(dtFinal, dtInicial)
            Case Is < 0
                MsgBox("A data final não pode ser menor que a data inicial.", MsgBoxStyle.OkOnly, "Impossível salvar")
                Exit Sub
        End Select

        ' Any row whose royalties cell is Nothing or empty blocks the save; rows added by
        ' btnCarregarCli start without a value, so they need one typed in.
        For x As Integer = 0 To dtgRegraCadastro.RowCount - 1
            If dtgRegraCadastro.Item("royalties", x).Value & "" = "" Then
                MsgBox("Informe os multiplicador(es) de royalties de todo(s) o(s) tipo de nota(s).", MsgBoxStyle.Critical, "Impossível salvar")
                Exit Sub

            End If
        Next

        Dim valido As Boolean = True

        ' id<>regraID keeps the rule being edited from matching its own name. Stored names are
        ' trimmed and upper-cased and compared with the typed name after trim and upper case.
        strSQL = "Select COUNT(0) FROM sim_regra_mkt_royalties_tipo_nota WHERE id<>" & regraID & " And UPPER(TRIM(sim_nome))=" & cSQLString(UCase(Trim(txtNome.Text)))

        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            Using dr = GalrovioMod.getReader(cn, strSQL)
                While dr.Read
                    If mCInt(dr(0)) > 0 Then
                        valido = False
                    End If
                End While
            End Using
        End Using

        If valido = False Then

            MsgBox("Esta regra ja existe no sistema.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub

        End If

        ' Builds a comma-separated list of the ids of the checked rows; unchecked rows are left
        ' out of the clash check.
        Dim sIdRegra As String = ""
        For x As Integer = 0 To dtgRegraCadastro.RowCount - 1

            If dtgRegraCadastro.Item("ativo", x).Value = True Then

                If sIdRegra = "" Then
                    sIdRegra = cSQLString(dtgRegraCadastro.Item("id", x).Value)
                Else
                    sIdRegra = sIdRegra & "," & cSQLString(dtgRegraCadastro.Item("id", x).Value)
                End If

            End If

        Next

        Dim mAux As String = ""
        Dim lic = CType(cbxLicenciado.SelectedItem, MeuItemData).Valor

        ' With no active row the clash query is skipped and mAux stays empty.
        If sIdRegra <> "" Then

            ' Finds other rules of the same licensee that hold any of these note types as active
            ' and whose validity range intersects the new one. The four OR branches cover an
            ' existing rule that contains the new start, lies inside the new range, contains the
            ' new end, or spans the whole range. For example, a new range of 01/03 to 31/03 and an
            ' existing one of 15/02 to 10/03 match the first branch.
            strSQL = "Select  regra.sim_nome, " & vbCrLf
            strSQL = strSQL & "regraTipoNotas.sim_tipo_nota_id, " & vbCrLf
            strSQL = strSQL & "tipoNota.sim_tipo " & vbCrLf
            strSQL = strSQL & "From sim_regra_mkt_royalties_tipo_nota regra " & vbCrLf
            strSQL = strSQL & "Left Join sim_regra_mkt_tipo_nota regraTipoNotas " & vbCrLf
            strSQL = strSQL & "     On regra.id = regraTipoNotas.sim_regra_mkt_tipo_nota_id " & vbCrLf
            strSQL = strSQL & "Left Join sim_tipo_nota tipoNota " & vbCrLf
            strSQL = strSQL & "     On regraTipoNotas.sim_tipo_nota_id = tipoNota.id " & vbCrLf
            strSQL = strSQL & "WHERE regra.id<>" & regraID & vbCrLf
            strSQL = strSQL & "And regra.sim_licensed_id=" & lic & vbCr & vbLf
            strSQL = strSQL & "And regraTipoNotas.sim_active='True'" & vbCrLf
            strSQL = strSQL & "AND regraTipoNotas.sim_tipo_nota_id IN (" & sIdRegra & ")" & vbCrLf
            strSQL = strSQL & "AND ((regra.sim_data_validade_Inicial<=" & cDateSQL(txtDataValidadeInicial.Text) & " AND regra.sim_data_validade_final>=" & cDateSQL(txtDataValidadeInicial.Text) & ")" & vbCrLf
            strSQL = strSQL & "OR (regra.sim_data_validade_Inicial>=" & cDateSQL(txtDataValidadeInicial.Text) & " AND regra.sim_data_validade_final<=" & cDateSQL(txtDataValidadeFinal.Text) & ")" & vbCrLf
            strSQL = strSQL & "OR (regra.sim_data_validade_Inicial<=" & cDateSQL(txtDataValidadeFinal.Text) & " AND regra.sim_data_validade_final>=" & cDateSQL(txtDataValidadeFinal.Text) & ")" & vbCrLf
            strSQL = strSQL & "OR (regra.sim_data_validade_Inicial<=" & cDateSQL(txtDataValidadeInicial.Text) & " AND regra.sim_data_validade_final>=" & cDateSQL(txtDataValidadeFinal.Text) & "))" & vbCrLf


            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                Using dr = GalrovioMod.getReader(cn, strSQL)
                    While dr.Read
                        ' Each clashing row adds one line naming the rule and the note type, so
                        ' the message lists every conflict.
                        mAux = mAux & "Regra: " & dr("sim_nome") & "  Tipo regra: " & dr("sim_tipo") & vbCrLf
                    End While
                End Using
            End Using

        End If


        If mAux <> "" Then
            MsgBox("Os seguintes tipo de nota(s) já estão ativos em outra regra: " & vbCrLf & vbCrLf & mAux, MsgBoxStyle.Critical, "Erro")
            Exit Sub
        Else

            If MsgBox("Confirma cadastro?", vbOKCancel, "Confirmação") = vbCancel Then Exit Sub

            ' The rule is updated if a row with regraID already exists; otherwise it is inserted
            ' under that id.
            Dim blnUpdate As Boolean = False

            strSQL = "SELECT COUNT(id) FROM sim_regra_mkt_royalties_tipo_nota where id=" & regraID
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                Using dr = GalrovioMod.getReader(cn, strSQL)
                    While dr.Read
                        If CInt(dr(0)) > 0 Then
                            blnUpdate = True
                        End If
                    End While
                End Using
            End Using

            ' Only a new rule must start after today; editing an existing rule skips this date
            ' rule.
            If blnUpdate = False Then
                If txtDataValidadeInicial.Text <= Today Then
                    MsgBox("A Data Inicial de Validade deve ser maior que a data de hoje.", MsgBoxStyle.OkOnly, "Impossível salvar")
                    Exit Sub
                End If
            End If

            Dim Campos As New Dictionary(Of String, String)
            Dim Chaves As New Dictionary(Of String, String)
            Dim strTabela As String

            strTabela = "sim_regra_mkt_royalties_tipo_nota"

            Call Campos.Add("sim_nome", cSQLString(txtNome.Text))
            Call Campos.Add("modificationdate", cTimeStampSQL(Now))

            ' registrationdate is written only on insert, so an update keeps the original value
            ' while modificationdate is refreshed.
            If blnUpdate = False Then Call Campos.Add("registrationdate", cTimeStampSQL(Now))

            Call Campos.Add("sim_descricao", cSQLString(UCase(txtDescricao.Text)))
            Dim licen = CType(cbxLicenciado.SelectedItem, MeuItemData).Valor
            Call Campos.Add("sim_licensed_id", licen)
            Call Campos.Add("sim_data_validade_inicial", cDateSQL(txtDataValidadeInicial.Text))
            Call Campos.Add("sim_data_validade_final", cDateSQL(txtDataValidadeFinal.Text))
            Call Campos.Add("sim_tipo_pessoa", cSQLString(cbxTipoPessoa.Text))
            ' Chaves carries the key column and Campos the data columns passed to SalvarSql.
            Call Chaves.Add("id", regraID)

            ' Flags are stored as the quoted text 'True' or 'False', which is what
            ' carregarDadosRegra compares against when loading.
            If chkAtivo.Checked = True Then
                Call Campos.Add("sim_active", "'True'")
            Else
                Call Campos.Add("sim_active", "'False'")
            End If

            If chkIPI.Checked Then
                Call Campos.Add("sim_cobra_ipi", "'True'")
            Else
                Call Campos.Add("sim_cobra_ipi", "'False'")
            End If

            If chkST.Checked Then
                Call Campos.Add("sim_cobra_st", "'True'")
            Else
                Call Campos.Add("sim_cobra_st", "'False'")
            End If

            If chkICMS.Checked Then
                Call Campos.Add("sim_desconta_icms", "'True'")
            Else
                Call Campos.Add("sim_desconta_icms", "'False'")
            End If

            If chkPis.Checked Then
                Call Campos.Add("sim_desconta_pis", "'True'")
            Else
                Call Campos.Add("sim_desconta_pis", "'False'")
            End If

            If chkCofins.Checked Then
                Call Campos.Add("sim_desconta_cofins", "'True'")
            Else
                Call Campos.Add("sim_desconta_cofins", "'False'")
            End If

            If chkDesconto.Checked Then
                Call Campos.Add("sim_descontadesconto", "'True'")
            Else
                Call Campos.Add("sim_descontadesconto", "'False'")
            End If

            If chkSuframa.Checked Then
                Call Campos.Add("sim_descontasuframa", "'True'")
            Else
                Call Campos.Add("sim_descontasuframa", "'False'")
            End If

            If chkFrete.Checked Then
                Call Campos.Add("sim_descontafrete", "'True'")
            Else
                Call Campos.Add("sim_descontafrete", "'False'")
            End If

            ' The header is written first; any non-empty text returned by SalvarSql is an error
            ' and stops the save before any note-type row is written.
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                Dim ret As String
                ret = SalvarSql(cn, Chaves, Campos, strTabela, blnUpdate)
                If Not ret = "" Then
                    MsgBox("Erro ao salvar regra.", MsgBoxStyle.Critical, "Erro")
                    Exit Sub
                Else

                    strTabela = "sim_regra_mkt_tipo_nota"

                    ' Each grid row is keyed by rule id and note type id. An insert is tried
                    ' first, and when the error text mentions a duplicate (in Portuguese or
                    ' English) the same values are written again as an update.
                    For x As Integer = 0 To dtgRegraCadastro.RowCount - 1

                        Chaves.Clear()
                        Campos.Clear()

                        Call Chaves.Add("sim_regra_mkt_tipo_nota_id", regraID)
                        Call Chaves.Add("sim_tipo_nota_id", mCInt(dtgRegraCadastro.Item("id", x).Value))
                        Call Campos.Add("sim_royalties", cSQLNumber(mCDec(dtgRegraCadastro.Item("royalties", x).Value)))
                        If dtgRegraCadastro.Item("ativo", x).Value = "True" Then
                            Call Campos.Add("sim_active", "'True'")
                        Else
                            Call Campos.Add("sim_active", "'False'")
                        End If

                        blnUpdate = False
                        ret = ""
                        ret = SalvarSql(cn, Chaves, Campos, strTabela, False)

                        If ret.ToLower.Contains("duplicar") Or ret.ToLower.Contains("duplicate") Then
                            ret = ""
                            ret = SalvarSql(cn, Chaves, Campos, strTabela, True)
                        End If
                        ' An error on any other row stops the loop; the header and the rows
                        ' written before it stay saved, and countries are not saved.
                        If Not ret = "" Then
                            MsgBox("Erro ao salvar regra.", MsgBoxStyle.Critical, "Erro")
                            Exit Sub
                        End If

                    Next x

                End If
            End Using

            ' Countries are synchronized only after the header and every row have been written.
            If Not IsNothing(listaPaíses) Then Call salvaPaises(listaPaíses)

            MsgBox("Regra cadastrada com sucesso.", MsgBoxStyle.Information, "Sucesso")

            Me.Close()

        End If

    End Sub


    ''' <summary>
    ''' Every close, whether from save, Escape or the window button, reloads the rule list on
    ''' frmRoyaltiesMktTipoNota.
    ''' </summary>
    Private Sub frmCadastrarRoyaltiesTipoNota_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        frmRoyaltiesMktTipoNota.carregarRegras()
    End Sub

    ''' <summary>
    ''' Only Lavender rows, the ones added from the available grid by double click and not yet
    ''' saved, can be moved back. All but the last two columns are copied, so the available grid
    ''' gets just the note-type columns.
    ''' </summary>
    Private Sub dtgRegraCadastro_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgRegraCadastro.CellDoubleClick

        If e.RowIndex >= 0 And Not viewmode Then

            If dtgRegraCadastro.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Lavender Then

                dtgTipoNotas.Rows.Add()
                For cols As Integer = 0 To dtgRegraCadastro.ColumnCount - 3
                    dtgTipoNotas.Item(cols, dtgTipoNotas.RowCount - 1).Value = dtgRegraCadastro.Item(cols, e.RowIndex).Value
                Next
                dtgRegraCadastro.Rows.RemoveAt(e.RowIndex)

            End If

            dtgTipoNotas.AutoResizeColumns()
            dtgRegraCadastro.AutoResizeColumns()

        End If

    End Sub

    ''' <summary>
    ''' Moves a note type into the rule, except rows drawn in Silver. The new row is painted
    ''' Lavender so a double click can undo it, gets the suggested royalty text, and is marked
    ''' active.
    ''' </summary>
    Private Sub dtgTipoNotas_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgTipoNotas.CellContentDoubleClick

        If e.RowIndex >= 0 And Not viewmode Then

            If Not dtgTipoNotas.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Silver Then

                dtgRegraCadastro.Rows.Add()
                dtgRegraCadastro.Rows(dtgRegraCadastro.RowCount - 1).DefaultCellStyle.BackColor = Color.Lavender
                ' Cells are copied by index, so the available grid's columns must line up with the
                ' first columns of the rule grid.
                For cols As Integer = 0 To dtgTipoNotas.ColumnCount - 1
                    dtgRegraCadastro.Item("royalties", dtgRegraCadastro.RowCount - 1).Value = txtRoyaltySugerido.Text
                    dtgRegraCadastro.Item(cols, dtgRegraCadastro.RowCount - 1).Value = dtgTipoNotas.Item(cols, e.RowIndex).Value
                Next
                dtgRegraCadastro.Item("ativo", dtgRegraCadastro.RowCount - 1).Value = True
                dtgTipoNotas.Rows.RemoveAt(e.RowIndex)

            End If

            dtgTipoNotas.AutoResizeColumns()
            dtgRegraCadastro.AutoResizeColumns()

        End If

    End Sub

    ''' <summary>
    ''' Adds every row still visible after filtering to the rule as active, then clears the
    ''' available grid completely. These rows are not Lavender, so they cannot be moved back, and
    ''' their royalties start empty.
    ''' </summary>
    Private Sub btnCarregarCli_Click(sender As Object, e As EventArgs) Handles btnCarregarCli.Click

        For x As Integer = 0 To dtgTipoNotas.RowCount - 1
            If dtgTipoNotas.Rows(x).Visible Then

                dtgRegraCadastro.Rows.Add()

                For y As Integer = 0 To dtgTipoNotas.ColumnCount - 1
                    dtgRegraCadastro.Item(y, dtgRegraCadastro.RowCount - 1).Value = dtgTipoNotas.Item(y, x).Value
                    dtgRegraCadastro.Item("ativo", dtgRegraCadastro.RowCount - 1).Value = True
                Next

            End If
        Next

        dtgTipoNotas.Rows.Clear()

    End Sub

    Private Sub txtRoyaltySugerido_TextChanged(sender As Object, e As EventArgs) Handles txtRoyaltySugerido.TextChanged
        Dim royaltiesLicenciadoSugerido As Double = mCDecCulture(txtRoyaltySugerido.Text, "N0")
    End Sub

    ''' <summary>
    ''' The dialog receives the current list and the view mode; its returned list replaces
    ''' listaPaíses, which reaches the database only when the rule is saved.
    ''' </summary>
    Private Sub btnPaises_Click(sender As Object, e As EventArgs) Handles btnPaises.Click

        Dim frm As New frmPaíses(listaPaíses, viewmode)
        frm.ShowDialog()
        listaPaíses = frm.getPaises()
        atualizaLabelPais()

    End Sub

    ''' <summary>
    ''' Appends the stored countries of regraID to listaPaíses without clearing it, so it relies on
    ''' being called once per form, from Load.
    ''' </summary>
    Private Sub carregaListaPaises()

        Dim sql As String = String.Format("SELECT pais FROM sim_regra_mkt_royalties_tipo_nota_paises WHERE id_regra={0};", regraID)

        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")

            cn.Open()

            Using dr = GalrovioMod.getReader(cn, sql)

                While dr.Read()
                    listaPaíses.Add(CStr(dr("pais")))
                End While

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Compares the stored countries with the selected ones and applies only the difference. For
    ''' example, stored {BR, AR} and selected {AR, UY} delete BR and insert UY.
    ''' </summary>
    Private Sub salvaPaises(selectedCountries As List(Of String))
        Const SQL_PAISES_SELECIONADOS As String = "SELECT pais FROM sim_regra_mkt_royalties_tipo_nota_paises WHERE id_regra={0}"
        Const SQL_EXCLUIR_PAIS As String = "DELETE FROM sim_regra_mkt_royalties_tipo_nota_paises WHERE id_regra=@id_regra AND pais=@pais;"
        ' The INSERT names no columns, so it relies on the table's columns being id_regra then
        ' pais.
        Const SQL_INSERIR_PAIS As String = "INSERT INTO sim_regra_mkt_royalties_tipo_nota_paises VALUES(@id_regra, @pais);"

        Dim listaPaises As New List(Of String)
        Dim paisesInserir As New List(Of String)
        Dim paisesExcluir As New List(Of String)

        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()

            Dim sql As String = String.Format(SQL_PAISES_SELECIONADOS, regraID)

            Using dr = GalrovioMod.getReader(cn, sql)

                While dr.Read()
                    listaPaises.Add(CStr(dr("pais")))
                End While

            End Using
        End Using

        For Each pais As String In selectedCountries
            If Not listaPaises.Contains(pais) Then paisesInserir.Add(pais)
        Next

        For Each pais As String In listaPaises
            If Not selectedCountries.Contains(pais) Then paisesExcluir.Add(pais)
        Next

        ' Deletes run before inserts, and each command executes on its own with no surrounding
        ' transaction.
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()

            For Each pais As String In paisesExcluir
                Using cmd As New NpgsqlCommand()
                    cmd.CommandText = SQL_EXCLUIR_PAIS
                    cmd.Connection = cn
                    cmd.Parameters.AddWithValue("id_regra", regraID)
                    cmd.Parameters.AddWithValue("pais", pais)
                    cmd.ExecuteNonQuery()
                End Using
            Next

            For Each pais As String In paisesInserir
                Using cmd As New NpgsqlCommand()
                    cmd.CommandText = SQL_INSERIR_PAIS
                    cmd.Connection = cn
                    cmd.Parameters.AddWithValue("id_regra", regraID)
                    cmd.Parameters.AddWithValue("pais", pais)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Shows at most the first five countries after "Países:", using a space before the first and
    ''' commas between the rest.
    ''' </summary>
    Private Sub atualizaLabelPais()
        txtPaises.Text = "Países:"

        If listaPaíses.Count > 0 Then

            For Each pais As String In listaPaíses.Take(5)

                If txtPaises.Text.EndsWith(":") Then
                    txtPaises.Text += " " + pais
                Else
                    txtPaises.Text += ", " + pais
                End If

            Next

        End If

        ' Text longer than 46 characters is cut to its first 44 plus "...", so a 50-character list
        ' is shown as 47 characters.
        If txtPaises.Text.Length > 46 Then
            txtPaises.Text = txtPaises.Text.Substring(0, 44) + "..."
        End If
    End Sub

End Class
