' Edits one year's royalty plan for one licensee, held as a single grid row of monthly values
' followed by a total column. The caller sets planejamentoID, acao, viewmode and anoSelecao before
' showing the form. Load fills the licensee and year lists and, when editing or viewing, reads the
' stored months back into the row. Picking a licensee stores its id in planejamentoID, and picking
' a year reloads the row, so these two choices drive every query. Saving validates the row, checks
' for an existing plan when not editing, writes one record per month, then refreshes
' frmplanejamentoRoyalties.
Imports System.Data.SqlClient
Imports Npgsql
Imports SIM_Galrovio.GalrovioMod

Public Class frmCadastrarPlanejamentoRoyalties

    ''' <summary>
    ''' Shared query text buffer; every method that queries rebuilds it from scratch before calling
    ''' getReader.
    ''' </summary>
    Dim strSQL As String
    Dim royaltyLicenciado As Double = 0

    ''' <summary>
    ''' Holds the licensee id, not a plan id: every query and save uses it as licensed_id, and
    ''' cbxLicenciado_Leave overwrites it (0 when no licensee is chosen).
    ''' </summary>
    Public planejamentoID As Integer = 0
    Public viewmode As Boolean
    Public usarConexao As String
    ''' <summary>
    ''' "editar" or "visualizar" loads stored data on Load; "editar" also skips the duplicate check
    ''' and changes the SalvarSql flag; "visualizar" switches the grid to EditOnEnter.
    ''' </summary>
    Public acao As String
    ''' <summary>
    ''' Year to preselect on Load, compared against each listed year 2015 to 2050.
    ''' </summary>
    Public anoSelecao As String

    'Load
    Private Sub frmCadastrarPlanejamentoRoyalties_Load(sender As Object, e As EventArgs) Handles Me.Load
        cbxLicenciado.Items.Clear()

        txtplanejamentoID.Text = planejamentoID

        cbxLicenciado.Items.Add("")
        cbxAno.Items.Add("")

        ' Row 0 must exist before carregaTotal, CellLeave and the save loops index it.
        dtgPlanejamento.Rows.Add()

        'preenche combobox de licenciados
        CarregaLicenciados()

        ' Setting Text to a listed year selects that item, which raises
        ' cbxAno_SelectedIndexChanged and can load the plan before the acao check below.
        For i = 2015 To 2050

            cbxAno.Items.Add(i)
            If i = anoSelecao Then
                cbxAno.Text = i
            End If
        Next i

        If acao = "editar" Or acao = "visualizar" Then

            carregarPlanejamento()

        End If

        ' Applied after loading, so the save button stays hidden even if selecting the year showed
        ' it.
        If viewmode = True Then

            btnSalvar.Visible = False
            cbxLicenciado.Enabled = False
            cbxAno.Enabled = False
            dtgPlanejamento.ReadOnly = True


        End If
        'MENU DE FLITROS DATAGRID


        'Adiciona menu de contexto para pesquisa de conteudo da celula
        Dim Menu As New ContextMenuStrip
        'Adiciona item de menu para pesquisa por conteudo da célula
        Menu.Items.Add("Pesquisar esta célula.")
        'Cria manipulador para o Click do item
        AddHandler Menu.Items(Menu.Items.Count - 1).Click, AddressOf filtracelula

        'Adiciona item de menu para pesquisa por texto digitado
        Menu.Items.Add("Digitar texto para pesquisa.")
        'Cria manipulador para o Click do item
        AddHandler Menu.Items(Menu.Items.Count - 1).Click, AddressOf digitarTexto

        'Adiciona item para mostrar todos os registros
        Menu.Items.Add("Mostrar tudo.")
        'Cria manipulador para o Click do item
        AddHandler Menu.Items(Menu.Items.Count - 1).Click, AddressOf exibirtudo

        'Atribui menu ao DataGrid
        dtgPlanejamento.ContextMenuStrip = Menu

        dtgPlanejamento.AutoResizeColumns()


    End Sub

    'Carrega Licenciados(Combobox)
    Private Sub CarregaLicenciados()


        ' The blank first entry lets the combo show no licensee; its Text is then "", which
        ' btnSalvar rejects.
        cbxLicenciado.Items.Clear()
        cbxLicenciado.Items.Add("")


        Using SQLConn As NpgsqlConnection = ConexaoDB.GetConnection("")

            SQLConn.Open()

            Dim Reader As IDataReader

            strSQL = "Select  id, name " & vbCrLf
            strSQL = strSQL & "FROM licensed" & vbCrLf
            strSQL = strSQL & "ORDER BY name" & vbCrLf

            Reader = getReader(SQLConn, strSQL)

            Do While Reader.Read
                ' Each entry is a MeuItemData built from id and name; its Valor is later read back
                ' as the licensee id.
                cbxLicenciado.Items.Add(New MeuItemData(Reader("id"), Reader("name")))

            Loop

            Reader.Close()

        End Using

    End Sub

    'MENU COM FILTROS
    Public Sub filtracelula()

        'Aplica o filtro
        If dtgPlanejamento.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(dtgPlanejamento, dtgPlanejamento.CurrentCell.Value, dtgPlanejamento.CurrentCell.ColumnIndex)


    End Sub

    ''' <summary>
    ''' The menu handlers pass the grid, and for the first two the current cell's column, to shared
    ''' filtering helpers; the first two do nothing when no cell is current.
    ''' </summary>
    Public Sub digitarTexto()
        'Aplica o filtro
        If dtgPlanejamento.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(dtgPlanejamento, dtgPlanejamento.CurrentCell.ColumnIndex)

    End Sub

    Public Sub exibirtudo()

        mostrarTudo(dtgPlanejamento)

    End Sub


    'Salvar Planejamentos cadastrados
    Public Sub cadastrarPlanejamento()


        Using SQLConn As NpgsqlConnection = ConexaoDB.GetConnection("")

            SQLConn.Open()

            ' Stops at ColumnCount - 2, so the last (total) column is never saved; each other
            ' column is one month, with seqmes as its 1-based position.
            For i As Integer = 0 To dtgPlanejamento.ColumnCount - 2

                Dim recordErrMsg As String = ""
                Dim strMes As String = ""
                Dim culture = New Globalization.CultureInfo("en-US")
                Dim strValor As String = "0"

                ' Formatted with en-US "F2" so the stored text always has a dot decimal and no
                ' group separator: 1234.5 becomes "1234.50".
                strValor = mCDec(dtgPlanejamento.Item(i, 0).Value).ToString("F2", culture)


                ' The month key is the first three letters of the column name; together with
                ' licensee and year it identifies the record, so column names must differ in those
                ' letters.
                strMes = dtgPlanejamento.Columns(i).Name.Substring(0, 3)

                Dim dic_F_Where As Dictionary(Of String, String) = New Dictionary(Of String, String)
                Dim dic_f As Dictionary(Of String, String) = New Dictionary(Of String, String)
                Dim strTableName As String = "planejamento_royalties"

                ' Both branches build the same key and fields; only the last SalvarSql argument
                ' differs, False when not editing and True when editing.
                If acao <> "editar" Then

                    dic_F_Where.Add("licensed_id", cSQLNumber(planejamentoID))
                    dic_F_Where.Add("ano", cSQLString(cbxAno.Text))
                    dic_F_Where.Add("mes", cSQLString(strMes))
                    dic_f.Add("seqmes", CStr(i + 1))
                    dic_f.Add("valor", strValor)

                    recordErrMsg = SalvarSql(SQLConn, dic_F_Where, dic_f, strTableName, False)

                Else

                    dic_F_Where.Add("licensed_id", cSQLNumber(planejamentoID))
                    dic_F_Where.Add("ano", cSQLString(cbxAno.Text))
                    dic_F_Where.Add("mes", cSQLString(strMes))
                    dic_f.Add("valor", strValor)
                    dic_f.Add("seqmes", CStr(i + 1))

                    recordErrMsg = SalvarSql(SQLConn, dic_F_Where, dic_f, strTableName, True)

                End If

                ' Errors are reported per month and the loop continues, so one failing save can
                ' raise a message for each month column while the other months are still written.
                If recordErrMsg <> "" Then

                    If recordErrMsg.ToLower.Contains("duplicar") Or recordErrMsg.ToLower.Contains("duplicate") Then

                        MsgBox("Erro ao salvar Planejamento: " & "Planejamento ja Cadastrado ", MsgBoxStyle.Critical, "Erro")

                    Else

                        MsgBox("Erro ao salvar Planejamento: " & recordErrMsg, MsgBoxStyle.Critical, "Erro")

                    End If

                End If

            Next

        End Using

    End Sub


    Public Sub carregarPlanejamento()

        ' Rebuilds the grid to exactly one row with no new-row placeholder, so RowCount - 1 below
        ' always points at that row.
        dtgPlanejamento.Rows.Clear()
        dtgPlanejamento.Rows.Add()
        dtgPlanejamento.AllowUserToAddRows = False

        cbxLicenciado.Enabled = False

        If acao = "visualizar" Then

            dtgPlanejamento.EditMode = DataGridViewEditMode.EditOnEnter

        End If

        Using SQLConn As NpgsqlConnection = ConexaoDB.GetConnection("")

            SQLConn.Open()

            Dim reader As IDataReader


            strSQL = "SELECT plan.id, plan.seqmes, plan.licensed_id, plan.ano, plan.valor , plan.mes, lic.name FROM planejamento_royalties plan " & vbCrLf
            strSQL = strSQL & "inner join licensed lic " & vbCrLf
            strSQL = strSQL & "on plan.licensed_id = lic.id " & vbCrLf
            strSQL = strSQL & "where licensed_id =" & planejamentoID & " " & vbCrLf


            ' Without a chosen year, rows of every year for the licensee are returned.
            If cbxAno.Text <> "" Then
                strSQL = strSQL & "and  plan.ano ='" & cbxAno.Text & "'" & vbCrLf
            End If

            strSQL = strSQL & "order by plan.ano" & vbCrLf

            reader = getReader(SQLConn, strSQL)

            Dim i As Integer = 0

            While reader.Read()

                ' seqmes picks the column: seqmes 3 lands in column index 2. With no year filter,
                ' rows arrive ordered by ano, so a later year overwrites an earlier one: 2020 and
                ' 2021 both with seqmes 1 leave the 2021 value.
                dtgPlanejamento(mCInt(reader("seqmes")) - 1, dtgPlanejamento.RowCount - 1).Value = mCDec(reader("valor"))

                i += 1

            End While
            reader.Close()

        End Using

        'Seleciona no ComboBox o licenciado do planejamento
        For Each lob In cbxLicenciado.Items

            ' The blank string entry has no Valor, so the late-bound access throws and the empty
            ' Catch skips it.
            Try

                If lob.Valor = planejamentoID Then

                    cbxLicenciado.SelectedItem = lob


                    Exit For

                End If


            Catch ex As Exception

            End Try


        Next

        carregaTotal()
        dtgPlanejamento.AutoResizeColumns()

    End Sub


    Private Sub frmCadastrarRoyaltiesCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, as Tab would.
            SendKeys.Send("{Tab}")
        End If
    End Sub

    'Salvar
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Dim strAcao As String = ""
        Dim strChamada As String = ""

        If cbxLicenciado.Text = "" Then
            MsgBox("Informe a licença.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If cbxAno.Text = "" Then
            MsgBox("Informe o ano.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        For i As Integer = 0 To dtgPlanejamento.ColumnCount - 2
            ' Only string values are checked, since typed values become strings through CellLeave
            ' and CellEndEdit; decimals loaded from the database pass through unchecked.
            If TypeOf dtgPlanejamento.Item(i, 0).Value Is String Then
                If (dtgPlanejamento.Item(i, 0).Value <> "") Then
                    If (Not IsNumeric(dtgPlanejamento.Item(i, 0).Value)) Then
                        MsgBox("Valor Inválido: " & dtgPlanejamento.Item(i, 0).Value, MsgBoxStyle.Critical, "Impossível Salvar")
                        Exit Sub
                    End If
                End If

            End If
        Next

        If acao <> "editar" Then

            strChamada = "Cadastro"
            strAcao = "Cadastrado"

        Else

            strChamada = "Atualização"
            strAcao = "Atualizado"

        End If

        If MsgBox("Confirma " & strChamada & "?", MsgBoxStyle.OkCancel, "Confirmação") = MsgBoxResult.Cancel Then
            Exit Sub

        End If


        ' Runs through every column, including total, and a month cell nobody touched is still
        ' Nothing, so every month must be filled before saving.
        For j As Integer = 0 To dtgPlanejamento.ColumnCount - 1

            If dtgPlanejamento.Item(j, 0).Value Is Nothing Then

                MsgBox("Necessário cadastrar Planejamento para todos os Meses ", MsgBoxStyle.Critical, "Erro")
                Exit Sub

            End If

        Next


        ' For a new plan, any existing row with a positive id for this licensee and year aborts
        ' before anything is written.
        If acao <> "editar" Then

            Using SQLConn As NpgsqlConnection = ConexaoDB.GetConnection("")

                SQLConn.Open()

                strSQL = "SELECT plan.id, plan.licensed_id, plan.ano, plan.valor , plan.mes, lic.name FROM planejamento_royalties plan " & vbCrLf
                strSQL = strSQL & "inner join licensed lic " & vbCrLf
                strSQL = strSQL & "on plan.licensed_id = lic.id " & vbCrLf
                ' The licensee id is the one cbxLicenciado_Leave took from the combo, which the save writes.
                strSQL = strSQL & "where plan.licensed_id =" & planejamentoID & vbCrLf

                strSQL = strSQL & "and plan.ano='" & cbxAno.Text & "'" & vbCrLf

                Dim reader As IDataReader

                reader = getReader(SQLConn, strSQL)

                While reader.Read()

                    If mCInt(reader(0)) > 0 Then

                        MsgBox("Ja existe Planejamento para este Licenciado: " & cbxLicenciado.Text & "     " & "Ano: " & cbxAno.Text & " ", MsgBoxStyle.Critical, "Erro")

                        reader.Close()
                        Exit Sub


                    End If

                End While

                reader.Close()

            End Using

        End If

        cadastrarPlanejamento()

        MsgBox("Planejamento " & strAcao & " com sucesso.", MsgBoxStyle.Information, "Sucesso")

        ' The form closes before the list form's default instance reloads, so the list shows the
        ' months just written.
        Me.Close()
        frmplanejamentoRoyalties.carregarPlanejamento()
        carregaTotal()

    End Sub

    Private Sub dtgPlanejamento_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dtgPlanejamento.CellLeave

        ' EditingControl is set only while a cell is being edited; copying its text into row 0
        ' puts the typed value in the cell before later steps read it.
        If dtgPlanejamento.EditingControl IsNot Nothing Then

            dtgPlanejamento.Item(e.ColumnIndex, 0).Value = dtgPlanejamento.EditingControl.Text

        End If


    End Sub

    ''' <summary>
    ''' Resets the total to 0, then adds every column but the last through mCDec, so the total
    ''' column must be the last one: three months of 100 and the rest empty give 300.
    ''' </summary>
    Public Sub carregaTotal()


        If dtgPlanejamento.RowCount > 0 Then

            dtgPlanejamento.Item(total.Index, 0).Value = 0
            For j As Integer = 0 To dtgPlanejamento.ColumnCount - 2
                dtgPlanejamento.Item(total.Index, 0).Value += mCDec(dtgPlanejamento.Item(j, 0).Value)
            Next j
            dtgPlanejamento.AutoResizeColumns()

        End If

    End Sub


    Private Sub dtgPlanejamento_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgPlanejamento.CellEndEdit

        If e.RowIndex >= 0 Then

            ' Stores the edited value back as a two-decimal currency string in the current
            ' culture, then recomputes the total; an edit typed into the total column is
            ' overwritten by that recalculation.
            dtgPlanejamento.Item(e.ColumnIndex, e.RowIndex).Value = Format(mCDec(dtgPlanejamento.Item(e.ColumnIndex, e.RowIndex).Value), "C2")

            carregaTotal()

        End If
    End Sub

    Private Sub cbxLicenciado_Leave(sender As Object, e As EventArgs) Handles cbxLicenciado.Leave

        Try
            ' The blank entry fails the cast, and no selection gives Nothing and then a failed
            ' Valor access; both leave planejamentoID at 0.
            planejamentoID = CType(cbxLicenciado.SelectedItem, MeuItemData).Valor

        Catch ex As Exception
            planejamentoID = 0

        End Try

    End Sub

    Private Sub cbxAno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxAno.SelectedIndexChanged

        ' Choosing a year shows the save button and reloads the row for the current licensee and
        ' year, which also locks the licensee combo; clearing the year hides the save button.
        If cbxAno.Text <> "" Then
            btnSalvar.Visible = True

            carregarPlanejamento()

        Else
            'Oculta o botão de salvar
            btnSalvar.Visible = False

        End If

    End Sub
End Class
