Imports Npgsql

''' <summary>
''' Products billed in the closings (licensed_product_fina: code, description, cost centre, chart of
''' accounts and closing type). Novo and Editar open frmCadastrarProdutoFechamento, which calls
''' CarregarProdutos on the default instance after saving.
''' </summary>
Public Class frmProdutoFechamento
    Private Sub frmProdutoFechamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarProdutos()
    End Sub

    Public Sub CarregarProdutos()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Ordering by tipo and then codigo keeps each closing type's products together in the
            ' grid.
            Using dr As IDataReader = getReader(conn, "SELECT id, codigo, descricao, tipo, centro_custo, plano_contas FROM licensed_product_fina ORDER BY tipo, codigo")
                While dr.Read
                    ' The id in the first column is what editar later reads back to open that
                    ' product.
                    dtgDados.Rows.Add(dr("id"), dr("codigo") & "", dr("descricao") & "", dr("tipo") & "", dr("centro_custo") & "", dr("plano_contas") & "")
                End While
            End Using
        End Using
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' The constructor without arguments opens the editor for a new product. editar uses the
        ' one that takes an id.
        Dim frm As New frmCadastrarProdutoFechamento()
        frm.Show()
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        ' When the grid is empty there is no current row, so Editar opens nothing.
        If dtgDados.CurrentRow IsNot Nothing Then editar(dtgDados.CurrentRow.Index)
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        ' A double-click on the column header gives RowIndex -1 and is ignored.
        If e.RowIndex >= 0 Then editar(e.RowIndex)
    End Sub

    Private Sub editar(linha As Integer)
        ' The product is passed to the editor by its id, not by the grid position.
        Dim frm As New frmCadastrarProdutoFechamento(mCInt(dtgDados.Rows(linha).Cells("id").Value))
        frm.Show()
    End Sub
End Class
