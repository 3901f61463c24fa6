Partial Class frmDetalhaCliente
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtRua As TextBox
End Class
