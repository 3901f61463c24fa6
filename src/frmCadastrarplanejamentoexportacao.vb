' Edits one licensee's export plan for one year as a single grid row of monthly values plus a
' running total. On load it fills the licensee combo from the licensed table and the year combo
' with 2015 to 2050, and when editing or viewing it reads the stored months back into the grid by
' seqmes. Each edited cell is reformatted as currency and the total is recomputed. Saving
' validates the inputs, rejects a duplicate licensee and year when not editing, and then writes
' one record per month column. The licensee id in planejamento_exportacaoID drives both the load
' filter and the saved licensed_id.
Imports System.ComponentModel
Imports System.Globalization
Imports Npgsql

Public Class frmCadastrarplanejamentoexportacao
    ''' <summary>
    ''' Shared query buffer, rebuilt from scratch by each method that runs a query.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Holds the licensee id, not a plan id: it becomes licensed_id on save, filters the load
    ''' query, and picks the matching combo entry.
    ''' </summary>
    Public planejamento_exportacaoID As Integer
    Private royaltyLicenciado As Double = 0
    ''' <summary>
    ''' When True, the load hides the save button and locks the combos and the grid.
    ''' </summary>
    Public viewmode As Boolean
    Public usarConexao As String
    ''' <summary>
    ''' "editar" makes the save an update, and "editar" or "visualizar" loads stored values on open;
    ''' any other value is treated as a new record.
    ''' </summary>
    Public acao As String
    ''' <summary>
    ''' Compared with each year from 2015 to 2050 so that the matching year is preselected.
    ''' </summary>
    Public anoSelecao As String


    Private Sub frmCadastrarplanejamento_exportacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cbxLicenciado.Items.Clear()


        txtplanejamentoID.Text = CStr(planejamento_exportacaoID)

        cbxLicenciado.Items.Add("")
        cbxAno.Items.Add("")

        ' The grid's only data row; every other method addresses row 0 or the last row, which is
        ' the same row.
        dtgPlanejamento.Rows.Add()

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()

            strSQL = "SELECT  id, name " & vbCrLf
            strSQL += "FROM licensed" & vbCrLf
            strSQL += "ORDER BY name" & vbCrLf

            Dim rdw As IDataReader = getReader(conn, strSQL)

            While rdw.Read
                ' Items are stored as "id-name", and the id is later recovered by splitting on "-"
                ' and taking the first part.
                cbxLicenciado.Items.Add(rdw("id") & "-" & rdw("name"))
            End While

            rdw.Close()

        End Using

        For i = 2015 To 2050
            cbxAno.Items.Add(i)
            If i = anoSelecao Then
                cbxAno.Text = i
            End If
        Next

        ' Runs after the year is set, so the load can filter by the preselected year.
        If acao = "editar" Or acao = "visualizar" Then
            carregarplanejamento_exportacao()
        End If


        If viewmode = True Then
            btnSalvar.Visible = False
            cbxLicenciado.Enabled = False
            cbxAno.Enabled = False
            dtgPlanejamento.ReadOnly = True

        End If

        ' Each menu item is wired through Count - 1, which is the item just added.
        Dim cm As ContextMenuStrip = New ContextMenuStrip()
        cm.Items.Add("Pesquisar esta célula.")
        AddHandler cm.Items(cm.Items.Count() - 1).Click,
                                             Sub(itemSender As Object, itemArgs As EventArgs)
                                                 filtracelula()
                                             End Sub


        cm.Items.Add("Digitar texto para pesquisa.")
        AddHandler cm.Items(cm.Items.Count() - 1).Click,
                                             Sub(itemSender As Object, itemArgs As EventArgs)
                                                 digitarTexto()
                                             End Sub

        cm.Items.Add("Mostrar tudo.")
        AddHandler cm.Items(cm.Items.Count() - 1).Click,
                                             Sub(itemSender As Object, itemArgs As EventArgs)
                                                 exibirtudo()
                                             End Sub

        dtgPlanejamento.ContextMenuStrip = cm
        dtgPlanejamento.AutoResizeColumns()

    End Sub

    Public Sub filtracelula()
        ' This uses the current cell and does nothing without one.
        If dtgPlanejamento.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(dtgPlanejamento, dtgPlanejamento.CurrentCell.Value(), dtgPlanejamento.CurrentCell.ColumnIndex)
    End Sub
    Public Sub digitarTexto()
        If dtgPlanejamento.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(dtgPlanejamento, dtgPlanejamento.CurrentCell.ColumnIndex)
    End Sub

    Public Sub exibirtudo()
        mostrarTudo(dtgPlanejamento)
    End Sub


    Public Sub cadastrarplanejamento_exportacao()

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            '---------------------------------------------------------------
            '--- Dados Gerais
            Dim msgRetorno As String 'Retorno Salvar

            ' Stops before the last column, which these loops treat as the total column, so only
            ' month columns are saved.
            For i = 0 To dtgPlanejamento.ColumnCount - 2
                Dim mes As String = ""
                msgRetorno = ""

                '--- Tabela planejamento_exportacao
                Dim CL_bloc As Globalization.CultureInfo = New Globalization.CultureInfo("en-US")
                Dim xValor As String = "0"
                ' The en-US culture keeps a dot as the decimal separator for SQL, and F2 gives two
                ' decimals; for example, 1234.5 becomes "1234.50".
                xValor = mCDec(dtgPlanejamento.Item(i, 0).Value).ToString("F2", CL_bloc)
                ' The month key is the first three characters of the column name; a column named
                ' janValor would give "jan".
                mes = dtgPlanejamento.Columns(i).Name.Substring(0, 3)

                ' dCamposNV carries licensee, year and month, and dCamposUpdate carries seqmes and
                ' valor; seqmes is the column position plus 1, which the load later maps back to
                ' column seqmes - 1.
                Dim dCamposUpdate = New Dictionary(Of String, String)
                Dim dCamposNV = New Dictionary(Of String, String)
                Dim NomeTabela As String = "planejamento_exportacao"

                If acao <> "editar" Then

                    dCamposNV.Add("licensed_id", cSQLNumber(planejamento_exportacaoID))
                    dCamposNV.Add("ano", cSQLString(cbxAno.Text))
                    dCamposNV.Add("mes", cSQLString(mes))
                    dCamposUpdate.Add("seqmes", (i + 1))
                    dCamposUpdate.Add("valor", xValor)

                    ' The final argument is False here and True in the edit branch.
                    msgRetorno = SalvarSql(conn, dCamposNV, dCamposUpdate, NomeTabela, False)

                Else
                    dCamposNV.Add("licensed_id", cSQLNumber(planejamento_exportacaoID))
                    dCamposNV.Add("ano", cSQLString(cbxAno.Text))
                    dCamposNV.Add("mes", cSQLString(mes))
                    dCamposUpdate.Add("valor", xValor)
                    dCamposUpdate.Add("seqmes", (i + 1))

                    msgRetorno = SalvarSql(conn, dCamposNV, dCamposUpdate, NomeTabela, True)
                End If


                ' Errors are reported per month and the loop keeps going, so one save can raise
                ' several messages.
                If msgRetorno <> "" Then
                    ' A duplicate is recognised from the returned message text, in either
                    ' Portuguese or English.
                    If msgRetorno.ToLower.Contains("duplicar") Or msgRetorno.ToLower.Contains("duplicate") Then
                        MsgBox("Erro ao salvar planejamento_exportacao: planejamento_exportacao ja Cadastrado ", vbCritical, "Erro")
                    Else
                        MsgBox("Erro ao salvar planejamento_exportacao: " & msgRetorno, vbCritical, "Erro")
                    End If

                End If

            Next

        End Using


    End Sub


    Public Sub carregarplanejamento_exportacao()

        ' Rebuilds exactly one row, and disabling AllowUserToAddRows keeps it the only row.
        dtgPlanejamento.Rows.Clear()
        dtgPlanejamento.Rows.Add()
        dtgPlanejamento.AllowUserToAddRows = False
        cbxLicenciado.Enabled = False
        If acao = "visualizar" Then

            dtgPlanejamento.EditMode = DataGridViewEditMode.EditOnEnter
        End If

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            strSQL = "SELECT plan.id, plan.seqmes, plan.licensed_id, plan.ano, plan.valor , plan.mes, lic.name FROM planejamento_exportacao plan " & vbCrLf
            strSQL += "inner join licensed lic " & vbCrLf
            strSQL += "on plan.licensed_id = lic.id " & vbCrLf

            ' If no year is chosen, rows for all years are read in year order, so a later year
            ' overwrites an earlier one in the same month column.
            strSQL += "where licensed_id =" & planejamento_exportacaoID & " " & vbCrLf

            If cbxAno.Text <> "" Then
                ' The year goes through mCInt before being quoted into the SQL.
                strSQL += "and  plan.ano ='" & mCInt(cbxAno.Text) & "'" & vbCrLf
            End If
            strSQL += "order by plan.ano" & vbCrLf


            Dim rdw As IDataReader

            rdw = getReader(conn, strSQL)
            Dim i As Integer = 0
            While rdw.Read


                ' For example, seqmes 3 writes to column index 2 of the single row.
                dtgPlanejamento.Item(mCInt(rdw("seqmes")) - 1, dtgPlanejamento.RowCount - 1).Value = mCDec(rdw("valor"))


                i += 1
            End While

            rdw.Close()


        End Using

        ' Selects the combo entry whose id prefix equals planejamento_exportacaoID; if none
        ' matches, the selection is left unchanged.
        For i = 0 To cbxLicenciado.Items.Count - 1
            If mCInt(Split(cbxLicenciado.Items(i), "-")(0)) = planejamento_exportacaoID Then
                cbxLicenciado.SelectedIndex = i
                Exit For
            End If
        Next

        ' Recomputes the total from the freshly loaded months.
        carregaTotal()
        dtgPlanejamento.AutoResizeColumns()

    End Sub

    Private Sub frmCadastrarRoyaltiesCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown


        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        ' Enter is turned into Tab to move focus to the next control.
        If e.KeyCode = Keys.Enter Then

            System.Windows.Forms.SendKeys.Send("{Tab}")
        End If

    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click

        Dim msgSalvar As String = ""
        Dim msgTipoAcao As String = ""

        'validações
        If cbxLicenciado.Text = "" Then
            MsgBox("Informe a licença.", vbOKOnly, "Impossível salvar")
            Exit Sub
        End If

        If cbxAno.Text = "" Then
            MsgBox("Informe o ano.", vbOKOnly, "Impossível salvar")
            Exit Sub
        End If

        ' Only string values are checked, so numbers loaded from the database skip the IsNumeric
        ' test, and empty strings are allowed at this point.
        For i = 0 To dtgPlanejamento.ColumnCount - 2
            If TypeOf dtgPlanejamento.Item(i, 0).Value Is String Then
                If dtgPlanejamento.Item(i, 0).Value <> "" Then
                    If IsNumeric(dtgPlanejamento.Item(i, 0).Value) = False Then
                        MsgBox("Valor Inválido: " & dtgPlanejamento.Item(i, 0).Value, vbCritical, "Impossível Salvar")
                        Exit Sub
                    End If
                End If

            End If

        Next


        If acao <> "editar" Then
            msgTipoAcao = "Cadastro"
            msgSalvar = "Cadastrado"
        Else
            msgTipoAcao = "Atualização"
            msgSalvar = "Atualizado"
        End If

        If MsgBox("Confirma " & msgTipoAcao & "?", vbOKCancel, "Confirmação") = vbCancel Then
            Exit Sub
        End If

        ' Runs after the confirmation prompt and includes the last column; any month left empty
        ' stops the save.
        For i = 0 To dtgPlanejamento.ColumnCount - 1
            If dtgPlanejamento.Item(i, 0).Value Is Nothing Then
                MsgBox("Necessário cadastrar planejamento_exportacao para todos os Meses ", vbCritical, "Erro")
                Exit Sub

            End If
        Next

        ' For a new record, any existing row for the chosen licensee and year stops the save; here
        ' the id comes from the combo text rather than from planejamento_exportacaoID.
        If acao <> "editar" Then

            Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                conn.Open()
                strSQL = "SELECT plan.id, plan.licensed_id, plan.ano, plan.valor , plan.mes, lic.name FROM planejamento_exportacao plan " & vbCrLf
                strSQL += "inner join licensed lic " & vbCrLf
                strSQL += "on plan.licensed_id = lic.id " & vbCrLf

                strSQL += "where plan.licensed_id =" & mCInt(Split(cbxLicenciado.Text, "-")(0)) & vbCrLf
                strSQL += "and plan.ano='" & mCInt(cbxAno.Text) & "'" & vbCrLf

                Dim rdw As IDataReader

                rdw = getReader(conn, strSQL)


                While rdw.Read
                    If mCInt(rdw(0)) > 0 Then
                        MsgBox("Ja existe planejamento_exportacao para este Licenciado: " & cbxLicenciado.Text & "     Ano: " & cbxAno.Text & " ", vbCritical, "Erro")
                        rdw.Close()
                        Exit Sub
                    End If

                End While

                rdw.Close()

            End Using
        End If

        ' The insert uses planejamento_exportacaoID, which cbxLicenciado_Leave keeps in step with
        ' the combo text.
        cadastrarplanejamento_exportacao()
        MsgBox("planejamento_exportacao " & msgSalvar & " com sucesso.", vbInformation, "Sucesso")

        Me.Close()
        ' Refreshes the list form after this form closes so that the new values appear there.
        frmplanejamentoExportacao.carregarplanejamento_exportacao()
        carregaTotal()
    End Sub

    Private Sub dtgplanejamento_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dtgPlanejamento.CellLeave

        ' Copies the editor's text into the row while the cell is still being edited, so the typed
        ' value is in place before the end-of-edit and total logic read it.
        If dtgPlanejamento.EditingControl Is Nothing Then
            Return
        End If
        dtgPlanejamento.Item(e.ColumnIndex, 0).Value = dtgPlanejamento.EditingControl.Text

    End Sub

    Public Sub carregaTotal()

        If dtgPlanejamento.RowCount > 0 Then
            ' The total is reset to zero and then each month is added through mCDec; for example,
            ' 100 and 50 give 150.
            dtgPlanejamento.Item(total.Index, 0).Value = 0

            For i As Integer = 0 To dtgPlanejamento.ColumnCount - 2

                ' Uses the same column range as the save, so the total column is never added into
                ' itself.
                dtgPlanejamento.Item(total.Index, 0).Value += mCDec(dtgPlanejamento.Item(i, 0).Value())

            Next

            dtgPlanejamento.AutoResizeColumns()
        End If

    End Sub

    Private Sub dtgplanejamento_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgPlanejamento.CellEndEdit

        If e.RowIndex < 0 Then Exit Sub


        ' The cell ends up holding a currency string in the current culture, which mCDec must
        ' parse back when the total is computed and when the row is saved.
        dtgPlanejamento.Item(e.ColumnIndex, e.RowIndex).Value = Format(mCDec(dtgPlanejamento.Item(e.ColumnIndex, e.RowIndex).Value), "C2")

        carregaTotal()
    End Sub

    Private Sub cbxLicenciado_Leave(sender As Object, e As EventArgs) Handles cbxLicenciado.Leave

        Try
            ' Takes the id prefix of "id-name"; if the split or the conversion throws, the id
            ' falls back to 0.
            planejamento_exportacaoID = mCInt(Split(cbxLicenciado.Text, "-")(0))

        Catch ex As Exception
            planejamento_exportacaoID = 0
        End Try


    End Sub

    Private Sub cbxAno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxAno.SelectedIndexChanged

        ' Choosing a year shows the save button and reloads the grid for that year, while an empty
        ' year hides the button.
        If cbxAno.Text <> "" Then
            btnSalvar.Visible = True
            carregarplanejamento_exportacao()
        Else
            btnSalvar.Visible = False
        End If


    End Sub
End Class
