' Edits one licensee's yearly export royalty plan as a single grid row with one column per month
' and a final total column. Load fills the licensee and year combos from the database, loads any
' existing plan in edit or view mode, locks the form in view mode, and attaches a filter context
' menu. Save validates the row, rejects a licensee/year pair that already has rows when not
' editing, then writes one record per month. planejamentoID carries the licensee id between the
' combo, the load query and the save.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Windows.Forms.CheckBox
Imports System.Windows.Interop
Imports Npgsql

Public Class frmCadastrarPlanejamentoRoyaltiesExportacao

    ''' <summary>
    ''' Shared SQL buffer, rebuilt from scratch by each query that uses it.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Holds the licensee id, not a plan row id: it is used as licensed_id in every query and save,
    ''' and cbxLicenciado_Leave overwrites it.
    ''' </summary>
    Public planejamentoID As Integer
    Dim royaltyLicenciado As Double = 0
    Public viewmode As Boolean
    Public usarConexao As String
    ''' <summary>
    ''' Compared with "editar" and "visualizar"; any other value is treated as a new plan on save.
    ''' </summary>
    Public acao As String
    Public anoSelecao As String

    Private Sub frmCadastrarPlanejamentoRoyalties_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cbxLicenciado.Items.Clear()
        txtplanejamentoID.Text = planejamentoID
        ' The blank first entry lets the combo show no licensee, which btnSalvar_Click rejects.
        cbxLicenciado.Items.Add("")
        cbxAno.Items.Add("")

        ' Every later read and write uses row 0, so the grid needs this row before loading or
        ' typing.
        dtgPlanejamento.Rows.Add()

        Dim cmMenu As ContextMenuStrip


        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            strSQL = "SELECT  id, name " & vbCrLf
            strSQL += "FROM licensed" & vbCrLf
            strSQL += "ORDER BY name" & vbCrLf

            Dim reader As IDataReader
            reader = getReader(conn, strSQL)
            ' Items are stored as "id-name", and later code parses the id back from the text
            ' before the first "-".
            While reader.Read
                cbxLicenciado.Items.Add(reader("id") & "-" & reader("name"))
            End While
            reader.Close()

        End Using

        For i As Integer = 2015 To 2050
            cbxAno.Items.Add(i)
            ' Setting the text of a matching item can change the selected index and so reload the
            ' plan through cbxAno_SelectedIndexChanged.
            If i = anoSelecao Then
                cbxAno.Text = i
            End If
        Next
        If acao = "editar" Or acao = "visualizar" Then
            carregarPlanejamento()
        End If

        ' View mode hides saving and blocks input, but the context menu filters below stay
        ' available.
        If viewmode = True Then
            btnSalvar.Visible = False
            cbxLicenciado.Enabled = False
            cbxAno.Enabled = False
            dtgPlanejamento.ReadOnly = True
        End If

        cmMenu = New ContextMenuStrip
        cmMenu.Items.Add("Pesquisar esta célula.")
        AddHandler cmMenu.Items.Item(cmMenu.Items.Count - 1).Click, AddressOf filtracelula
        cmMenu.Items.Add("Digitar texto para pesquisa.")
        AddHandler cmMenu.Items.Item(cmMenu.Items.Count - 1).Click, AddressOf digitarTexto
        cmMenu.Items.Add("Mostrar tudo.")
        AddHandler cmMenu.Items.Item(cmMenu.Items.Count - 1).Click, AddressOf exibirtudo
        dtgPlanejamento.ContextMenuStrip = cmMenu

        dtgPlanejamento.AutoResizeColumns()
    End Sub
    Sub filtracelula()
        If dtgPlanejamento.CurrentCell Is Nothing Then Exit Sub
        Call FiltraValorCelula(dtgPlanejamento, dtgPlanejamento.CurrentCell.Value, dtgPlanejamento.CurrentCell.ColumnIndex)
    End Sub
    Sub digitarTexto()
        If dtgPlanejamento.CurrentCell Is Nothing Then Exit Sub
        Call FiltraValorDigitado(dtgPlanejamento, dtgPlanejamento.CurrentCell.ColumnIndex)
    End Sub
    Sub exibirtudo()
        Call mostrarTudo(dtgPlanejamento)
    End Sub
    Sub cadastrarPlanejamento()

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            ' Stops at ColumnCount - 2 so the last (total) column is never saved as a month.
            For c As Integer = 0 To dtgPlanejamento.ColumnCount - 2
                Dim mes As String = ""
                Dim msg As String = ""
                Dim culture As CultureInfo = New CultureInfo("en-US")
                Dim saved As String = "0"

                ' Uses the en-US culture with F2 so the stored text always has a dot decimal and
                ' two places, e.g. 1234.5 becomes "1234.50" whatever the machine's culture is.
                saved = (mCDec(dtgPlanejamento(c, 0).Value)).ToString("F2", culture)

                mes = dtgPlanejamento.Columns(c).Name
                ' The month key is the first three characters of the column name, so column names
                ' must be at least three characters and unique in that prefix.
                mes = mes.Substring(0, 3)


                Dim camposValor As New Dictionary(Of String, String)
                Dim camposChave As New Dictionary(Of String, String)
                Dim tabela As String
                tabela = "planejamento_royalties_exportacao"

                ' Both branches use the same key (licensee, year, month) and values; only the last
                ' SalvarSql flag differs, chosen by acao.
                If acao <> "editar" Then
                    camposChave.Add("licensed_id", cSQLNumber(planejamentoID))
                    camposChave.Add("ano", cSQLString(cbxAno.Text))
                    camposChave.Add("mes", cSQLString(mes))

                    ' seqmes is the 1-based column position, e.g. column 0 stores 1;
                    ' carregarPlanejamento subtracts 1 to put the value back in the same column.
                    camposValor.Add("seqmes", c + 1)
                    camposValor.Add("valor", saved)

                    msg = SalvarSql(conn, camposChave, camposValor, tabela, False)
                Else

                    camposChave.Add("licensed_id", cSQLNumber(planejamentoID))
                    camposChave.Add("ano", cSQLString(cbxAno.Text))
                    camposChave.Add("mes", cSQLString(mes))

                    camposValor.Add("valor", saved)
                    camposValor.Add("seqmes", c + 1)
                    msg = SalvarSql(conn, camposChave, camposValor, tabela, True)
                End If

                If msg <> "" Then
                    ' A duplicate-key error is recognised by its message text in Portuguese or
                    ' English, so other wording falls through to the generic message.
                    If msg.ToLower.Contains("duplicar") Or msg.ToLower.Contains("duplicate") Then
                        MsgBox("Erro ao salvar Planejamento: Planejamento ja Cadastrado ", MsgBoxStyle.Critical, "Erro")
                    Else
                        MsgBox("Erro ao salvar Planejamento: " & msg, MsgBoxStyle.Critical, "Erro")
                    End If
                End If


            Next
        End Using

    End Sub
    Public Sub carregarPlanejamento()
        ' Resets to exactly one row and disables user-added rows so RowCount - 1 below is always
        ' row 0.
        dtgPlanejamento.Rows.Clear()
        dtgPlanejamento.Rows.Add()
        dtgPlanejamento.AllowUserToAddRows = False
        cbxLicenciado.Enabled = False
        If acao = "visualizar" Then
            dtgPlanejamento.EditMode = DataGridViewEditMode.EditOnEnter
        End If

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            strSQL = "SELECT plan.id, plan.seqmes, plan.licensed_id, plan.ano, plan.valor , plan.mes, lic.name FROM planejamento_royalties_exportacao plan " & vbCrLf
            strSQL += "inner join licensed lic " & vbCrLf
            strSQL += "on plan.licensed_id = lic.id " & vbCrLf
            strSQL += "where licensed_id =" & planejamentoID & " " & vbCrLf
            ' Without a year, all years are read in ano order and each later year overwrites the
            ' same month cells, so the last year wins.
            If cbxAno.Text <> "" Then
                strSQL += "and  plan.ano ='" & cbxAno.Text & "'" & vbCrLf
            End If
            strSQL += "order by plan.ano" & vbCrLf
            Dim reader As IDataReader
            reader = getReader(conn, strSQL)
            Dim i As Integer = 0
            While reader.Read
                dtgPlanejamento(mCInt(reader("seqmes")) - 1, dtgPlanejamento.RowCount - 1).Value = mCDec(reader("valor"))
                i += 1
            End While
            reader.Close()
        End Using



        For i As Integer = 0 To cbxLicenciado.Items.Count - 1
            ' Selects the licensee whose "id-name" prefix equals planejamentoID, e.g. "12-Name"
            ' matches 12.
            If mCInt(Split(cbxLicenciado.Items(i), "-")(0)) = planejamentoID Then
                cbxLicenciado.SelectedIndex = i
                Exit For
            End If
        Next
        carregaTotal()
        dtgPlanejamento.AutoResizeColumns()

    End Sub

    Private Sub frmCadastrarRoyaltiesCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        ' Enter moves focus to the next control, like Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If


    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click

        Dim sRetorno As String = ""
        Dim cRetorno As String = ""

        If cbxLicenciado.Text = "" Then
            MsgBox("Informe a licença.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If cbxAno.Text = "" Then
            MsgBox("Informe o ano.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        Dim valor As Integer
        ' Only string cells are checked; blank strings pass, and CellEndEdit's currency text must
        ' pass IsNumeric to be saved.
        For valor = 0 To dtgPlanejamento.ColumnCount - 2
            If (TypeOf dtgPlanejamento(valor, 0).Value Is String) Then

                If dtgPlanejamento(valor, 0).Value <> "" Then
                    If Not IsNumeric(dtgPlanejamento(valor, 0).Value) Then
                        MsgBox("Valor Inválido: " & dtgPlanejamento(valor, 0).Value, MsgBoxStyle.Critical, "Impossível Salvar")
                        Exit Sub
                    End If
                End If
            End If
        Next

        If acao <> "editar" Then
            cRetorno = "Cadastro"
            sRetorno = "Cadastrado"
        Else
            cRetorno = "Atualização"
            sRetorno = "Atualizado"
        End If

        If MsgBox("Confirma " & cRetorno & "?", MsgBoxStyle.OkCancel, "Confirmação") = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        ' This check covers every column, including the total, which carregaTotal fills.
        For i As Integer = 0 To dtgPlanejamento.ColumnCount - 1
            If dtgPlanejamento(i, 0).Value Is Nothing Then
                MsgBox("Necessário cadastrar Planejamento para todos os Meses ", MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If
        Next

        If acao <> "editar" Then

            Using conn = ConexaoDB.GetConnection("")
                conn.Open()

                strSQL = "SELECT plan.id, plan.licensed_id, plan.ano, plan.valor , plan.mes, lic.name FROM planejamento_royalties_exportacao plan " & vbCrLf
                strSQL += "inner join licensed lic " & vbCrLf
                strSQL += "on plan.licensed_id = lic.id " & vbCrLf
                ' The duplicate check uses the id typed in the combo, not planejamentoID, and
                ' applies only to new plans.
                strSQL += "where plan.licensed_id =" & mCInt(Split(cbxLicenciado.Text, "-")(0)) & vbCrLf
                strSQL += "and plan.ano='" & cbxAno.Text & "'" & vbCrLf

                Dim reader As IDataReader
                reader = getReader(conn, strSQL)
                While reader.Read
                    ' Any returned row with a positive id means this licensee already has a plan
                    ' for that year, so saving stops.
                    If mCInt(reader(0)) > 0 Then
                        MsgBox("Ja existe Planejamento para este Licenciado: " & cbxLicenciado.Text & "     Ano: " & cbxAno.Text & " ", MsgBoxStyle.Critical, "Erro")
                        reader.Close()
                        Exit Sub
                    End If
                End While

                reader.Close()
            End Using

        End If

        cadastrarPlanejamento()

        MsgBox("Planejamento " & sRetorno & " com sucesso.", MsgBoxStyle.Information, "Sucesso")

        Me.Close()

        ' Refreshes the plan list on the default instance of the list form after this form closes.
        frmplanejamentoRoyaltiesExportacao.carregarPlanejamento()

        carregaTotal()

    End Sub

    Private Sub dtgPlanejamento_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dtgPlanejamento.CellLeave

        ' Copies the text being edited into row 0 as the cell is left, so the typed value is in
        ' the grid even if the edit has not been committed.
        If Not dtgPlanejamento.EditingControl Is Nothing Then
            dtgPlanejamento(e.ColumnIndex, 0).Value = dtgPlanejamento.EditingControl.Text
        End If

    End Sub
    ''' <summary>
    ''' Sums every column except the last into the total column; cells that mCDec reads as zero add
    ''' nothing.
    ''' </summary>
    Sub carregaTotal()
        Dim i As Integer
        If dtgPlanejamento.RowCount > 0 Then
            dtgPlanejamento(total.Index, 0).Value = 0
            For i = 0 To dtgPlanejamento.ColumnCount - 2
                dtgPlanejamento(total.Index, 0).Value += mCDec(dtgPlanejamento(i, 0).Value)
            Next
            dtgPlanejamento.AutoResizeColumns()
        End If
    End Sub

    Private Sub dtgPlanejamento_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgPlanejamento.CellEndEdit
        If e.RowIndex >= 0 Then
            ' Rewrites the edited cell as currency text in the current culture; carregaTotal and
            ' saving read it back through mCDec.
            Dim fixedValue As String = Format(mCDec(dtgPlanejamento(e.ColumnIndex, e.RowIndex).Value), "C2")

            dtgPlanejamento(e.ColumnIndex, e.RowIndex).Value = fixedValue

            carregaTotal()

        End If
    End Sub

    Private Sub cbxLicenciado_Leave(sender As Object, e As EventArgs) Handles cbxLicenciado.Leave
        Try
            ' Parses the id before the first "-"; any failure, such as text with no id, sets it to
            ' 0.
            planejamentoID = mCInt(Split(cbxLicenciado.Text, "-")(0))
        Catch ex As Exception
            planejamentoID = 0
        End Try
    End Sub
    Private Sub cbxAno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxAno.SelectedIndexChanged
        ' Picking a year reloads that year's plan and allows saving; clearing the year hides the
        ' save button.
        If cbxAno.Text <> "" Then
            btnSalvar.Visible = True
            carregarPlanejamento()
        Else
            btnSalvar.Visible = False
        End If

    End Sub


End Class
