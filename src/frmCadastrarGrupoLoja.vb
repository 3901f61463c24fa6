' Edits a store group: its name, description and licensee, plus a member grid of client CPF/CNPJ
' numbers with a discount and an active flag, kept in sim_grupo_loja and sim_grupo_loja_clientes
' through Npgsql. Loading fills the licensee combo first and then the group row and its members
' for grupoID. Members are added by double-clicking the grid of validated clients or by importing
' an Excel sheet; the row colour records the check result. Red rows, which have an invalid
' document, are left out of the active check and the save, while OrangeRed rows, which are not in
' the client table, are still saved. Saving validates the form, writes the group row and then each
' member row, and closing the form reloads the list on frmGruposLoja.
Imports Npgsql

Public Class frmCadastrarGrupoLoja

    Private strSQL As String

    Public grupoID As Integer
    ''' <summary>
    ''' Set to True only when carregarDadosGrupo finds the group row, so it decides whether the
    ''' group is saved as existing and whether registrationdate is written.
    ''' </summary>
    Private existe As Boolean
    ''' <summary>
    ''' Read only in Load, so it has to be set before the form is shown; True disables every editing
    ''' area and hides the save button.
    ''' </summary>
    Public viewMode As Boolean

    ''' <summary>
    ''' The spreadsheet row being read; it is kept between imports but reset to 2, the first data
    ''' row after the header, before any cells are read.
    ''' </summary>
    Dim contaLinhas As Integer = 2


    ''' <summary>
    ''' CarregaLicenciados has to run before carregarDadosGrupo, because loading the group selects
    ''' the matching licensee among the combo items that already exist.
    ''' </summary>
    Private Sub frmCadastrarGrupoLoja_Load(sender As Object, e As EventArgs) Handles Me.Load
        existe = False

        CarregaLicenciados()

        If viewMode Then
            gbxDados.Enabled = False
            gbxClientesGrupo.Enabled = False
            gbxClientes.Enabled = False
            btnSalvar.Visible = False
        End If

        dtgGrupoClientes.AllowUserToAddRows = False
        dtgGrupoClientes.RowHeadersVisible = False
        dtgClientes.RowHeadersVisible = False
        dtgClientes.AllowUserToAddRows = False

        carregarDadosGrupo()
    End Sub

    Private Sub CarregaLicenciados()
        cbxLicenciado.Items.Clear()

        Using TempConnection As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim DbReader As IDataReader
            TempConnection.Open()

            strSQL = "Select  id, name " & vbCrLf
            strSQL &= "FROM licensed" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            DbReader = getReader(TempConnection, strSQL)
            Do While DbReader.Read()
                ' Each item keeps the id and the name; the id comes back later as Valor, both to
                ' match the stored sim_licensed_id and as the value that is saved.
                cbxLicenciado.Items.Add(New MeuItemData(DbReader.Item("id"), DbReader.Item("name")))
            Loop
            DbReader.Close()

        End Using
    End Sub

    Private Sub frmCadastrarGrupoLoja_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab and moves focus to the next control, so pressing Enter in a text
            ' box does not trigger a button.
            SendKeys.Send("{Tab}")
        End If

    End Sub

    ''' <summary>
    ''' Reloads the grid of clients that can be added, using the same two filter boxes as the
    ''' in-grid filter but querying the database again.
    ''' </summary>
    Sub carregarClientes()

        dtgClientes.Rows.Clear()
        dtgClientes.AllowUserToAddRows = False

        Using TempConnection As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim DbReader As IDataReader
            TempConnection.Open()

            strSQL = "SELECT  id, inscription, corporatename, validated " & vbCrLf
            strSQL &= "FROM client " & vbCrLf
            ' Leaves out inscriptions that are already saved in this group and keeps only
            ' validated clients; rows added to the grid but not yet saved are not excluded here.
            strSQL &= "WHERE inscription NOT IN (SELECT inscription FROM sim_grupo_loja_clientes WHERE sim_grupo_loja_id=" & grupoID & ") " & vbCrLf
            strSQL &= " AND validated = 't'" & vbCrLf
            If txtFiltro2Cnpj.Text <> "" Then
                ' Single quotes are doubled so that the typed text stays inside the SQL literal;
                ' the name filter matches either the trade name or the corporate name.
                strSQL &= " AND inscription like '%" & UCase(txtFiltro2Cnpj.Text).Replace("'", "''") & "%' " & vbCrLf
            End If
            If txtFiltro2Nome.Text <> "" Then
                strSQL &= " AND (UPPER(tradename) like '%" & UCase(txtFiltro2Nome.Text).Replace("'", "''") & "%' OR UPPER(corporatename) LIKE '%" & UCase(txtFiltro2Nome.Text).Replace("'", "''") & "%') " & vbCrLf
            End If
            strSQL &= "ORDER BY corporatename" & vbCrLf
            DbReader = getReader(TempConnection, strSQL)
            Do While DbReader.Read()
                dtgClientes.Rows.Add()
                dtgClientes.Item("cliID", dtgClientes.RowCount - 1).Value = mCInt(DbReader("id"))
                dtgClientes.Item("clicnpj", dtgClientes.RowCount - 1).Value = DbReader("inscription") & ""
                dtgClientes.Item("cliNome", dtgClientes.RowCount - 1).Value = "" & DbReader("corporatename")

            Loop
            DbReader.Close()

        End Using

        dtgClientes.AutoResizeColumns()

    End Sub

    Sub carregarDadosGrupo()
        Dim DbReader As IDataReader

        ' lblId holds the group id that btnSalvar later sends as the key of the group row.
        lblId.Text = grupoID

        Using TempConnection As NpgsqlConnection = ConexaoDB.GetConnection("")
            TempConnection.Open()
            'Carrega grupo loja
            strSQL = "SELECT  sim_nome, sim_descricao, sim_licensed_id" & vbCrLf
            strSQL &= "FROM sim_grupo_loja" & vbCrLf
            strSQL &= "WHERE id=" & grupoID & vbCrLf
            DbReader = getReader(TempConnection, strSQL)
            Do While DbReader.Read()
                txtName.Text = "" & DbReader("sim_nome")
                txtDescricao.Text = "" & DbReader("sim_descricao")
                existe = True

                ' After a group has been loaded, its name cannot be changed on this form.
                txtName.Enabled = False

                ' Selects the combo item whose Valor equals the stored licensee id; if none
                ' matches, the combo stays empty and saving is refused until one is chosen.
                For Each item As MeuItemData In cbxLicenciado.Items
                    If item.Valor = mCInt(DbReader("sim_licensed_id")) Then
                        cbxLicenciado.SelectedItem = item
                        Exit For
                    End If
                Next
            Loop
            DbReader.Close()

            'Carrega clientes do grupo
            strSQL = "SELECT grup.inscription, cli.inscription, cli.corporatename, grup.sim_grupo_loja_id, grup.sim_desconto, grup.sim_active, cli.id FROM sim_grupo_loja_clientes grup LEFT JOIN client cli ON grup.inscription=cli.inscription WHERE sim_grupo_loja_id=" & grupoID
            DbReader = getReader(TempConnection, strSQL)
            Do While DbReader.Read()
                dtgGrupoClientes.Rows.Add()
                dtgGrupoClientes.Item("cnpj", dtgGrupoClientes.RowCount - 1).Value = DbReader("inscription") & ""
                ' A member with no matching client gets a placeholder name and an OrangeRed
                ' colour; that colour is not Red, so the row is still saved.
                If mCInt(DbReader("id")) = 0 Then
                    dtgGrupoClientes.Item("Nome", dtgGrupoClientes.RowCount - 1).Value = "Cpf/Cnpj não existente na base de dados."
                    dtgGrupoClientes.Rows(dtgGrupoClientes.RowCount - 1).DefaultCellStyle.ForeColor = Color.OrangeRed
                Else
                    dtgGrupoClientes.Item("Nome", dtgGrupoClientes.RowCount - 1).Value = "" & DbReader("corporatename")
                End If
                dtgGrupoClientes.Item("desconto", dtgGrupoClientes.RowCount - 1).Value = mCDec(DbReader("sim_desconto"))
                ' Only the text "True" ticks the active box; any other value leaves the cell
                ' unset.
                If DbReader("sim_active") & "" = "True" Then
                    dtgGrupoClientes.Item("ativo", dtgGrupoClientes.RowCount - 1).Value = True
                End If
            Loop
            DbReader.Close()
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If txtName.Text = "" Then
            MsgBox("Informe o nome do grupo.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Counts every grid row, including red ones that will not be saved.
        If dtgGrupoClientes.RowCount < 2 Then
            MsgBox("É necessário ao menos 2 clientes para formar um grupo.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If txtDescricao.Text = "" Then
            MsgBox("Informe a desrição do grupo.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If cbxLicenciado.Text = "" Then
            MsgBox("Informe o licenciado do grupo.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Using TempConnection As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim DbReader As IDataReader
            TempConnection.Open()
            Dim podeContinuar As Boolean = True

            ' Every active row is checked before stopping, so one message is shown for each
            ' conflicting client rather than only the first.
            For i = 0 To dtgGrupoClientes.RowCount - 1
                If dtgGrupoClientes.Rows(i).DefaultCellStyle.ForeColor <> Color.Red Then


                    If dtgGrupoClientes.Item("ativo", i).Value = True Then 'Verifica se o cliente já está ativo em outro grupo para o mesmo licenciado.
                        ' A count above zero means the inscription is active in another group
                        ' under the licensee condition in this query, and that blocks the whole
                        ' save.
                        strSQL = "SELECT COUNT(0) FROM sim_grupo_loja_clientes WHERE sim_grupo_loja_id<>" & grupoID & " AND inscription=" & cSQLString(dtgGrupoClientes.Item("cnpj", i).Value) & " AND sim_active='True' AND (SELECT sim_licensed_id FROM sim_grupo_loja WHERE id=" & grupoID & ")<>" & CType(cbxLicenciado.SelectedItem, MeuItemData).Valor
                        DbReader = getReader(TempConnection, strSQL)
                        Do While DbReader.Read()
                            If mCInt(DbReader(0)) > 0 Then
                                podeContinuar = False
                                MsgBox("O cliente " & dtgGrupoClientes.Item("Nome", i).Value & " já está ativo em outro grupo para o mesmo licenciado.", MsgBoxStyle.Critical, "Erro")
                            End If
                        Loop
                        DbReader.Close()
                    End If
                End If
            Next

            If Not podeContinuar Then
                Exit Sub
            End If

            ' This check covers all rows, red ones included, so every row needs a discount even if
            ' it will not be written.
            For i = 0 To dtgGrupoClientes.RowCount - 1
                If (dtgGrupoClientes.Item("desconto", i).Value & "") = "" Then
                    MsgBox("Informe os percentuais de descontos dos clientes.", MsgBoxStyle.Critical, "Impossível salvar")
                    Exit Sub
                End If
            Next

            ' The confirmation comes after all validation and before the first write, so Cancel
            ' leaves the database unchanged.
            If MsgBox("Confirma cadastro?", MsgBoxStyle.OkCancel, "Confirmação") = MsgBoxResult.Cancel Then
                Exit Sub
            End If

            Dim listaCampos As New Dictionary(Of String, String)
            Dim keyFields As New Dictionary(Of String, String)

            Dim tabela As String = "sim_grupo_loja"
            listaCampos.Add("sim_licensed_id", ((CType(cbxLicenciado.SelectedItem, MeuItemData)).Valor))
            listaCampos.Add("sim_nome", cSQLString(UCase(txtName.Text)))
            ' modificationdate is set on every save, while registrationdate is only added for a
            ' group that was not loaded from the database.
            listaCampos.Add("modificationdate", cTimeStampSQL(Now))
            If Not existe Then
                listaCampos.Add("registrationdate", cTimeStampSQL(Now))
            End If
            listaCampos.Add("sim_descricao", cSQLString(UCase(txtDescricao.Text)))

            keyFields.Add("id", cSQLNumber(lblId.Text))

            ' existe tells SalvarSql whether this group row already exists; any non-empty return
            ' text is treated as an error and stops before members are written.
            Dim ret As String = SalvarSql(TempConnection, keyFields, listaCampos, tabela, existe)
            If ret <> "" Then
                MsgBox("Erro ao salvar grupo de loja: " & ret, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If

            'Salva clientes no grupo
            tabela = "sim_grupo_loja_clientes"
            For i = 0 To dtgGrupoClientes.RowCount - 1
                If dtgGrupoClientes.Rows(i).DefaultCellStyle.ForeColor <> Color.Red Then

                    keyFields.Clear()
                    ' Each member is keyed by group id and inscription, so saving the same
                    ' inscription again targets the same record.
                    keyFields.Add("sim_grupo_loja_id", grupoID)
                    keyFields.Add("inscription", cSQLTrimCase(dtgGrupoClientes.Item("cnpj", i).Value))

                    listaCampos.Clear()
                    listaCampos.Add("sim_desconto", cSQLNumber(mCDec(dtgGrupoClientes.Item("desconto", i).Value)))
                    ' The cell value is compared as text, so a ticked box (True) stores 'True' and
                    ' anything else stores 'False'.
                    If dtgGrupoClientes.Item("ativo", i).Value = "True" Then
                        listaCampos.Add("sim_active", "'True'")
                    Else
                        listaCampos.Add("sim_active", "'False'")
                    End If

                    existe = False
                    ret = ""

                    ' Each member is first sent as a new record; if the returned message mentions
                    ' a duplicate, in Portuguese or English, the same keys and fields are sent
                    ' again with the flag used for existing records, so a member already in the
                    ' group is updated.
                    ret = SalvarSql(TempConnection, keyFields, listaCampos, tabela, False)

                    If ret.ToLower.Contains("duplicar") Or ret.ToLower.Contains("duplicate") Then
                        ret = ""
                        ret = SalvarSql(TempConnection, keyFields, listaCampos, tabela, True)
                    End If

                    ' An error stops the loop, so members before this row stay saved and the form
                    ' stays open.
                    If ret <> "" Then
                        MsgBox("Erro ao salvar grupo de loja: " & ret, MsgBoxStyle.Critical, "Erro")
                        Exit Sub
                    End If
                End If
            Next
        End Using

        MsgBox("Grupo de loja cadastrado com sucesso.", MsgBoxStyle.Information, "Sucesso")

        Me.Close()
    End Sub

    Private Sub frmCadastrarGrupoLoja_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether after a save or after Escape, so the group list on
        ' frmGruposLoja is always reloaded.
        frmGruposLoja.carregarGruposLoja()
    End Sub

    Private Sub dtgClientes_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgClientes.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' Rows painted Silver are not moved; any other row is copied into the member grid as
            ' active and removed from the source grid, so it cannot be added twice from there.
            If dtgClientes.Rows(e.RowIndex).DefaultCellStyle.ForeColor <> Color.Silver Then
                dtgGrupoClientes.Rows.Add()
                dtgGrupoClientes.Item("cnpj", dtgGrupoClientes.RowCount - 1).Value = dtgClientes.Item("clicnpj", e.RowIndex).Value
                dtgGrupoClientes.Item("Nome", dtgGrupoClientes.RowCount - 1).Value = dtgClientes.Item("cliNome", e.RowIndex).Value
                dtgGrupoClientes.Item("ativo", dtgGrupoClientes.RowCount - 1).Value = True
                dtgClientes.Rows.RemoveAt(e.RowIndex)
            End If
            dtgClientes.AutoResizeColumns()
            dtgGrupoClientes.AutoResizeColumns()
        End If
    End Sub

    Private Sub cbxLicenciado_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub dtgGrupoClientes_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgGrupoClientes.CellContentClick

    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' The filter runs when focus enters the CNPJ box, using whatever text is in both boxes at that
    ''' moment. The pattern "*" &amp; UCase(text &amp; "*") makes "12ab" into "*12AB*", a
    ''' case-insensitive contains; the Like wildcards ?, # and [ ] in the typed text still act as
    ''' wildcards.
    ''' </summary>
    Private Sub txtFiltro1Cnpj_Enter(sender As Object, e As EventArgs) Handles txtFiltro1Cnpj.Enter
        Dim i As Integer
        For i = 0 To dtgGrupoClientes.RowCount - 1
            If txtFiltro1Cnpj.Text <> "" And txtFiltro1Nome.Text <> "" Then
                dtgGrupoClientes.Rows.Item(i).Visible = (UCase(dtgGrupoClientes.Item("cnpj", i).Value & "") Like "*" & UCase(txtFiltro1Cnpj.Text & "*")) And (UCase(dtgGrupoClientes.Item("Nome", i).Value & "") Like "*" & UCase(txtFiltro1Nome.Text & "*"))
            End If
            If txtFiltro1Cnpj.Text <> "" And txtFiltro1Nome.Text = "" Then
                dtgGrupoClientes.Rows.Item(i).Visible = (UCase(dtgGrupoClientes.Item("cnpj", i).Value & "") Like "*" & UCase(txtFiltro1Cnpj.Text & "*"))
            End If
            If txtFiltro1Cnpj.Text = "" And txtFiltro1Nome.Text <> "" Then
                dtgGrupoClientes.Rows.Item(i).Visible = (UCase(dtgGrupoClientes.Item("Nome", i).Value & "") Like "*" & UCase(txtFiltro1Nome.Text & "*"))
            End If
            If txtFiltro1Cnpj.Text = "" And txtFiltro1Nome.Text = "" Then
                dtgGrupoClientes.Rows.Item(i).Visible = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Handles leaving either filter box and only hides or shows rows already loaded; btnFiltrar is
    ''' what queries the database again.
    ''' </summary>
    Private Sub txtFiltro2Cnpj_Leave(sender As Object, e As EventArgs) Handles txtFiltro2Cnpj.Leave, txtFiltro2Nome.Leave
        Dim i As Integer
        For i = 0 To dtgClientes.RowCount - 1
            If txtFiltro2Cnpj.Text <> "" And txtFiltro2Nome.Text <> "" Then
                dtgClientes.Rows.Item(i).Visible = (UCase(dtgClientes.Item("clicnpj", i).Value & "") Like "*" & UCase(txtFiltro2Cnpj.Text & "*")) And (UCase(dtgClientes.Item("cliNome", i).Value & "") Like "*" & UCase(txtFiltro2Nome.Text & "*"))
            End If
            If txtFiltro2Cnpj.Text <> "" And txtFiltro2Nome.Text = "" Then
                dtgClientes.Rows.Item(i).Visible = (UCase(dtgClientes.Item("clicnpj", i).Value & "") Like "*" & UCase(txtFiltro2Cnpj.Text & "*"))
            End If
            If txtFiltro2Cnpj.Text = "" And txtFiltro2Nome.Text <> "" Then
                dtgClientes.Rows.Item(i).Visible = (UCase(dtgClientes.Item("cliNome", i).Value & "") Like "*" & UCase(txtFiltro2Nome.Text & "*"))
            End If
            If txtFiltro2Cnpj.Text = "" And txtFiltro2Nome.Text = "" Then
                dtgClientes.Rows.Item(i).Visible = True
            End If
        Next
    End Sub

    Private Sub btnImportarExcel_Click(sender As Object, e As EventArgs) Handles btnImportarExcel.Click
        Dim openFileDialog1 As New System.Windows.Forms.OpenFileDialog()
        Dim excel As New Microsoft.Office.Interop.Excel.Application
        Dim wbuk As Microsoft.Office.Interop.Excel.Workbooks = Nothing
        Dim work As Microsoft.Office.Interop.Excel.Workbook = Nothing

        Dim arquivoExcel, descricao, cnpj, strDesconto As String
        Dim desconto As Decimal


        Using tempConn As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim readerDB As IDataReader
            tempConn.Open()

            With openFileDialog1
                .Title = "Selecione o Arquivo"
                .ShowDialog()
            End With

            arquivoExcel = openFileDialog1.FileName

            ' Any file whose name does not end in .XLS or .XLSX, including the empty name returned
            ' when the dialog is cancelled, ends the import before Excel opens a workbook.
            If Not UCase(arquivoExcel) Like ("*.XLS") And Not UCase(arquivoExcel) Like ("*.XLSX") Then
                MsgBox("Selecione um Arquivo Excel", MsgBoxStyle.Critical, "Erro")
                arquivoExcel = ""
                Exit Sub
            End If

            ' The thread culture is en-US while the sheet is read, so a number cell comes as "12.5";
            ' TryParse below turns a decimal comma typed as text ("12,5") into a point first.
            Dim cultura = System.Threading.Thread.CurrentThread.CurrentCulture
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

            Try

                wbuk = excel.Workbooks()
                work = wbuk.Open(arquivoExcel)
                ' The data is read from the sheet named Plan1; column A holds the document number
                ' and column B the discount.
                work.Sheets("Plan1").Select()

                Dim linha As Integer = 0
                Dim final As Boolean = False
                Dim inicio As Boolean = False

                Do While final = False
                    If ((work.Application.Cells(1, 1).Value & "") = "") And inicio = False Then
                        inicio = True
                        contaLinhas = 2
                    Else
                        If (work.Application.Cells(contaLinhas, 1).Value & "") <> "" Then
                            contaLinhas += 1
                        Else
                            final = True
                        End If
                    End If
                Loop
                contaLinhas = 2
                ' Reading starts at row 2 and stops at the first row whose column A is empty.
                Do While (work.Application.Cells(contaLinhas, 1).Value & "") <> ""
                    descricao = ""
                    Dim erro As Integer = 0
                    Dim editDesconto As String = ""
                    cnpj = Trim(work.Application.Cells(contaLinhas, 1).Value)
                    ' Punctuation is removed, so "12.345.678/0001-90" becomes the 14-digit
                    ' "12345678000190"; a length of 11 is checked as a CPF, a length of 14 as a
                    ' CNPJ, and any other length is invalid.
                    cnpj = cnpj.Replace(".", "").Replace("-", "").Replace("/", "")

                    'Validação do CNPJ
                    If erro = 0 Then
                        If cnpj.Length <> 14 Then

                            If cnpj.Length <> 11 Then
                                descricao = "CPF/CNPJ Inválido"
                                ' An error value of 2 marks an invalid document, which turns the
                                ' row Red so that it is skipped on save; a value of 1 marks a
                                ' valid number that is not in the client table.
                                erro = 2
                            End If

                        End If
                    End If

                    If erro = 0 Then
                        If cnpj.Length = 11 Then

                            If Not ValidaCPF(cnpj) Then
                                descricao = "CPF Inválido"
                                erro = 2
                            End If

                        End If
                    End If

                    If erro = 0 Then
                        If cnpj.Length = 14 Then

                            If Not ValidaCNPJ(cnpj) Then
                                descricao = "CNPJ Inválido"
                                erro = 2
                            End If

                        End If
                    End If

                    If erro = 0 Then
                        Dim shortName As String = ""

                        strSQL = "SELECT inscription, corporatename FROM client WHERE inscription = '" & cnpj.Replace("'", "''") & "'" & vbCrLf

                        readerDB = getReader(tempConn, strSQL)

                        If readerDB.Read Then
                            descricao = readerDB("corporatename") & ""
                            shortName = readerDB("inscription") & ""
                        Else
                            descricao = "O Cliente(CPF/CNPJ) não existe na Base de Dados"
                            erro = 1

                        End If
                        readerDB.Close()
                    End If

                    strDesconto = Trim(work.Application.Cells(contaLinhas, 2).Value)

                    ' An empty or unreadable discount becomes Decimal.MinValue, which is written
                    ' to the grid as an empty cell, so saving is refused until that discount is
                    ' filled in.
                    If Double.TryParse(strDesconto.Replace(",", "."), desconto) Then
                    Else
                        desconto = Decimal.MinValue
                    End If

                    ' A document already present in the grid is skipped; the row counter is
                    ' advanced before the jump because the label comes after the normal increment.
                    For i As Integer = 0 To dtgGrupoClientes.RowCount - 1
                        If (dtgGrupoClientes.Item("cnpj", i).Value & "") = cnpj Then
                            contaLinhas += 1
                            GoTo proximoPaciente
                        End If
                    Next

                    dtgGrupoClientes.Rows.Add()
                    dtgGrupoClientes.Item("Nome", dtgGrupoClientes.RowCount - 1).Value = descricao
                    dtgGrupoClientes.Item("cnpj", dtgGrupoClientes.RowCount - 1).Value = cnpj
                    dtgGrupoClientes.Item("desconto", dtgGrupoClientes.RowCount - 1).Value = IIf(desconto = Decimal.MinValue, "", desconto)
                    dtgGrupoClientes.Item("ativo", dtgGrupoClientes.RowCount - 1).Value = True

                    If erro = 2 Then
                        dtgGrupoClientes.Rows(dtgGrupoClientes.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                    ElseIf erro = 1 Then
                        dtgGrupoClientes.Rows(dtgGrupoClientes.RowCount - 1).DefaultCellStyle.ForeColor = Color.OrangeRed
                    End If

                    contaLinhas += 1
proximoPaciente:
                Loop

            Catch ex As Exception
                ' The exception is passed on to the caller, and Finally puts the thread culture
                ' back in either case.
                Throw (ex)
            Finally
                System.Threading.Thread.CurrentThread.CurrentCulture = cultura
            End Try

            ' Closes the workbook and then the Workbooks collection, and clears the local
            ' references to them.
            If Not IsNothing(work) Then work.Close()
            If Not IsNothing(wbuk) Then wbuk.Close()
            wbuk = Nothing
            excel = Nothing
            work = Nothing
        End Using
        dtgGrupoClientes.AutoResizeColumns()
    End Sub

    Private Sub btReplicar_Click(sender As Object, e As EventArgs) Handles btReplicar.Click
        ' The value has to be numeric and between 0 and 100 inclusive; for example "15" is copied
        ' as text into every row's discount, hidden rows included, and anything else is silently
        ' ignored.
        If (textDesconto.Text & "") <> "" And IsNumeric(textDesconto.Text) Then
            If CDbl(textDesconto.Text) >= 0 And CDbl(textDesconto.Text) <= 100 Then
                For linha = 0 To dtgGrupoClientes.RowCount - 1
                    dtgGrupoClientes.Item("desconto", linha).Value = textDesconto.Text
                Next
            End If
        End If
    End Sub

    Private Sub btnFiltrar_Click(sender As Object, e As EventArgs) Handles btnFiltrar.Click
        ' Reloads the grid of available clients from the database using the current filter text.
        carregarClientes()
    End Sub
End Class
