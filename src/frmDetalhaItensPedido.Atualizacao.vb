Partial Public Class frmDetalhaItensPedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called by frmDetalhaCliente when it closes after being opened from this order: a saved
    ''' client can change the order's validation, so the items and the order list row are reloaded.
    ''' </summary>
    Public Sub atualizaListaPedidos(salvo As Boolean)
        If salvo Then
            dtgDados.Rows.Clear()
            dtgDadosSum.Rows.Clear()
            cbxTipoPedido.Items.Clear()
            qtdeCancel = 0
            list.Clear()
            consultaItensPedido()
            verificaValidatedOrdes()
        End If
    End Sub
End Class
