' Lets the user enter, view or edit one licensee's planned values for one year, keeping a single
' grid row in which every column except the last is a month. On load it fills the licensee combo
' from the licensed table and the year combo with 2015 to 2050, then loads stored values when acao
' is "editar" or "visualizar". The licensee chosen in cbxLicenciado is copied into planejamentoID
' when the combo loses focus, and that field keys both the load query and the save. Saving checks
' the grid, rejects a second plan for the same licensee and year when creating, writes one
' planejamento row per month, and then refreshes frmPlanejamento.
Imports System.Globalization
Imports Npgsql

Public Class frmCadastrarPlanejamento
    Dim strSQL As String
    ''' <summary>
    ''' Despite its name, this holds a licensee id: it is written as licensed_id and compared with
    ''' the combo items' Valor.
    ''' </summary>
    Public planejamentoID As Integer
    Dim royaltyLicenciado As Double = 0
    Public viewmode As Boolean
    Public usarConexao As String
    ''' <summary>
    ''' Only "editar" and "visualizar" change behaviour; any other value, empty included, is treated
    ''' as a new record.
    ''' </summary>
    Public acao As String
    Public anoSelecao As String
    Private Sub frmCadastrarPlanejamento_Load(sender As System.Object, e As EventArgs) Handles MyBase.Load
        cbxLicenciado.Items.Clear()
        ' The year list is filled before the stored plan is loaded, because carregarPlanejamento
        ' filters on cbxAno.Text.
        txtplanejamentoID.Text = planejamentoID
        cbxLicenciado.Items.Add("")
        cbxAno.Items.Add("")

        ' All reads and writes use row 0, so the grid must always hold exactly this one data row.
        dtgPlanejamento.Rows.Add()


        CarregaLicenciados()

        For i = 2015 To 2050
            cbxAno.Items.Add(i)
            ' anoSelecao is a string, so VB converts it to compare it with the integer year; a
            ' matching year is preselected, which can also fire cbxAno_SelectedIndexChanged.
            If i = anoSelecao Then
                cbxAno.Text = i
            End If
        Next


        ' This runs after CarregaLicenciados, because carregarPlanejamento selects the licensee by
        ' searching the combo's items.
        If acao = "editar" Or acao = "visualizar" Then
            carregarPlanejamento()
        End If

        If viewmode = True Then
            btnSalvar.Visible = False
            cbxLicenciado.Enabled = False


            cbxAno.Enabled = False


            dtgPlanejamento.ReadOnly = True
        End If

        ' Each menu entry hands filtering of the current cell's column to the shared grid-filter
        ' helpers.
        Dim ctm As New ContextMenuStrip
        ctm.Items.Add("Pesquisar esta célula.")
        AddHandler ctm.Items(ctm.Items.Count - 1).Click, AddressOf filtracelula
        ctm.Items.Add("Digitar texto para pesquisa.")
        AddHandler ctm.Items(ctm.Items.Count - 1).Click, AddressOf digitarTexto
        ctm.Items.Add("Mostrar tudo.")
        AddHandler ctm.Items(ctm.Items.Count - 1).Click, AddressOf exibirtudo
        dtgPlanejamento.ContextMenuStrip = ctm

        dtgPlanejamento.AutoResizeColumns()
    End Sub
    Private Sub CarregaLicenciados()
        cbxLicenciado.Items.Clear()
        cbxLicenciado.Items.Add("")
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")

            conn.Open()
            Dim reader As IDataReader

            strSQL = "Select  id, name " & vbNewLine
            strSQL &= "FROM licensed" & vbNewLine
            strSQL &= "ORDER BY name" & vbNewLine

            reader = getReader(conn, strSQL)
            While reader.Read
                ' Each item pairs the id with the name; the id is later read back through Valor.
                cbxLicenciado.Items.Add(New MeuItemData(reader("id"), reader("name")))
            End While
            reader.Close()
        End Using

    End Sub

    Public Sub filtracelula()
        If dtgPlanejamento.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(dtgPlanejamento, dtgPlanejamento.CurrentCell.Value, dtgPlanejamento.CurrentCell.ColumnIndex)
    End Sub
    Public Sub digitarTexto()
        If dtgPlanejamento.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(dtgPlanejamento, dtgPlanejamento.CurrentCell.ColumnIndex)
    End Sub
    Public Sub exibirtudo()
        mostrarTudo(dtgPlanejamento)
    End Sub

    Public Sub cadastrarPlanejamento()


        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Stops at ColumnCount - 2, so the last column is never saved.
            For i = 0 To dtgPlanejamento.ColumnCount - 2
                Dim mes As String = ""
                Dim strOutMSG As String = ""
                Dim cultura As New CultureInfo("en-US")
                Dim valor As String = "0"
                ' Formats with a fixed en-US culture so the decimal separator is always a dot:
                ' 1234.5 becomes "1234.50" whatever the machine's locale.
                valor = mCDec(dtgPlanejamento(i, 0).Value).ToString("F2", cultura)
                ' The month key is the first three characters of the column name, so every month
                ' column name needs at least three characters.
                mes = dtgPlanejamento.Columns.Item(i).Name.Substring(0, 3)
                Dim dcCampos As New Dictionary(Of String, String)
                Dim dcChaves As New Dictionary(Of String, String)


                Dim tabela As String = "planejamento"

                ' The two branches build the same keys and fields; they differ only in the last
                ' argument passed to SalvarSql, which is True when editing.
                If acao <> "editar" Then
                    dcChaves.Add("licensed_id", cSQLNumber(planejamentoID))
                    dcChaves.Add("ano", cSQLString(cbxAno.Text))
                    dcChaves.Add("mes", cSQLString(mes))
                    ' seqmes is the 1-based column position; carregarPlanejamento uses it to put
                    ' each value back in its column.
                    dcCampos.Add("seqmes", i + 1)
                    dcCampos.Add("valor", valor)
                    strOutMSG = SalvarSql(conn, dcChaves, dcCampos, tabela, False)
                Else
                    dcChaves.Add("licensed_id", cSQLNumber(planejamentoID))
                    dcChaves.Add("ano", cSQLString(cbxAno.Text))
                    dcChaves.Add("mes", cSQLString(mes))
                    dcCampos.Add("valor", valor)
                    dcCampos.Add("seqmes", i + 1)
                    strOutMSG = SalvarSql(conn, dcChaves, dcCampos, tabela, True)

                End If

                ' Errors are reported per month and the loop continues, so a failure can leave a
                ' plan with only some months written.
                If strOutMSG <> "" Then


                    If strOutMSG.ToLower.Contains("duplicar") Or strOutMSG.ToLower.Contains("duplicate") Then


                        MsgBox("Erro ao salvar Planejamento: Planejamento ja Cadastrado ", MsgBoxStyle.Critical, "Erro")
                    Else
                        MsgBox("Erro ao salvar Planejamento: " + strOutMSG, MsgBoxStyle.Critical, "Erro")
                    End If

                End If
            Next
        End Using



    End Sub

    Public Sub carregarPlanejamento()


        ' Resets the grid to one empty row before it is filled from the database.
        dtgPlanejamento.Rows.Clear()
        dtgPlanejamento.Rows.Add()
        dtgPlanejamento.AllowUserToAddRows = False
        cbxLicenciado.Enabled = False

        If acao = "visualizar" Then

            dtgPlanejamento.EditMode = DataGridViewEditMode.EditOnEnter

        End If


        Using Conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            Conn.Open()


            strSQL = "SELECT plan.id, plan.seqmes, plan.licensed_id, plan.ano, plan.valor , plan.mes, lic.name FROM planejamento plan " & vbNewLine
            strSQL &= "inner join licensed lic " & vbNewLine
            strSQL &= "on plan.licensed_id = lic.id " & vbNewLine
            strSQL &= "where licensed_id =" & planejamentoID & " " & vbNewLine
            ' With no year chosen, every year of the licensee is read; rows come ordered by ano,
            ' so a later year overwrites an earlier one in the same cell.
            If cbxAno.Text <> "" Then
                strSQL &= "and  plan.ano ='" & CInt(cbxAno.Text) & "'" & vbNewLine
            End If

            strSQL &= "order by plan.ano" & vbNewLine

            Dim reader As IDataReader

            reader = getReader(Conn, strSQL)

            Dim c As Integer = 0

            While reader.Read = True

                ' seqmes selects the column: seqmes 3 goes to column index 2. All values land in
                ' the last (only) row.
                dtgPlanejamento(mCInt(reader("seqmes")) - 1, dtgPlanejamento.RowCount - 1).Value = mCDec(reader("valor"))

                c += 1

            End While



            reader.Close()

        End Using


        ' Items are late-bound; the Try skips the leading empty string item, which has no Valor.
        For Each obj In cbxLicenciado.Items


            Try
                If obj.Valor = planejamentoID Then

                    cbxLicenciado.SelectedItem = obj
                    Exit For
                End If
            Catch ex As Exception

            End Try

        Next


        carregaTotal()

        dtgPlanejamento.AutoResizeColumns()

    End Sub

    Private Sub frmCadastrarRoyaltiesCliente_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        ' Enter is turned into Tab so the user moves between fields with Enter.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If

    End Sub

    Private Sub btnSalvar_Click(sender As System.Object, e As EventArgs) Handles btnSalvar.Click


        Dim msgsalvo As String = ""

        Dim msg As String = ""

        If cbxLicenciado.Text = "" Then
            MsgBox("Informe a licença.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If cbxAno.Text = "" Then
            MsgBox("Informe o ano.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub

        End If

        For a = 0 To dtgPlanejamento.ColumnCount - 2


            ' Only string values are checked; a non-empty string that is not numeric stops the
            ' save, while values of other types pass through.
            If TypeOf (dtgPlanejamento(a, 0).Value) Is String Then
                If dtgPlanejamento(a, 0).Value <> "" Then
                    If IsNumeric(dtgPlanejamento(a, 0).Value) = False Then
                        MsgBox("Valor Inválido: " & dtgPlanejamento(a, 0).Value, MsgBoxStyle.Critical, "Impossível Salvar")
                        Exit Sub
                    End If
                End If
            End If
        Next


        If acao <> "editar" Then
            msg = "Cadastro"
            msgsalvo = "Cadastrado"
        Else
            msg = "Atualização"
            msgsalvo = "Atualizado"
        End If


        If MsgBox("Confirma " & msg & "?", MsgBoxStyle.OkCancel, "Confirmação") = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        ' Unlike the loops above, this one includes the last column, so every cell must hold a
        ' value before saving.
        For b = 0 To dtgPlanejamento.ColumnCount - 1
            If dtgPlanejamento(b, 0).Value Is Nothing Then
                MsgBox("Necessário cadastrar Planejamento para todos os Meses ", MsgBoxStyle.Critical, "Erro")
                Exit Sub

            End If
        Next

        ' A new plan is refused if any row already exists for this licensee and year.
        If acao <> "editar" Then


            Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                conn.Open()


                strSQL = "SELECT plan.id, plan.licensed_id, plan.ano, plan.valor , plan.mes, lic.name FROM planejamento plan " & vbNewLine
                strSQL &= "inner join licensed lic " & vbNewLine
                strSQL &= "on plan.licensed_id = lic.id " & vbNewLine
                ' The licensee id is the one cbxLicenciado_Leave took from the combo, which the save writes.
                strSQL &= "where plan.licensed_id =" & planejamentoID & vbNewLine
                strSQL &= "and plan.ano='" & CInt(cbxAno.Text) & "'" & vbNewLine
                Dim reader As IDataReader
                reader = getReader(conn, strSQL)
                While reader.Read
                    ' Column 0 is plan.id, so any row with a positive id counts as an existing
                    ' plan.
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

        ' The form closes before the parent list is reloaded, so frmPlanejamento shows the rows
        ' just written.
        MsgBox("Planejamento " & msgsalvo & " com sucesso.", MsgBoxStyle.Information, "Sucesso")
        Me.Close()
        frmPlanejamento.carregarPlanejamento()
        carregaTotal()
    End Sub

    Private Sub dtgPlanejamento_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgPlanejamento.CellLeave
        If dtgPlanejamento.EditingControl IsNot Nothing Then
            ' Copies the text being typed straight into row 0 of the column being left.
            dtgPlanejamento(e.ColumnIndex, 0).Value = dtgPlanejamento.EditingControl.Text

        End If
    End Sub

    Sub carregaTotal()

        If dtgPlanejamento.RowCount > 0 Then
            dtgPlanejamento(total.Index, 0).Value = 0

            For a = 0 To dtgPlanejamento.ColumnCount - 2
                dtgPlanejamento(total.Index, 0).Value += mCDec(dtgPlanejamento(a, 0).Value)
            Next
            dtgPlanejamento.AutoResizeColumns()
        End If
    End Sub

    Private Sub dtgPlanejamento_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgPlanejamento.CellEndEdit
        If e.RowIndex < 0 Then Exit Sub

        ' Stores the value as a currency-formatted string in the current culture, for example 1500
        ' shown as "R$ 1.500,00" under a Brazilian locale; later reads rely on mCDec to turn that
        ' string back into a number.
        dtgPlanejamento(e.ColumnIndex, e.RowIndex).Value = Format(mCDec(dtgPlanejamento(e.ColumnIndex, e.RowIndex).Value), "C2")

        carregaTotal()
    End Sub

    ''' <summary>
    ''' A missing or empty selection fails the cast and sets the id to 0.
    ''' </summary>
    Private Sub cbxLicenciado_Leave(sender As Object, e As EventArgs) Handles cbxLicenciado.Leave
        Try
            planejamentoID = CType(cbxLicenciado.SelectedItem, MeuItemData).Valor
        Catch ex As Exception
            planejamentoID = 0
        End Try

    End Sub

    Private Sub cbxAno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxAno.SelectedIndexChanged
        ' Choosing a year shows the save button and reloads that year's plan; clearing the year
        ' hides the button.
        If cbxAno.Text <> "" Then
            btnSalvar.Visible = True
            carregarPlanejamento()
        Else
            btnSalvar.Visible = False
        End If

    End Sub

    Private Sub gbxDados_Enter(sender As System.Object, e As System.EventArgs) Handles gbxDados.Enter

    End Sub


End Class
