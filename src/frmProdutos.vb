Imports Npgsql

''' <summary>
''' Products (one line per licensee and reference, from its first product row). Novo opens
''' frmCadastrarProduto for a new product of the chosen licensee; Editar or a double click opens it
''' for the product of the line.
''' </summary>
Public Class frmProdutos
    Private Sub frmProdutos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The first entry has value 0 and blank text. The query treats 0 as "all licensees", and
        ' Novo refuses it.
        cbxLicenciado.Items.Add(New MeuItemData(0, ""))
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT id, name FROM licensed ORDER BY name")
                While dr.Read
                    cbxLicenciado.Items.Add(New MeuItemData(dr("id"), dr("name") & ""))
                End While
            End Using
        End Using
        ' Selecting the first entry means SelectedItem is never Nothing when Consultar or Novo
        ' casts it to MeuItemData.
        cbxLicenciado.SelectedIndex = 0
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        dtgDados.Rows.Clear()
        ' DISTINCT ON keeps one row per licensee and trimmed reference. Because the inner ORDER BY
        ' ends with p.id, the row kept is the one with the lowest id. For example, rows 5 (" AB1")
        ' and 9 ("AB1") of one licensee collapse into row 5. The outer query then re-sorts by
        ' licensee name and reference, since the inner order must start with the DISTINCT ON keys.
        Dim sql = "SELECT * FROM (SELECT DISTINCT ON (p.licensed_id, TRIM(p.reference)) p.licensed_id, l.name AS licenciado, TRIM(p.reference) AS referencia, " &
            "p.description, c.name AS categoria, s.name AS subcategoria, t.name AS tipo, p.registrationdate " &
            "FROM product p LEFT JOIN licensed l ON l.id=p.licensed_id LEFT JOIN category c ON c.id=p.category_id " &
            "LEFT JOIN subcategory s ON s.id=p.subcategory_id LEFT JOIN type t ON t.id=p.type_id " &
            "WHERE (@licenciado=0 OR p.licensed_id=@licenciado) AND (TRIM(p.reference) ILIKE @texto OR p.description ILIKE @texto) " &
            "ORDER BY p.licensed_id, TRIM(p.reference), p.id) x ORDER BY licenciado, referencia"
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@licenciado", mCInt(CType(cbxLicenciado.SelectedItem, MeuItemData).Valor))
                ' Wrapping the text in % lets it match anywhere in the reference or description.
                ' With the box blank, the pattern %% matches every non-null value. Any % or _ the
                ' user types also acts as a wildcard.
                cmd.Parameters.AddWithValue("@texto", "%" & Trim(txtPesquisa.Text) & "%")
                Using dr = cmd.ExecuteReader()
                    While dr.Read
                        ' A null registration date shows blank; otherwise it appears as
                        ' dd/MM/yyyy. licensed_id is kept in the grid because editar reads it
                        ' back.
                        dtgDados.Rows.Add(dr("licensed_id"), dr("licenciado") & "", dr("referencia") & "", dr("description") & "", dr("categoria") & "",
                                          dr("subcategoria") & "", dr("tipo") & "", If(IsDBNull(dr("registrationdate")), "", CDate(dr("registrationdate")).ToString("dd/MM/yyyy")))
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' A product needs a real licensee, so the blank entry with value 0 is refused here.
        If mCInt(CType(cbxLicenciado.SelectedItem, MeuItemData).Valor) = 0 Then
            MsgBox("Selecione o licenciado do novo produto.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim frm As New frmCadastrarProduto
        frm.licensed_id = mCInt(CType(cbxLicenciado.SelectedItem, MeuItemData).Valor)
        frm.Show()
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        If dtgDados.CurrentRow IsNot Nothing Then editar(dtgDados.CurrentRow.Index)
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex >= 0 Then editar(e.RowIndex)
    End Sub

    Private Sub editar(linha As Integer)
        ' A grid line stands for a licensee plus a trimmed reference, not for one product row. So
        ' the editor gets those two values, along with the category, subcategory and type names
        ' and the date exactly as the grid shows them.
        Dim row = dtgDados.Rows(linha)
        Dim frm As New frmCadastrarProduto
        frm.licensed_id = mCInt(row.Cells("licensed_id").Value)
        frm.reference = row.Cells("referencia").Value & ""
        frm.categoria = row.Cells("categoria").Value & ""
        frm.subcategoria = row.Cells("subcategoria").Value & ""
        frm.tipo = row.Cells("tipo").Value & ""
        ' The "cadastro" cell holds the date already formatted as dd/MM/yyyy text, or an empty
        ' string.
        frm.dataCadastro = row.Cells("cadastro").Value & ""
        frm.Show()
    End Sub
End Class
