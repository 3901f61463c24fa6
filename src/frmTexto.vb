''' <summary>
''' Shows a long text (e.g. a client's Receita activities) in a scrollable box. frmDetalhaCliente
''' fills txtTexto and shows it; nothing reads the text back.
''' </summary>
Public Class frmTexto
End Class
