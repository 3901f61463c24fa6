Imports Npgsql

''' <summary>
''' Product search dialog of frmCadastrarExclusividadeVendas: finds products of the licensees in
''' licensed_ids by reference, description or EAN; the chosen references (one a line) go back in
''' frmCadastrarExclusividadeVendas.referenciaPesquisada.
''' </summary>
Public Class frmBuscaProduto
    ''' <summary>
    ''' Left empty, the search is not restricted to any licensee (see the Count check in Pesquisar).
    ''' </summary>
    Public licensed_ids As New List(Of Integer)

    ''' <summary>
    ''' The trimmed text is used twice. It is a case-insensitive substring pattern for reference and
    ''' description ("abc" becomes "%abc%"), and an exact match for the EAN. An empty box gives
    ''' "%%", which lists every product that has a reference. Products without a reference are never
    ''' listed, because the reference is what gets returned.
    ''' </summary>
    Private Sub btnPesquisar_Click(sender As Object, e As EventArgs) Handles btnPesquisar.Click
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand()
                cmd.Connection = conn
                Dim sql As String = "SELECT p.reference, p.description, l.name FROM product p LEFT JOIN licensed l ON l.id=p.licensed_id " &
                    "WHERE COALESCE(p.reference, '')<>'' AND (p.reference ILIKE @texto OR p.description ILIKE @texto OR p.ean=@ean) "
                cmd.Parameters.AddWithValue("@texto", "%" & txtPesquisa.Text.Trim & "%")
                cmd.Parameters.AddWithValue("@ean", txtPesquisa.Text.Trim)
                If licensed_ids.Count > 0 Then
                    sql &= "AND p.licensed_id = ANY(@licenciados) "
                    ' The list goes in as an integer array, which ANY compares element by element.
                    cmd.Parameters.AddWithValue("@licenciados", licensed_ids.ToArray())
                End If
                ' GROUP BY folds repeated rows with the same reference, description and licensee
                ' into one.
                cmd.CommandText = sql & "GROUP BY p.reference, p.description, l.name ORDER BY p.reference"
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        dtgDados.Rows.Add(dr("reference") & "", dr("description") & "", dr("name") & "")
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnSelecionar_Click(sender As Object, e As EventArgs) Handles btnSelecionar.Click
        If dtgDados.SelectedRows.Count = 0 Then Exit Sub
        ' SelectedRows is not kept in grid order, so the rows are sorted by Index. Distinct keeps
        ' a reference once even when two licensees list it. The references are joined with line
        ' feeds.
        frmCadastrarExclusividadeVendas.referenciaPesquisada = String.Join(vbLf, dtgDados.SelectedRows.Cast(Of DataGridViewRow).
            OrderBy(Function(r) r.Index).Select(Function(r) CStr(r.Cells("referencia").Value)).Distinct())
        Me.Close()
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        ' Reuses Selecionar, so it returns whatever rows are selected at that moment.
        If e.RowIndex >= 0 Then btnSelecionar.PerformClick()
    End Sub

    Private Sub frmBuscaProduto_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
