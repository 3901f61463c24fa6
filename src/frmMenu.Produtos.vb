''' <summary>frmMenu's handlers for the Produtos items: Exportação Milenium, Cadastros > Categorias and Produtos, and the FAP items.</summary>
Partial Public Class frmMenu

    ''' <summary>
    ''' The Millenium export, on the default instance of frmExportacaoMillenium.
    ''' </summary>
    Private Sub ExportaçãoMileniumToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportaçãoMileniumToolStripMenuItem.Click
        abrirGuia(frmExportacaoMillenium, ExportaçãoMileniumToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' This item opens frmSubcategorias.
    ''' </summary>
    Private Sub SubcategoriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubcategoriaToolStripMenuItem.Click
        abrirGuia(frmSubcategorias, SubcategoriaToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Each click opens a new frmProdutos, so several product tabs can coexist.
    ''' </summary>
    Private Sub ProdutosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ProdutosToolStripMenuItem1.Click
        abrirGuia(New frmProdutos, ProdutosToolStripMenuItem1.Text)
    End Sub

    ''' <summary>
    ''' FAP settings per licensee, on the default instance of frmConsultaCfgFapLicenciados.
    ''' </summary>
    Private Sub ConfiguraçãoDeLicenciadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfiguraçãoDeLicenciadosToolStripMenuItem.Click
        abrirGuia(frmConsultaCfgFapLicenciados, ConfiguraçãoDeLicenciadosToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Additional FAP information, on the default instance of frmInformacaoAdicionalFAP.
    ''' </summary>
    Private Sub ConfiguraçãoDeInfAdicionaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfiguraçãoDeInfAdicionaisToolStripMenuItem.Click
        abrirGuia(frmInformacaoAdicionalFAP, ConfiguraçãoDeInfAdicionaisToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Forbidden FAP words, on the default instance of frmCadastrarPalavrasProibidasFAP.
    ''' </summary>
    Private Sub PalavrasProibidasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PalavrasProibidasToolStripMenuItem.Click
        abrirGuia(frmCadastrarPalavrasProibidasFAP, PalavrasProibidasToolStripMenuItem.Text)
    End Sub

    ''' <summary>Cadastros > Exclusividade: the exclusive-product rules, as Clientes > Vendas Exclusivas.</summary>
    Private Sub ExclusividadeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExclusividadeToolStripMenuItem.Click
        ' Opens the same default frmProdutosExclusivos as its other menu entry, so both items
        ' share one form.
        abrirGuia(frmProdutosExclusivos, ExclusividadeToolStripMenuItem.Text)
    End Sub

    ''' <summary>Vitrine > Itens Disponíveis: the showcase items not blocked, with stock.</summary>
    Private Sub ItensDisponíveisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItensDisponíveisToolStripMenuItem.Click
        ' filtroVitrine is an SQL fragment starting with AND. Here it keeps only rows that are not
        ' blocked and have stock above 0.
        abrirGuia(New frmProdutosBloqueadosVitrineEstoque With {.filtroVitrine = "AND bloqueado='f' AND estoque>0"}, ItensDisponíveisToolStripMenuItem.Text)
    End Sub

    ''' <summary>Vitrine > Vitrinados x Estoque Lojas: every showcase item with its stock in each store, blocked or not.</summary>
    Private Sub ItensVitrinadosEstoqueEmLojasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItensVitrinadosEstoqueEmLojasToolStripMenuItem.Click
        ' An empty filter adds no restriction, so blocked items and those without stock are listed
        ' too.
        abrirGuia(New frmProdutosBloqueadosVitrineEstoque With {.filtroVitrine = ""}, ItensVitrinadosEstoqueEmLojasToolStripMenuItem.Text)
    End Sub

    ''' <summary>The validated products registered in the last 30 days (the approval date is not stored).</summary>
    Private Sub SKUsAprovadosUltimos30DiasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SKUsAprovadosUltimos30DiasToolStripMenuItem.Click
        ' current_date-30 subtracts 30 days in PostgreSQL. With >=, products registered on that
        ' day are still included. Only validated products appear, newest first. @licenciado=0
        ' lists every licensee.
        abrirGuia(New frmConsultaTabela("SELECT p.ean AS ""EAN"", p.reference AS ""Referência"", p.description AS ""Descrição"", l.name AS ""Licenciado"", p.registrationdate AS ""Cadastro""" &
                                        " FROM product p LEFT JOIN licensed l ON l.id=p.licensed_id WHERE p.validated AND p.registrationdate>=current_date-30" &
                                        " AND (@licenciado=0 OR p.licensed_id=@licenciado) ORDER BY p.registrationdate DESC, p.ean"), SKUsAprovadosUltimos30DiasToolStripMenuItem.Text)
    End Sub

    ''' <summary>The web attributes of each category, subcategory and type (Atributos por Categoria and Palavras Chave).</summary>
    Private Function atributosPorCategoria() As frmCadastroTabela
        ' Rows are identified by the triple category, subcategory and type. Each part is picked by
        ' name from its own table. A new form is built on every call, so each of the two menu
        ' items gets its own tab.
        Return New frmCadastroTabela(New TabelaCadastro("vitrine_campos_adicionais", {"category_id", "subcategory_id", "type_id"},
                                                        {"category_id", "subcategory_id", "type_id", "palavras_chave", "nome_complemento", "descricao_produto_anuncio"},
                                                        {{"category_id", "SELECT id, name FROM category ORDER BY name"}, {"subcategory_id", "SELECT id, name FROM subcategory ORDER BY name"},
                                                         {"type_id", "SELECT id, name FROM type ORDER BY name"}}))
    End Function

    ''' <summary>The detail of a register whose values are allowed per licensee: the link table (licensee in id) that frmCadastrarProduto reads.</summary>
    Private Function licenciadosDe(tabela As String, colunaPai As String) As TabelaCadastro
        ' The link table has id as its only column, chosen from licensed by name. colunaPai names
        ' the column that ties each link row to the parent row.
        Return New TabelaCadastro(tabela, {"id"}, {"id"}, {{"id", "SELECT id, name FROM licensed ORDER BY name"}}, colunaPai)
    End Function

    Private Sub AtributosPorCategoriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtributosPorCategoriaToolStripMenuItem.Click
        ' Same register as Palavras Chave, built by atributosPorCategoria.
        abrirGuia(atributosPorCategoria(), AtributosPorCategoriaToolStripMenuItem.Text)
    End Sub

    Private Sub PalavrasChaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PalavrasChaveToolStripMenuItem.Click
        ' Same register as Atributos por Categoria, in a separate instance.
        abrirGuia(atributosPorCategoria(), PalavrasChaveToolStripMenuItem.Text)
    End Sub

    Private Sub ColeçõesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ColeçõesToolStripMenuItem1.Click
        ' Collections are linked to licensees through entity_collection, by collections_id.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("collection", {"id"}, {"name", "description", "sim_millenium_id"}), licenciadosDe("entity_collection", "collections_id")), ColeçõesToolStripMenuItem1.Text)
    End Sub

    Private Sub CoresToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CoresToolStripMenuItem1.Click
        ' Colors are linked to licensees through entity_color, by colors_id.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("color", {"id"}, {"sim_corgalrovio", "code", "description", "sim_descricaopantone", "sim_millenium_id"}), licenciadosDe("entity_color", "colors_id")), CoresToolStripMenuItem1.Text)
    End Sub

    Private Sub DimensõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DimensõesToolStripMenuItem.Click
        ' dimensao is keyed by names, not ids. Each lookup returns name as both value and label,
        ' so the text itself is what gets stored. DISTINCT collapses repeated names into one
        ' choice.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("dimensao", {"category_name", "subcategory_name", "type_name"},
                                                           {"category_name", "subcategory_name", "type_name", "altura", "largura", "peso", "comprimento"},
                                                           {{"category_name", "SELECT DISTINCT name, name FROM category ORDER BY 1"}, {"subcategory_name", "SELECT DISTINCT name, name FROM subcategory ORDER BY 1"},
                                                            {"type_name", "SELECT DISTINCT name, name FROM type ORDER BY 1"}})), DimensõesToolStripMenuItem.Text)
    End Sub

    Private Sub DepartamentosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DepartamentosToolStripMenuItem1.Click
        ' The link column departaments_id is used as spelled in entity_department.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("department", {"id"}, {"name", "description", "sim_millenium_id"}), licenciadosDe("entity_department", "departaments_id")), DepartamentosToolStripMenuItem1.Text)
    End Sub

    Private Sub DivisõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DivisõesToolStripMenuItem.Click
        ' Divisions have only a name and are linked through entity_division by divisions_id.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("division", {"id"}, {"name"}), licenciadosDe("entity_division", "divisions_id")), DivisõesToolStripMenuItem.Text)
    End Sub

    Private Sub FuncionalidadeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FuncionalidadeToolStripMenuItem.Click
        ' Functionalities are linked through entity_funcionalidade by funcionalidade_id.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("funcionalidade", {"id"}, {"name"}), licenciadosDe("entity_funcionalidade", "funcionalidade_id")), FuncionalidadeToolStripMenuItem.Text)
    End Sub

    Private Sub GarantiasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GarantiasToolStripMenuItem.Click
        ' Warranties are linked through entity_garantia by garantia_id.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("garantia", {"id"}, {"name"}), licenciadosDe("entity_garantia", "garantia_id")), GarantiasToolStripMenuItem.Text)
    End Sub

    Private Sub LinhasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LinhasToolStripMenuItem.Click
        ' Lines are linked through entity_linha by linha_id.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("linha", {"id"}, {"name"}), licenciadosDe("entity_linha", "linha_id")), LinhasToolStripMenuItem.Text)
    End Sub

    Private Sub MarcasToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MarcasToolStripMenuItem1.Click
        ' Brands are linked through entity_brand by brand_id.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("brand", {"id"}, {"name", "description", "sim_millenium_id"}), licenciadosDe("entity_brand", "brand_id")), MarcasToolStripMenuItem1.Text)
    End Sub

    Private Sub NúcleosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NúcleosToolStripMenuItem1.Click
        ' Cores are linked through entity_core by core_id.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("core", {"id"}, {"name", "description"}), licenciadosDe("entity_core", "core_id")), NúcleosToolStripMenuItem1.Text)
    End Sub

    Private Sub TamanhosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TamanhosToolStripMenuItem1.Click
        ' Sizes also carry ordem alongside name and description.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("size", {"id"}, {"name", "description", "ordem", "sim_millenium_id"}), licenciadosDe("entity_size", "size_id")), TamanhosToolStripMenuItem1.Text)
    End Sub

    Private Sub TiposToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TiposToolStripMenuItem1.Click
        ' Types pick their subcategory by name and carry active and old_since. They are linked to
        ' licensees through entity_type by types_id.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("type", {"id"}, {"name", "description", "subcategory_id", "active", "old_since", "sim_millenium_id"},
                                                           {{"subcategory_id", "SELECT id, name FROM subcategory ORDER BY name"}}),
                                        licenciadosDe("entity_type", "types_id")), TiposToolStripMenuItem1.Text)
    End Sub

    Private Sub UnidadesDeMedidaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles UnidadesDeMedidaToolStripMenuItem1.Click
        ' Measure units are linked through entity_measureunity by measureunits_id.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("measure_unit", {"id"}, {"name", "description"}), licenciadosDe("entity_measureunity", "measureunits_id")), UnidadesDeMedidaToolStripMenuItem1.Text)
    End Sub
End Class
