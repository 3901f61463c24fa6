''' <summary>frmMenu's handlers for the Produtos items: Exportação Milenium, Cadastros > Categorias and Produtos, and the FAP items.</summary>
Partial Public Class frmMenu

    Private Sub ExportaçãoMileniumToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportaçãoMileniumToolStripMenuItem.Click
        abrirGuia(frmExportacaoMillenium, ExportaçãoMileniumToolStripMenuItem.Text)
    End Sub

    Private Sub SubcategoriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubcategoriaToolStripMenuItem.Click
        abrirGuia(frmSubcategorias, SubcategoriaToolStripMenuItem.Text)
    End Sub

    Private Sub ProdutosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ProdutosToolStripMenuItem1.Click
        abrirGuia(New frmProdutos, ProdutosToolStripMenuItem1.Text)
    End Sub

    Private Sub ConfiguraçãoDeLicenciadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfiguraçãoDeLicenciadosToolStripMenuItem.Click
        abrirGuia(frmConsultaCfgFapLicenciados, ConfiguraçãoDeLicenciadosToolStripMenuItem.Text)
    End Sub

    Private Sub ConfiguraçãoDeInfAdicionaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfiguraçãoDeInfAdicionaisToolStripMenuItem.Click
        abrirGuia(frmInformacaoAdicionalFAP, ConfiguraçãoDeInfAdicionaisToolStripMenuItem.Text)
    End Sub

    Private Sub PalavrasProibidasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PalavrasProibidasToolStripMenuItem.Click
        abrirGuia(frmCadastrarPalavrasProibidasFAP, PalavrasProibidasToolStripMenuItem.Text)
    End Sub

    ''' <summary>Cadastros > Exclusividade: the exclusive-product rules, as Clientes > Vendas Exclusivas.</summary>
    Private Sub ExclusividadeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExclusividadeToolStripMenuItem.Click
        abrirGuia(frmProdutosExclusivos, ExclusividadeToolStripMenuItem.Text)
    End Sub

    ''' <summary>Vitrine > Itens Disponíveis: the showcase items not blocked, with stock.</summary>
    Private Sub ItensDisponíveisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItensDisponíveisToolStripMenuItem.Click
        abrirGuia(New frmProdutosBloqueadosVitrineEstoque With {.filtroVitrine = "AND bloqueado='f' AND estoque>0"}, ItensDisponíveisToolStripMenuItem.Text)
    End Sub

    ''' <summary>Vitrine > Vitrinados x Estoque Lojas: every showcase item with its stock in each store, blocked or not.</summary>
    Private Sub ItensVitrinadosEstoqueEmLojasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItensVitrinadosEstoqueEmLojasToolStripMenuItem.Click
        abrirGuia(New frmProdutosBloqueadosVitrineEstoque With {.filtroVitrine = ""}, ItensVitrinadosEstoqueEmLojasToolStripMenuItem.Text)
    End Sub
End Class
