<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTexto
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.txtTexto = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        Me.txtTexto.Multiline = True
        Me.txtTexto.ReadOnly = True
        Me.txtTexto.BackColor = System.Drawing.Color.White
        Me.txtTexto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTexto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTexto.Name = "txtTexto"
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.txtTexto)
        Me.Name = "frmTexto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Texto"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtTexto As System.Windows.Forms.TextBox
End Class
