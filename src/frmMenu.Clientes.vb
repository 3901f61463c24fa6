''' <summary>Clientes menu: each item opens its screen's default instance as a tab titled with the item's text.</summary>
Partial Public Class frmMenu

    ''' <summary>
    ''' frmClientes here is Visual Basic's default instance of that form, so each click passes
    ''' abrirGuia the same object. The export list below builds its own instance instead.
    ''' </summary>
    Private Sub ConsultaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultaToolStripMenuItem.Click
        abrirGuia(frmClientes, ConsultaToolStripMenuItem.Text)
    End Sub

    Private Sub FranquiasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FranquiasToolStripMenuItem.Click
        abrirGuia(frmFranquias, FranquiasToolStripMenuItem.Text)
    End Sub

    Private Sub AtualizarReceitaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtualizarReceitaToolStripMenuItem.Click
        abrirGuia(frmClientesReceita, AtualizarReceitaToolStripMenuItem.Text)
    End Sub

    Private Sub ConsultaAtualizaClassificaçõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultaAtualizaClassificaçõesToolStripMenuItem.Click
        abrirGuia(frmConsultaClienteClassificacao, ConsultaAtualizaClassificaçõesToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Uses the default instance. The campoBloqueio set for Canada EPI does not reach it, because
    ''' that item builds a separate instance.
    ''' </summary>
    Private Sub ClassificarGrandeMercadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClassificarGrandeMercadoToolStripMenuItem.Click
        abrirGuia(frmClassificarClientesGrandeMercado, ClassificarGrandeMercadoToolStripMenuItem.Text)
    End Sub

    Private Sub GruposDeLojaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GruposDeLojaToolStripMenuItem.Click
        abrirGuia(frmGruposLoja, GruposDeLojaToolStripMenuItem.Text)
    End Sub

    Private Sub VendasExclusivasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VendasExclusivasToolStripMenuItem.Click
        abrirGuia(frmProdutosExclusivos, VendasExclusivasToolStripMenuItem.Text)
    End Sub

    ''' <summary>The export clients (classification 47, EXPORTAÇÃO in the closings), listed at once.</summary>
    Private Sub ClientesExportaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientesExportaçãoToolStripMenuItem.Click
        ' A fresh form per click keeps this filter off the default frmClientes that Consulta
        ' opens. The text starts with AND, so it only works placed after another condition in the
        ' form's query.
        abrirGuia(New frmClientes With {.filtroPainel = "AND cliente.classification_id=47"}, ClientesExportaçãoToolStripMenuItem.Text)
    End Sub

    ''' <summary>The Grande Mercado review on the Canada EPI block, for the clients of every licensee.</summary>
    Private Sub ClassaficarCanadaEPIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClassaficarCanadaEPIToolStripMenuItem.Click
        ' Each click builds a new form, so every open Canada EPI tab is its own object carrying
        ' the field name bloqueio_canada_epi.
        abrirGuia(New frmClassificarClientesGrandeMercado With {.campoBloqueio = "bloqueio_canada_epi"}, ClassaficarCanadaEPIToolStripMenuItem.Text)
    End Sub

    Private Sub ClassificaçõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClassificaçõesToolStripMenuItem.Click
        ' Two tables are edited together: classification, keyed by id with name, description and
        ' active, and the licensee link that licenciadosDe builds from entity_classification and
        ' its classification_id column. Tipos de Nota uses the same pattern.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("classification", {"id"}, {"name", "description", "active"}), licenciadosDe("entity_classification", "classification_id")), ClassificaçõesToolStripMenuItem.Text)
    End Sub
End Class
