Imports Npgsql

''' <summary>
''' The automatic "client recovery" reports (relatorio_recuperacao_cliente). Novo and a double-click
''' open frmCadastrarRelatorioRecuperacaoCliente, which calls carregaDados after saving.
''' </summary>
Public Class frmRecuperacaoCliente
    Private Sub frmRecuperacaoCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregaDados()
    End Sub

    Public Sub carregaDados()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Same layout as the opportunity reports, plus dias_sem_compras. The LEFT JOIN keeps
            ' reports without a licensee row, which show a blank name.
            Using dr As IDataReader = getReader(conn, "SELECT r.id, lic.name, r.dias_pesquisa, r.dias_sem_compras, r.estado, r.ticket_medio_minimo, r.email, r.ativo " &
                                                      "FROM relatorio_recuperacao_cliente r LEFT JOIN licensed lic ON lic.id=r.licensed_id ORDER BY lic.name, r.id")
                While dr.Read
                    ' Quotes are removed from estado for display; for example 'MG' shows as MG. A
                    ' null ativo is treated as inactive, and "X" marks only true.
                    dtgDados.Rows.Add(dr("id"), dr("name") & "", mCInt(dr("dias_pesquisa")), mCInt(dr("dias_sem_compras")), Replace(dr("estado") & "", "'", ""),
                                      mCDec(dr("ticket_medio_minimo")), dr("email") & "", If(Not IsDBNull(dr("ativo")) AndAlso dr("ativo"), "X", ""))
                End While
            End Using
        End Using
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' Disposing first forces a new editor instance, so no fields remain from a report edited
        ' earlier.
        frmCadastrarRelatorioRecuperacaoCliente.Dispose()
        frmCadastrarRelatorioRecuperacaoCliente.novo = True
        frmCadastrarRelatorioRecuperacaoCliente.Show()
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        frmCadastrarRelatorioRecuperacaoCliente.Dispose()
        frmCadastrarRelatorioRecuperacaoCliente.novo = False
        ' The report id comes from the "id" column. With novo False, the editor loads that
        ' existing report.
        frmCadastrarRelatorioRecuperacaoCliente.id = CInt(dtgDados.Item("id", e.RowIndex).Value)
        frmCadastrarRelatorioRecuperacaoCliente.Show()
    End Sub

    Private Sub frmRecuperacaoCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the tab that hosts this form in frmMenu's tbcGuias, but only when the form
        ' sits inside one.
        If e.KeyCode = Keys.Escape AndAlso Me.Parent IsNot Nothing Then frmMenu.tbcGuias.TabPages.Remove(Me.Parent)
    End Sub
End Class
