<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmGradeCadastrado
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.ltGradeCadastro = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        Me.ltGradeCadastro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ltGradeCadastro.Name = "ltGradeCadastro"
        Me.ClientSize = New System.Drawing.Size(400, 450)
        Me.Controls.Add(Me.ltGradeCadastro)
        Me.Name = "frmGradeCadastrado"
        Me.Text = "Grades Cadastradas"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents ltGradeCadastro As System.Windows.Forms.ListBox
End Class
