''' <summary>frmMenu's handlers for the order, price-table, exclusivity, automatic-report and EAN-change items.</summary>
Partial Public Class frmMenu

    Private Sub ConsultaSaldoPedidosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultaSaldoPedidosToolStripMenuItem.Click
        abrirGuia(frmConsultaPedidosSaldos, ConsultaSaldoPedidosToolStripMenuItem.Text)
    End Sub

    Private Sub AlterarEANPedidoNotaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlterarEANPedidoNotaToolStripMenuItem.Click
        abrirGuia(frmAlterarEanNotaPedido, AlterarEANPedidoNotaToolStripMenuItem.Text)
    End Sub

    Private Sub ItensPendentesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItensPendentesToolStripMenuItem.Click
        abrirGuia(frmItensPendentesTabelaPreco, ItensPendentesToolStripMenuItem.Text)
    End Sub

    Private Sub CadastrarExclusividadeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CadastrarExclusividadeToolStripMenuItem.Click
        abrirGuia(frmExclusividadeVendas, CadastrarExclusividadeToolStripMenuItem.Text)
    End Sub

    Private Sub OportunidadeLicenciadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OportunidadeLicenciadosToolStripMenuItem.Click
        abrirGuia(frmOportunidadeLicenciados, OportunidadeLicenciadosToolStripMenuItem.Text)
    End Sub

    Private Sub RecuperaçãoDeClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecuperaçãoDeClientesToolStripMenuItem.Click
        abrirGuia(frmRecuperacaoCliente, RecuperaçãoDeClientesToolStripMenuItem.Text)
    End Sub

    Private Sub TiposDePedidoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TiposDePedidoToolStripMenuItem.Click
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("order_type", {"id"}, {"name"})), TiposDePedidoToolStripMenuItem.Text)
    End Sub
End Class
