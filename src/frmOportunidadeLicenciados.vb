Imports Npgsql

''' <summary>
''' The automatic "licensee opportunity" reports (relatorio_oportunidade_licenciado). Novo and a
''' double-click open frmCadastrarRelatorioOportunidadeLicenciado, which calls carregaDados after saving.
''' </summary>
Public Class frmOportunidadeLicenciados
    Private Sub frmOportunidadeLicenciados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregaDados()
    End Sub

    Public Sub carregaDados()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' The LEFT JOIN keeps reports whose licensee row is missing. They show a blank name,
            ' and PostgreSQL sorts those null names after the named ones.
            Using dr As IDataReader = getReader(conn, "SELECT r.id, lic.name, r.dias_pesquisa, r.estado, r.ticket_medio_minimo, r.email, r.ativo " &
                                                      "FROM relatorio_oportunidade_licenciado r LEFT JOIN licensed lic ON lic.id=r.licensed_id ORDER BY lic.name, r.id")
                While dr.Read
                    ' Single quotes are stripped from estado for display, so a stored 'SP','RJ'
                    ' shows as SP,RJ. A null ativo counts as inactive; only a true value shows the
                    ' "X".
                    dtgDados.Rows.Add(dr("id"), dr("name") & "", mCInt(dr("dias_pesquisa")), Replace(dr("estado") & "", "'", ""), mCDec(dr("ticket_medio_minimo")),
                                      dr("email") & "", If(Not IsDBNull(dr("ativo")) AndAlso dr("ativo"), "X", ""))
                End While
            End Using
        End Using
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' Disposing the default instance first makes Show create a fresh editor, instead of
        ' reusing one still open with an earlier report's fields.
        frmCadastrarRelatorioOportunidadeLicenciado.Dispose()
        frmCadastrarRelatorioOportunidadeLicenciado.novo = True
        frmCadastrarRelatorioOportunidadeLicenciado.Show()
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        frmCadastrarRelatorioOportunidadeLicenciado.Dispose()
        frmCadastrarRelatorioOportunidadeLicenciado.novo = False
        ' The report's id is read from the grid's "id" column and tells the editor which row to
        ' load.
        frmCadastrarRelatorioOportunidadeLicenciado.id = CInt(dtgDados.Item("id", e.RowIndex).Value)
        frmCadastrarRelatorioOportunidadeLicenciado.Show()
    End Sub

    Private Sub frmOportunidadeLicenciados_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape removes the tab page in frmMenu that hosts this form. When the form has no
        ' parent, Escape does nothing.
        If e.KeyCode = Keys.Escape AndAlso Me.Parent IsNot Nothing Then frmMenu.tbcGuias.TabPages.Remove(Me.Parent)
    End Sub
End Class
