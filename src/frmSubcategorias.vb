''' <summary>
''' Categories (queries.getCategorias) and the subcategories of the selected one
''' (queries.getSubCategorias). Nova Subcategoria and Editar open frmCadastrarSubcategoria, which
''' sets atualiza on the default instance when it saves, and the list is then read again.
''' </summary>
Public Class frmSubcategorias
    ''' <summary>
    ''' abrirCadastro sets this to False before the editor opens and reloads the subcategories only
    ''' if it is True once the dialog has closed.
    ''' </summary>
    Public atualiza As Boolean

    Private Sub frmSubcategorias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarCategorias()
    End Sub

    Private Sub carregarCategorias()
        dtgCategorias.Rows.Clear()
        For Each categoria In getCategorias().Values
            ' Licences with id 0 or below are left out of the joined names. For example, licences
            ' 0, 3 and 5 show only the names of 3 and 5.
            dtgCategorias.Rows.Add(categoria.id, categoria.nome, categoria.nomeWeb, String.Join(", ", categoria.listaLicencas.Values.Where(Function(l) l.id > 0).Select(Function(l) l.razaoSocial)))
        Next
        ' Runs after the grid is refilled, so the subcategories match whichever category row is
        ' current then.
        carregarSubcategorias()
    End Sub

    Private Sub carregarSubcategorias()
        dtgSubcategorias.Rows.Clear()
        ' With no current category, for example an empty category list, the subcategory grid stays
        ' empty. This guard must come first, because idCategoria reads CurrentRow without checking
        ' it.
        If dtgCategorias.CurrentRow Is Nothing Then Exit Sub
        ' idCategoria is evaluated again for each subcategory inside the filter, always against
        ' the current category row.
        For Each subcategoria In getSubCategorias().Values.Where(Function(s) s.idCategoria = idCategoria())
            dtgSubcategorias.Rows.Add(subcategoria.id, subcategoria.nome, subcategoria.nomeWeb, String.Join(", ", subcategoria.listaLicenciados.Values.Where(Function(l) l.id > 0).Select(Function(l) l.razaoSocial)))
        Next
    End Sub

    Private Function idCategoria() As Integer
        Return mCInt(dtgCategorias.CurrentRow.Cells("id").Value)
    End Function

    ''' <summary>
    ''' This fires on any move of the current cell, including within the same row, so the
    ''' subcategories may be read again for an unchanged category.
    ''' </summary>
    Private Sub dtgCategorias_CurrentCellChanged(sender As Object, e As EventArgs) Handles dtgCategorias.CurrentCellChanged
        carregarSubcategorias()
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' Id 0 tells frmCadastrarSubcategoria to create a new subcategory.
        abrirCadastro(0)
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        If dtgSubcategorias.CurrentRow IsNot Nothing Then abrirCadastro(mCInt(dtgSubcategorias.CurrentRow.Cells("id").Value))
    End Sub

    Private Sub dtgSubcategorias_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgSubcategorias.CellDoubleClick
        ' A double-click on the header row has RowIndex -1 and is ignored.
        If e.RowIndex >= 0 Then abrirCadastro(mCInt(dtgSubcategorias.Rows(e.RowIndex).Cells("id").Value))
    End Sub

    Private Sub abrirCadastro(id As Integer)
        Dim frm As New frmCadastrarSubcategoria
        frm.SubcategoriaID = id
        If dtgCategorias.CurrentRow IsNot Nothing Then frm.sugestaoCategoria = idCategoria()
        atualiza = False
        ' ShowDialog blocks until the editor closes, so atualiza is read only after any save.
        frm.ShowDialog()
        If atualiza Then carregarSubcategorias()
    End Sub
End Class
