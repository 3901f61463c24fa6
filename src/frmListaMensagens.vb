''' <summary>
''' The validation messages of an invoice (invoice_validation), filled by frmConsultaNotas and
''' frmDetalhaItensNota into dtgDados before Show.
''' </summary>
Public Class frmListaMensagens
    Private Sub frmListaMensagens_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
