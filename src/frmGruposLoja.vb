Imports ClosedXML.Excel
Imports Npgsql

''' <summary>
''' Store groups (sim_grupo_loja) with their licensee and number of active clients. Novo and a
''' double-click open frmCadastrarGrupoLoja, Importar reads a spreadsheet into frmImportarGrupoLoja;
''' both call carregarGruposLoja on this default instance when they close.
''' </summary>
Public Class frmGruposLoja

    Private Sub frmGruposLoja_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The blank entry is not a MeuItemData, so choosing it makes carregarGruposLoja add no
        ' WHERE clause and list every group.
        cbxLicenciado.Items.Add("")
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT id, name FROM licensed ORDER BY name")
                While dr.Read
                    cbxLicenciado.Items.Add(New MeuItemData(mCInt(dr("id")), dr("name") & ""))
                End While
            End Using
        End Using
        ' No item is selected yet at this point, so the first load shows the groups of all
        ' licensees.
        carregarGruposLoja()
    End Sub

    Public Sub carregarGruposLoja()
        dtgGrupos.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand()
                cmd.Connection = conn
                ' The LEFT JOIN keeps groups without a licensee, which show a blank name. The
                ' subquery counts only active client links, so a group whose links are all
                ' inactive shows 0.
                Dim sql As String = "SELECT g.id, g.sim_nome, g.sim_descricao, lic.name AS licenciado, " &
                    "(SELECT COUNT(*) FROM sim_grupo_loja_clientes c WHERE c.sim_grupo_loja_id=g.id AND c.sim_active) AS clientes " &
                    "FROM sim_grupo_loja g LEFT JOIN licensed lic ON lic.id=g.sim_licensed_id "
                ' The WHERE clause and its parameter are added only together, and only for a real
                ' licensee. ORDER BY is appended afterwards so that it always closes the
                ' statement.
                If TypeOf cbxLicenciado.SelectedItem Is MeuItemData Then
                    sql &= "WHERE g.sim_licensed_id=@licenciado "
                    cmd.Parameters.AddWithValue("@licenciado", CInt(cbxLicenciado.SelectedItem.Valor))
                End If
                cmd.CommandText = sql & "ORDER BY g.sim_nome"
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        dtgGrupos.Rows.Add(dr("id"), dr("sim_nome") & "", dr("sim_descricao") & "", dr("licenciado") & "", dr("clientes"))
                    End While
                End Using
            End Using
        End Using
        ' Columns are resized after the rows are in, so widths fit the data just loaded.
        dtgGrupos.AutoResizeColumns()
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        carregarGruposLoja()
    End Sub

    ''' <summary>frmCadastrarGrupoLoja saves a new group under the id it is given, so the next id is taken here (as frmImportarGrupoLoja does).</summary>
    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' The next id is one past the current maximum, so 7 gives 8 and an empty table gives 1
            ' through COALESCE.
            Using cmd As New NpgsqlCommand("SELECT COALESCE(MAX(id), 0) + 1 FROM sim_grupo_loja", conn)
                abrirGrupo(mCInt(cmd.ExecuteScalar()))
            End Using
        End Using
    End Sub

    Private Sub dtgGrupos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgGrupos.CellDoubleClick
        ' A double click on the header row arrives with RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        abrirGrupo(mCInt(dtgGrupos("id", e.RowIndex).Value))
    End Sub

    Private Sub abrirGrupo(id As Integer)
        ' After Dispose, the next use of the default instance creates a fresh form, so nothing
        ' from a previously opened group stays. grupoID is set before Show, so it is already in
        ' place when that form loads.
        frmCadastrarGrupoLoja.Dispose()
        frmCadastrarGrupoLoja.grupoID = id
        frmCadastrarGrupoLoja.Show()
    End Sub

    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        Using dlg As New OpenFileDialog With {.Title = "Selecione o Arquivo", .Filter = "Excel (*.xlsx)|*.xlsx"}
            If dlg.ShowDialog() = DialogResult.OK Then importarPlanilha(dlg.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Reads the first sheet from row 2 (column A CPF/CNPJ, B group, C description) until column A
    ''' is blank, into frmImportarGrupoLoja. An invalid CPF/CNPJ is shown in red, which the import skips.
    ''' </summary>
    Friend Sub importarPlanilha(arquivo As String)
        ' Disposing gives a fresh default instance, so grid rows from an earlier import are not
        ' carried into this one.
        frmImportarGrupoLoja.Dispose()
        ' Without the empty new-row placeholder, the grid holds only spreadsheet rows.
        frmImportarGrupoLoja.dtgDados.AllowUserToAddRows = False
        Using livro As New XLWorkbook(arquivo)
            Dim planilha = livro.Worksheet(1)
            Dim linha As Integer = 2
            ' Row 1 is skipped as the header. Reading stops at the first row whose column A trims
            ' to blank, so rows below a gap are never read.
            While planilha.Cell(linha, 1).GetString().Trim <> ""
                ' Dots, hyphens and slashes are stripped before validation, so "123.456.789-09"
                ' becomes "12345678909".
                Dim cnpj As String = planilha.Cell(linha, 1).GetString().Trim.Replace(".", "").Replace("-", "").Replace("/", "")
                Dim grupo As String = planilha.Cell(linha, 2).GetString().Trim
                Dim i As Integer = frmImportarGrupoLoja.dtgDados.Rows.Add(cnpj, grupo, planilha.Cell(linha, 3).GetString().Trim)
                ' The number passes if it is valid as either a CNPJ or a CPF. A row that fails
                ' both checks is still added, only marked.
                If Not (ValidaCNPJ(cnpj) OrElse ValidaCPF(cnpj)) Then
                    frmImportarGrupoLoja.dtgDados("cCnpj", i).Style.ForeColor = Color.Red
                End If
                ' Group names are kept once each, in the order they first appear in the sheet.
                If Not frmImportarGrupoLoja.listaGruposPlanilha.Contains(grupo) Then frmImportarGrupoLoja.listaGruposPlanilha.Add(grupo)
                linha += 1
            End While
        End Using
        frmImportarGrupoLoja.Show()
    End Sub
End Class
