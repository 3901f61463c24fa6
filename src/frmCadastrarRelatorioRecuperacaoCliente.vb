' Edits one row of relatorio_recuperacao_cliente in a Windows form backed by PostgreSQL. The
' caller sets novo and id before showing it. On load, the licensee combo is filled first so that
' carregarRelatorio can select the stored licensee among its items. Saving validates the inputs,
' builds two column-value dictionaries, passes them to SalvarSql, then refreshes
' frmRecuperacaoCliente and closes. States are picked through frmSelecionaEstados and kept as a
' comma list that is quoted on save and unquoted on load.
Imports Npgsql

Public Class frmCadastrarRelatorioRecuperacaoCliente
    ''' <summary>
    ''' Query buffer shared by all methods, each of which overwrites it before running its own
    ''' query.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Set by the caller: True opens a blank form for a new record, False edits the record whose
    ''' key is id.
    ''' </summary>
    Public novo As Boolean = False
    Public id As Integer = 0

    Private Sub frmCadastrarRelatorioRecuperacaoCliente_Load(sender As Object, e As EventArgs) Handles Me.Load
        carregarLicenciados()
        ' For existing records, the licensee, day counts and minimum ticket stay locked, so only
        ' email, states and the active flag can change.
        If novo = False Then
            cbxLicenciado.Enabled = False
            txtDiasSemCompra.Enabled = False
            txtDiasPesquisa.Enabled = False
            txtTicket.Enabled = False
            carregarRelatorio()
        Else
            chkAtivo.Checked = True
        End If
    End Sub

    Sub carregarRelatorio()
        Using objConn As NpgsqlConnection = GetConnection("")
            objConn.Open()
            strSQL = "SELECT  licensed_id, dias_pesquisa, dias_sem_compras, ticket_medio_minimo,estado, email, ativo" & vbCrLf
            strSQL += "FROM relatorio_recuperacao_cliente" & vbCrLf
            strSQL += "WHERE id=" & id & vbCrLf
            Dim rd As IDataReader = getReader(objConn, strSQL)
            While rd.Read
                ' Compares the stored licensed_id with each item's Valor; if none matches, the
                ' combo is left with no selection.
                For Each item As MeuItemData In cbxLicenciado.Items
                    If item.Valor = mCInt(rd("licensed_id")) Then
                        cbxLicenciado.SelectedItem = item
                    End If
                Next
                txtDiasPesquisa.Text = mCInt(rd("dias_pesquisa"))
                txtDiasSemCompra.Text = mCInt(rd("dias_sem_compras"))
                txtTicket.Text = mCDec(rd("ticket_medio_minimo"))
                txtEmail.Text = rd("email") & ""
                ' Stored states look like 'SP','RJ', so removing the quotes shows SP,RJ, the plain
                ' form that btnSalvar_Click expects.
                txtEstado.Text = Replace(rd("estado") & "", "'", "")
                ' The flag is compared through its string form, so only a value that renders as
                ' True checks the box; any other value leaves it unchanged.
                If (rd("ativo") & "") = "True" Then
                    chkAtivo.Checked = True
                End If
            End While
            rd.Close()
        End Using
    End Sub

    Sub carregarLicenciados()
        Using objConn As NpgsqlConnection = GetConnection("")
            objConn.Open()
            cbxLicenciado.Items.Clear()
            strSQL = "SELECT  id, name " & vbCrLf
            strSQL += "FROM licensed" & vbCrLf
            strSQL += "ORDER BY name" & vbCrLf
            Dim rd As IDataReader = getReader(objConn, strSQL)
            While rd.Read
                cbxLicenciado.Items.Add(New MeuItemData(rd("id"), rd("name")))
            End While
            rd.Close()
        End Using

    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' If either day count evaluates to 0, the save stops before any connection is opened.
        If mCDec(txtDiasPesquisa.Text) = 0 Or mCDec(txtDiasSemCompra.Text) = 0 Then
            MsgBox("Informe os dias de pesquisa e sem compra para a geração do relatório.")
            Exit Sub
        End If
        If cbxLicenciado.SelectedItem Is Nothing Then
            MsgBox("Informe o licenciado para a geração do relatório.")
            Exit Sub
        End If
        Dim table As String = "relatorio_recuperacao_cliente"
        Dim campos_values As New Dictionary(Of String, String)
        Dim campos_values_aspas As New Dictionary(Of String, String)

        strSQL = "SELECT MAX(id) FROM relatorio_recuperacao_cliente"
        Using objConn As NpgsqlConnection = GetConnection("")
            objConn.Open()
            ' A new record gets the highest existing id plus one, so MAX(id)=7 gives 8; an edit
            ' keeps the id set by the caller.
            If novo Then
                Using rd As IDataReader = getReader(objConn, strSQL)
                    While rd.Read
                        id = mCInt(rd(0))
                    End While
                    rd.Close()
                End Using
                id += 1
            End If
            ' The id goes in campos_values and every other column goes in campos_values_aspas;
            ' SalvarSql receives both, and its last argument, Not novo, differs between new and
            ' existing records.
            campos_values.Add("id", id)
            campos_values_aspas.Add("licensed_id", CType(cbxLicenciado.SelectedItem, MeuItemData).Valor)
            campos_values_aspas.Add("dias_pesquisa", mCInt(txtDiasPesquisa.Text))
            campos_values_aspas.Add("dias_sem_compras", mCInt(txtDiasSemCompra.Text))
            campos_values_aspas.Add("ticket_medio_minimo", cSQLNumber(txtTicket.Text))
            campos_values_aspas.Add("email", cSQLString(txtEmail.Text))
            campos_values_aspas.Add("ativo", getCheckSQLValue(chkAtivo.Checked))
            If txtEstado.Text <> "" Then
                Dim estados As String = ""
                ' Each comma-separated state is wrapped in quotes, so SP,RJ becomes 'SP','RJ', and
                ' the whole list then goes through cSQLString; an empty field stores NULL instead.
                For Each x In Split(txtEstado.Text, ",")
                    If estados <> "" Then
                        estados += ","
                    End If
                    estados += "'" & x & "'"
                Next
                campos_values_aspas.Add("estado", cSQLString(estados))
            Else
                campos_values_aspas.Add("estado", "NULL")
            End If

            Dim ret As String = SalvarSql(objConn, campos_values, campos_values_aspas, table, Not novo)
            ' A non-empty return from SalvarSql is shown as an error, and the form stays open so
            ' the user can retry.
            If ret <> "" Then
                MsgBox("Erro ao salvar relatório." & vbCrLf & vbCrLf & ret)
                Exit Sub
            End If

        End Using
        MsgBox("Relatório registrado com sucesso.", vbInformation)
        ' Reloads the list form so the saved report appears there before this form closes.
        frmRecuperacaoCliente.carregaDados()
        Me.Close()
    End Sub

    Private Sub txtEstado_Click(sender As Object, e As EventArgs) Handles txtEstado.Click
        ' Offers the 26 Brazilian state abbreviations as choices.
        Dim estados As New List(Of String)
        estados.Add("AC")
        estados.Add("AL")
        estados.Add("AM")
        estados.Add("AP")
        estados.Add("BA")
        estados.Add("DF")
        estados.Add("ES")
        estados.Add("GO")
        estados.Add("MA")
        estados.Add("MG")
        estados.Add("MS")
        estados.Add("MT")
        estados.Add("PA")
        estados.Add("PB")
        estados.Add("PE")
        estados.Add("PI")
        estados.Add("PR")
        estados.Add("RJ")
        estados.Add("RN")
        estados.Add("RO")
        estados.Add("RR")
        estados.Add("RS")
        estados.Add("SC")
        estados.Add("SE")
        estados.Add("SP")
        estados.Add("TO")
        ' Disposing the default instance makes the next access create a fresh form, so choices
        ' from an earlier opening do not carry over.
        frmSelecionaEstados.Dispose()
        frmSelecionaEstados.listaEstados = estados
        frmSelecionaEstados.ShowDialog()

        ' The field is replaced with whatever the dialog reports as selected, the unquoted comma
        ' list that btnSalvar_Click later quotes.
        txtEstado.Text = frmSelecionaEstados.estadosSelecionados

    End Sub
End Class
