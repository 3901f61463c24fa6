Imports Npgsql

''' <summary>
''' The register of one table that a menu handler names (TabelaCadastro): a grid built at Load, in
''' which each edited cell is saved at once, as in frmCfgEmailsRelaatorios, and whose first column
''' removes a row. An optional detail grid edits the child rows of the selected row: the licensees
''' allowed a value, the EANs of a rule, a profile's permissions, a user's profile.
''' </summary>
Public Class frmCadastroTabela
    Private ReadOnly mestre, detalhe As TabelaCadastro
    ''' <summary>The id of the master row whose child rows the detail grid shows; Nothing before that row is saved.</summary>
    Private idPai As Object

    Public Sub New(mestre As TabelaCadastro, Optional detalhe As TabelaCadastro = Nothing)
        InitializeComponent()
        Me.mestre = mestre
        Me.detalhe = detalhe
    End Sub

    Private Sub frmCadastroTabela_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The first combo edited would otherwise make the menu's BindingContext, and Mono then moves
        ' every grid back to its first row.
        Me.BindingContext = New BindingContext
        pnlDetalhe.Visible = detalhe IsNot Nothing
        carregaGrade(dtgDados)
        ' The grid enters its first row while the rows are added, before that row's Tag holds its keys.
        If dtgDados.CurrentRow IsNot Nothing Then mostraDetalhe(dtgDados.CurrentRow.Tag)
    End Sub

    Private Function tabelaDa(grade As DataGridView) As TabelaCadastro
        Return If(grade Is dtgDados, mestre, detalhe)
    End Function

    ''' <summary>
    ''' Fills the grid with the table's rows (the detail's with those of idPai), each row's Tag holding
    ''' its keys. The first time, it builds the columns: a combo for a lookup, a check box for a boolean,
    ''' text of the column's type otherwise.
    ''' </summary>
    Private Sub carregaGrade(grade As DataGridView)
        Dim t = tabelaDa(grade)
        Dim dados As New DataTable
        Using conn = GetConnection("")
            conn.Open()
            Using da As New NpgsqlDataAdapter("SELECT " & String.Join(", ", t.colunas.Union(t.chaves)) & " FROM " & t.tabela &
                                              If(t.colunaPai Is Nothing, "", " WHERE " & t.colunaPai & "=@pai") & " ORDER BY 1", conn)
                da.SelectCommand.Parameters.AddWithValue("@pai", If(idPai, DBNull.Value))
                da.Fill(dados)
            End Using
            For Each c As DataColumn In dados.Columns
                If Not grade.Columns.Contains(c.ColumnName) Then grade.Columns.Add(novaColuna(conn, t, c))
            Next
        End Using
        grade.Rows.Clear()
        For Each r As DataRow In dados.Rows
            Dim linha = grade.Rows(grade.Rows.Add())
            For Each c As DataColumn In dados.Columns
                If Not t.colunasMd5.Contains(c.ColumnName) Then linha.Cells(c.ColumnName).Value = converte(linha.Cells(c.ColumnName), r(c), True)
            Next
            linha.Tag = t.chaves.Select(Function(k) r(k)).ToArray()
        Next
        grade.AutoResizeColumns()
    End Sub

    Private Function novaColuna(conn As NpgsqlConnection, t As TabelaCadastro, c As DataColumn) As DataGridViewColumn
        Dim coluna As DataGridViewColumn
        If t.lookups.ContainsKey(c.ColumnName) Then
            Dim opcoes As New DataTable
            If TypeOf t.lookups(c.ColumnName) Is String Then
                Using da As New NpgsqlDataAdapter(t.lookups(c.ColumnName), conn)
                    da.Fill(opcoes)
                End Using
            Else
                opcoes.Columns.Add()
                opcoes.Columns.Add()
                For Each valor In t.lookups(c.ColumnName)
                    opcoes.Rows.Add(valor, valor)
                Next
            End If
            coluna = New DataGridViewComboBoxColumn With {.Tag = opcoes}
            CType(coluna, DataGridViewComboBoxColumn).Items.AddRange(opcoes.Rows.Cast(Of DataRow).Select(Function(o) o(1) & "").ToArray())
        ElseIf c.DataType Is GetType(Boolean) Then
            coluna = New DataGridViewCheckBoxColumn
        Else
            coluna = New DataGridViewTextBoxColumn With {.ValueType = c.DataType}
        End If
        coluna.Name = c.ColumnName
        coluna.HeaderText = c.ColumnName
        coluna.ReadOnly = Not t.colunas.Contains(c.ColumnName)
        Return coluna
    End Function

    ''' <summary>
    ''' A stored value as the cell holds it (paraTexto), or back: a combo holds the text of its lookup row;
    ''' other cells hold the value, of the column's type (Mono's cells give back the text typed or chosen).
    ''' </summary>
    Private Function converte(celula As DataGridViewCell, valor As Object, Optional paraTexto As Boolean = False) As Object
        Dim opcoes As DataTable = celula.OwningColumn.Tag
        If opcoes Is Nothing Then Return If(valor & "" = "", DBNull.Value, If(TypeOf valor Is String, Convert.ChangeType(valor, celula.OwningColumn.ValueType), valor))
        Dim de = If(paraTexto, 0, 1)
        Return If(opcoes.Rows.Cast(Of DataRow).FirstOrDefault(Function(o) o(de) & "" = valor & "")?(1 - de), DBNull.Value)
    End Function

    ''' <summary>A command on the grid's table: with the keys given (a row's Tag, Nothing before the row is saved) as its WHERE, and @pai for the detail's parent.</summary>
    Private Function comando(conn As NpgsqlConnection, t As TabelaCadastro, chaves As Object(), sql As String) As NpgsqlCommand
        Dim cmd As New NpgsqlCommand(sql, conn)
        cmd.Parameters.AddWithValue("@pai", If(idPai, DBNull.Value))
        If chaves Is Nothing Then Return cmd
        For i = 0 To t.chaves.Length - 1
            cmd.Parameters.AddWithValue("@k" & i, chaves(i))
        Next
        cmd.CommandText &= " WHERE " & String.Join(" AND ", t.chaves.Select(Function(k, i) k & " IS NOT DISTINCT FROM @k" & i)) &
                           If(t.colunaPai Is Nothing, "", " AND " & t.colunaPai & "=@pai")
        Return cmd
    End Function

    ''' <summary>
    ''' Saves the edited cell: a new row is inserted with the values it holds, a saved one updated in
    ''' that column; both give the row's keys back into its Tag. A value the screen refuses (not of the
    ''' column's type, or a name or key that recusa refuses) goes back to the stored one in its cell.
    ''' </summary>
    Private Sub grade_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellEndEdit, dtgDetalhe.CellEndEdit
        Dim grade As DataGridView = sender
        Dim t = tabelaDa(grade)
        Dim linha = grade.Rows(e.RowIndex)
        Dim coluna = grade.Columns(e.ColumnIndex).Name
        Using conn = GetConnection("")
            conn.Open()
            Dim valor, motivo As Object
            Try
                valor = converte(linha.Cells(coluna), linha.Cells(coluna).Value)
                motivo = recusa(conn, t, linha, coluna, valor)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                motivo = "Valor inválido."
            End Try
            If motivo IsNot Nothing Then
                MsgBox(motivo, MsgBoxStyle.Exclamation)
                linha.Cells(coluna).Value = If(linha.Tag Is Nothing, Nothing, converte(linha.Cells(coluna), comando(conn, t, linha.Tag, "SELECT " & coluna & " FROM " & t.tabela).ExecuteScalar(), True))
                Exit Sub
            End If
            If t.colunasMd5.Contains(coluna) Then
                ' Leaving the password cell without typing keeps the stored password.
                If valor & "" = "" Then Exit Sub
                valor = GetMd5Hash(valor)
                linha.Cells(coluna).Value = Nothing
            End If
            Dim cmd As NpgsqlCommand
            If linha.Tag Is Nothing Then
                Dim colunas = If(t.colunaPai Is Nothing, t.colunas, t.colunas.Concat({t.colunaPai}).ToArray())
                cmd = comando(conn, t, Nothing, "INSERT INTO " & t.tabela & " (" & String.Join(", ", colunas) & ") VALUES (" &
                                              String.Join(", ", colunas.Select(Function(c, i) If(c = t.colunaPai, "@pai", "@c" & i))) & ")")
                For i = 0 To t.colunas.Length - 1
                    cmd.Parameters.AddWithValue("@c" & i, If(t.colunas(i) = coluna, valor, converte(linha.Cells(t.colunas(i)), linha.Cells(t.colunas(i)).Value)))
                Next
            Else
                cmd = comando(conn, t, linha.Tag, "UPDATE " & t.tabela & " SET " & coluna & "=@valor")
                cmd.Parameters.AddWithValue("@valor", valor)
            End If
            cmd.CommandText &= " RETURNING " & String.Join(", ", t.chaves)
            Using dr = cmd.ExecuteReader()
                dr.Read()
                linha.Tag = t.chaves.Select(Function(k) dr(k)).ToArray()
                For Each k In t.chaves
                    linha.Cells(k).Value = converte(linha.Cells(k), dr(k), True)
                Next
            End Using
        End Using
        If grade Is dtgDados Then mostraDetalhe(linha.Tag)
    End Sub

    ''' <summary>
    ''' Why the row can't take valor in coluna, or Nothing. A row named by a serial id must have a name
    ''' (the first value column) that no other row has; a row keyed by its own columns, a key with some
    ''' value set (a list's blank value is one) that no other row (of the same master row) holds.
    ''' </summary>
    Private Function recusa(conn As NpgsqlConnection, t As TabelaCadastro, linha As DataGridViewRow, coluna As String, valor As Object) As String
        If t.chaves.Except(t.colunas).Any() Then
            Dim nome = Trim(linha.Cells(t.colunas(0)).Value & "")
            If nome = "" Then Return "Informe o nome do cadastro."
            If Not validaCadastro(conn, t.tabela, t.chaves(0), If(linha.Tag Is Nothing, "0", linha.Tag(0)), t.colunas(0), cSQLString(nome)) Then Return "Já existe um cadastro com o nome " & nome & "."
            Return Nothing
        End If
        Dim chave = t.chaves.Select(Function(k) If(k = coluna, valor, converte(linha.Cells(k), linha.Cells(k).Value))).ToArray()
        If chave.All(Function(v) IsDBNull(v)) Then Return "Informe o nome do cadastro."
        If linha.Tag IsNot Nothing AndAlso chave.SequenceEqual(linha.Tag) Then Return Nothing
        If CLng(comando(conn, t, chave, "SELECT COUNT(*) FROM " & t.tabela).ExecuteScalar()) = 0 Then Return Nothing
        Return "Já existe um cadastro com o nome " & String.Join(" - ", t.chaves.Select(Function(k) linha.Cells(k).Value & "")) & "."
    End Function

    Private Sub dtgDados_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.RowEnter
        mostraDetalhe(dtgDados.Rows(e.RowIndex).Tag)
    End Sub

    ''' <summary>The detail grid shows the child rows of the master row whose keys are given, and takes new ones once that row is saved.</summary>
    Private Sub mostraDetalhe(chaves As Object())
        ' The grid enters its current row again whenever it gets the focus; the detail is then kept as it is.
        If detalhe Is Nothing OrElse (Equals(chaves?(0), idPai) AndAlso dtgDetalhe.ColumnCount > 1) Then Exit Sub
        idPai = chaves?(0)
        carregaGrade(dtgDetalhe)
        pnlDetalhe.Enabled = idPai IsNot Nothing
    End Sub

    ''' <summary>A new row, which the first value typed in it inserts. (The grids' own new row is off: on Mono its cells read empty while edited, and its combos fail.)</summary>
    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click, btnNovoDetalhe.Click
        Dim grade = If(sender Is btnNovo, dtgDados, dtgDetalhe)
        grade.CurrentCell = grade(1, grade.Rows.Add())
    End Sub

    Private Sub grade_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellClick, dtgDetalhe.CellClick
        Dim grade As DataGridView = sender
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 0 OrElse grade.Rows(e.RowIndex).Tag Is Nothing Then Exit Sub
        If MsgBox("Deseja remover este cadastro?", vbYesNo) = vbYes Then
            Using conn = GetConnection("")
                conn.Open()
                comando(conn, tabelaDa(grade), grade.Rows(e.RowIndex).Tag, "DELETE FROM " & tabelaDa(grade).tabela).ExecuteNonQuery()
            End Using
            grade.Rows.RemoveAt(e.RowIndex)
        End If
    End Sub

    ''' <summary>The password column is typed unseen.</summary>
    Private Sub grade_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dtgDados.EditingControlShowing, dtgDetalhe.EditingControlShowing
        If TypeOf e.Control Is TextBox Then CType(e.Control, TextBox).UseSystemPasswordChar = tabelaDa(sender).colunasMd5.Contains(sender.CurrentCell.OwningColumn.Name)
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        exportarExcel(dtgDados)
    End Sub

    Private Sub frmCadastroTabela_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' The form is hosted in a tab page of the main menu, so that tab is removed before closing.
            frmMenu.tbcGuias.TabPages.Remove(Me.Parent)
            Me.Close()
        End If
    End Sub
End Class

''' <summary>
''' The table a frmCadastroTabela grid edits, as the menu handler names it. The keys name a row in
''' UPDATE and DELETE. A key that is no value column is the table's serial id, which the INSERT
''' returns; such a table's first value column is the row's name, never empty nor repeated. Other
''' tables' keys are never all empty nor repeated (within the master row).
''' </summary>
Public Class TabelaCadastro
    Public tabela As String
    Public chaves, colunas As String()
    ''' <summary>Per value column, its choices: a SELECT of (value, text), or the values themselves.</summary>
    Public lookups As New Dictionary(Of String, Object)
    ''' <summary>Detail tables: the column that holds the id of the selected master row.</summary>
    Public colunaPai As String
    ''' <summary>Columns stored as GetMd5Hash of what is typed, never shown.</summary>
    Public colunasMd5 As String() = {}

    Public Sub New(tabela As String, chaves As String(), colunas As String(), Optional lookups As Object(,) = Nothing, Optional colunaPai As String = Nothing)
        Me.tabela = tabela
        Me.chaves = chaves
        Me.colunas = colunas
        Me.colunaPai = colunaPai
        For i = 0 To If(lookups Is Nothing, -1, lookups.GetUpperBound(0))
            Me.lookups(lookups(i, 0)) = lookups(i, 1)
        Next
    End Sub
End Class
