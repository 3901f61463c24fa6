<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmFapInfAdciocionalValores
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.txtValores = New System.Windows.Forms.TextBox()
        Me.btnConfirmar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.txtValores.Multiline = True
        Me.txtValores.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtValores.SetBounds(12, 12, 360, 300)
        Me.txtValores.Name = "txtValores"
        Me.btnConfirmar.SetBounds(282, 320, 90, 26)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Text = "Confirmar"
        Me.ClientSize = New System.Drawing.Size(384, 358)
        Me.Controls.Add(Me.txtValores)
        Me.Controls.Add(Me.btnConfirmar)
        Me.Name = "frmFapInfAdciocionalValores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Valores"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtValores As System.Windows.Forms.TextBox
    Friend WithEvents btnConfirmar As System.Windows.Forms.Button
End Class
