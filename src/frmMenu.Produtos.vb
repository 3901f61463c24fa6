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

    ''' <summary>The validated products registered in the last 30 days (the approval date is not stored).</summary>
    Private Sub SKUsAprovadosUltimos30DiasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SKUsAprovadosUltimos30DiasToolStripMenuItem.Click
        abrirGuia(New frmConsultaTabela("SELECT p.ean AS ""EAN"", p.reference AS ""Referência"", p.description AS ""Descrição"", l.name AS ""Licenciado"", p.registrationdate AS ""Cadastro""" &
                                        " FROM product p LEFT JOIN licensed l ON l.id=p.licensed_id WHERE p.validated AND p.registrationdate>=current_date-30" &
                                        " AND (@licenciado=0 OR p.licensed_id=@licenciado) ORDER BY p.registrationdate DESC, p.ean"), SKUsAprovadosUltimos30DiasToolStripMenuItem.Text)
    End Sub
End Class
