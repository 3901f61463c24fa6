''' <summary>
''' frmMenu's handlers for the Administração items Complemento Financeiro, Complemento Franquias,
''' Produto Fechamento and Cfg Emails de Relatórios, and for Produtos > Vitrine > Bloqueados com
''' Estoque (franchise ERP).
''' </summary>
Partial Public Class frmMenu

    Private Sub ComplementoFechamentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComplementoFechamentosToolStripMenuItem.Click
        abrirGuia(frmComplementoFechamento, ComplementoFechamentosToolStripMenuItem.Text)
    End Sub

    Private Sub ComplementoFranquiasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComplementoFranquiasToolStripMenuItem.Click
        abrirGuia(frmComplementoFranquia, ComplementoFranquiasToolStripMenuItem.Text)
    End Sub

    Private Sub ProdutoFechamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProdutoFechamentoToolStripMenuItem.Click
        abrirGuia(frmProdutoFechamento, ProdutoFechamentoToolStripMenuItem.Text)
    End Sub

    Private Sub CfgEmailsDeRelatóriosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CfgEmailsDeRelatóriosToolStripMenuItem.Click
        abrirGuia(frmCfgEmailsRelaatorios, CfgEmailsDeRelatóriosToolStripMenuItem.Text)
    End Sub

    Private Sub BloqueadosComEstoqueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloqueadosComEstoqueToolStripMenuItem.Click
        abrirGuia(frmProdutosBloqueadosVitrineEstoque, BloqueadosComEstoqueToolStripMenuItem.Text)
    End Sub

    ''' <summary>The profiles and their permissions: the names the menu Tags and profile_permission hold, the blank one included.</summary>
    Private Sub PerfisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PerfisToolStripMenuItem.Click
        Dim permissoes As New SortedSet(Of String)(tagsDoMenu(mnsMenu.Items))
        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr = getReader(conn, "SELECT DISTINCT permissions_id FROM profile_permission")
                While dr.Read
                    permissoes.Add(dr(0) & "")
                End While
            End Using
        End Using
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("profile", {"id"}, {"name"}),
                                        New TabelaCadastro("profile_permission", {"permissions_id"}, {"permissions_id"}, {{"permissions_id", permissoes}}, "profile_id")), PerfisToolStripMenuItem.Text)
    End Sub

    ''' <summary>The Tags of the items and of all the items below them.</summary>
    Private Function tagsDoMenu(itens As ToolStripItemCollection) As IEnumerable(Of String)
        Return itens.OfType(Of ToolStripMenuItem).SelectMany(Function(i) tagsDoMenu(i.DropDownItems).Concat({i.Tag & ""}))
    End Function

    ''' <summary>The users, whose password is stored as GetMd5Hash of what is typed, and their profile.</summary>
    Private Sub UsuáriosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsuáriosToolStripMenuItem.Click
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("users", {"id"}, {"name", "email", "active", "senha"}) With {.colunasMd5 = {"senha"}},
                                        New TabelaCadastro("users_profile", {"profiles_id"}, {"profiles_id"}, {{"profiles_id", "SELECT id, name FROM profile ORDER BY name"}}, "users_id")), UsuáriosToolStripMenuItem.Text)
    End Sub
End Class
