Imports Npgsql

''' <summary>
''' Exclusive-product rules (produto_exclusivo_regra), per licensee. Novo opens
''' frmProdutoExclusivoRegra for the chosen licensee, which calls btnConsultar_Click on this default
''' instance after saving. The editor only inserts and the table has no key, so a rule is changed
''' by removing it (Excluir, by its row's ctid) and saving a new one.
''' </summary>
Public Class frmProdutosExclusivos

    Private Sub frmProdutosExclusivos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The first entry is a plain empty string, not a MeuItemData. Selecting it makes the
        ' TypeOf checks false, so Consultar lists every licensee and Novo refuses.
        cbxLicenciado.Items.Add("")
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT id, name FROM licensed ORDER BY name")
                While dr.Read
                    cbxLicenciado.Items.Add(New MeuItemData(mCInt(dr("id")), dr("name") & ""))
                End While
            End Using
        End Using
        ' The first query runs right after the combo is filled. With nothing selected yet, it
        ' lists the rules of all licensees.
        btnConsultar_Click(sender, e)
    End Sub

    Public Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        dtgRegras.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand()
                cmd.Connection = conn
                ' ctid is read as text to identify the row for Excluir. PostgreSQL gives a row a
                ' new ctid when it is updated, so a grid value is only good until the list is
                ' reloaded. Subcategory ids are matched as text against the comma-split list, so
                ' they must be stored without spaces to find their names.
                Dim sql As String = "SELECT r.ctid::text AS linha, lic.name AS licenciado, r.descricao, r.estado, r.cidade, r.bairro, r.cep, " &
                    "cat.name AS categoria, (SELECT string_agg(s.name, ', ') FROM subcategory s WHERE s.id::text = ANY(string_to_array(r.subcategories_id, ','))) AS subcategorias, " &
                    "dep.name AS departamento FROM produto_exclusivo_regra r LEFT JOIN licensed lic ON lic.id=r.licensed_id " &
                    "LEFT JOIN category cat ON cat.id=r.category_id LEFT JOIN department dep ON dep.id=r.department_id "
                ' The WHERE clause is added only when a real licensee is chosen. The trailing
                ' space on each piece keeps the appended ORDER BY valid.
                If TypeOf cbxLicenciado.SelectedItem Is MeuItemData Then
                    sql &= "WHERE r.licensed_id=@licenciado "
                    cmd.Parameters.AddWithValue("@licenciado", CInt(cbxLicenciado.SelectedItem.Valor))
                End If
                cmd.CommandText = sql & "ORDER BY lic.name, r.estado, r.cidade, r.descricao"
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        dtgRegras.Rows.Add(dr("linha"), dr("licenciado") & "", dr("descricao") & "", dr("estado") & "", dr("cidade") & "", dr("bairro") & "",
                            dr("cep") & "", dr("categoria") & "", dr("subcategorias") & "", dr("departamento") & "")
                    End While
                End Using
            End Using
        End Using
        ' Columns are resized after all rows are added, so their widths fit the loaded content.
        dtgRegras.AutoResizeColumns()
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        If Not TypeOf cbxLicenciado.SelectedItem Is MeuItemData Then
            MsgBox("Informe o licenciado.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Disposing the default instance makes Show open a fresh editor for the licensee set on
        ' the next line.
        frmProdutoExclusivoRegra.Dispose()
        frmProdutoExclusivoRegra.licensed_id = CInt(cbxLicenciado.SelectedItem.Valor)
        frmProdutoExclusivoRegra.Show()
    End Sub

    Private Sub btnExcluir_Click(sender As Object, e As EventArgs) Handles btnExcluir.Click
        ' With an empty grid there is no current cell, so nothing is deleted.
        If dtgRegras.CurrentCell Is Nothing Then Exit Sub
        If MsgBox("Confirma exclusão da regra?", MsgBoxStyle.OkCancel, "Confirmação") = MsgBoxResult.Cancel Then Exit Sub
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("DELETE FROM produto_exclusivo_regra WHERE ctid=@linha::tid", conn)
                ' The row's ctid text is cast back to tid in the SQL, so the DELETE removes only
                ' the row that had that ctid.
                cmd.Parameters.AddWithValue("@linha", dtgRegras("linha", dtgRegras.CurrentCell.RowIndex).Value)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' Reloading refreshes the grid and the ctid values of the remaining rows.
        btnConsultar_Click(sender, e)
    End Sub
End Class
