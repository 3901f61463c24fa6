' Handles form keystrokes: Escape closes the window, and Enter moves focus onward as Tab does.
Imports Newtonsoft.Json
Imports System.ServiceModel

Partial Public Class frmDetalhaCliente
    Inherits System.Windows.Forms.Form

    Private Sub frmDetalhaCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        ' Queuing a Tab keystroke moves focus to the next control in tab order.
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{Tab}")
    End Sub

End Class
