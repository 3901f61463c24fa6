Imports Npgsql

''' <summary>
''' The sales-exclusivity rules (exclusividade_venda). Novo and a double-click open
''' frmCadastrarExclusividadeVendas, which calls loadDataGrid after saving.
''' </summary>
Public Class frmExclusividadeVendas
    Private Sub frmExclusividadeVendas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadDataGrid()
    End Sub

    ''' <summary>
    ''' The grid is cleared before reading, so calling this again to refresh does not duplicate
    ''' rows. The hidden id column is what a double-click reads.
    ''' </summary>
    Public Sub loadDataGrid()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT ev.id, lic.name, ev.descricao, ev.data_inicial_pedido, ev.data_final_pedido, ev.data_inicial_nota, ev.data_final_nota, ev.ativo " &
                                                      "FROM exclusividade_venda ev LEFT JOIN licensed lic ON lic.id=ev.licensed_id ORDER BY ev.descricao")
                While dr.Read
                    ' A NULL ativo counts as inactive and shows an empty cell; a True value shows
                    ' "X".
                    dtgDados.Rows.Add(dr("id"), dr("name") & "", dr("descricao") & "", dr("data_inicial_pedido"), dr("data_final_pedido"),
                                      dr("data_inicial_nota"), dr("data_final_nota"), If(Not IsDBNull(dr("ativo")) AndAlso dr("ativo"), "X", ""))
                End While
            End Using
        End Using
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' Each click creates a new instance, so several editors can be open at once.
        Dim frm As New frmCadastrarExclusividadeVendas()
        frm.Show()
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' The rule is identified by the value in the row's id column, not by the row's position in
        ' the grid.
        Dim frm As New frmCadastrarExclusividadeVendas(CInt(dtgDados.Item("id", e.RowIndex).Value), True)
        frm.Show()
    End Sub

    Private Sub frmExclusividadeVendas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the screen only when it is hosted in a parent, which must be a tab page of
        ' frmMenu.tbcGuias. Shown on its own, Escape does nothing.
        If e.KeyCode = Keys.Escape AndAlso Me.Parent IsNot Nothing Then frmMenu.tbcGuias.TabPages.Remove(Me.Parent)
    End Sub
End Class
