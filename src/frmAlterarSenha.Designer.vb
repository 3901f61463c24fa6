<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAlterarSenha
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblSenhaAtual = New System.Windows.Forms.Label()
        Me.txtSenhaAtual = New System.Windows.Forms.TextBox()
        Me.lblNovaSenha = New System.Windows.Forms.Label()
        Me.txtNovaSenha = New System.Windows.Forms.TextBox()
        Me.lblConfirmacao = New System.Windows.Forms.Label()
        Me.txtConfirmacao = New System.Windows.Forms.TextBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblSenhaAtual.SetBounds(20, 20, 110, 20)
        Me.lblSenhaAtual.Text = "Senha atual"
        Me.txtSenhaAtual.SetBounds(130, 18, 150, 20)
        Me.txtSenhaAtual.Name = "txtSenhaAtual"
        Me.txtSenhaAtual.UseSystemPasswordChar = True
        Me.lblNovaSenha.SetBounds(20, 52, 110, 20)
        Me.lblNovaSenha.Text = "Nova senha"
        Me.txtNovaSenha.SetBounds(130, 50, 150, 20)
        Me.txtNovaSenha.Name = "txtNovaSenha"
        Me.txtNovaSenha.UseSystemPasswordChar = True
        Me.lblConfirmacao.SetBounds(20, 84, 110, 20)
        Me.lblConfirmacao.Text = "Confirmação"
        Me.txtConfirmacao.SetBounds(130, 82, 150, 20)
        Me.txtConfirmacao.Name = "txtConfirmacao"
        Me.txtConfirmacao.UseSystemPasswordChar = True
        Me.btnSalvar.SetBounds(190, 116, 90, 26)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        Me.AcceptButton = Me.btnSalvar
        Me.ClientSize = New System.Drawing.Size(300, 156)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblSenhaAtual, Me.txtSenhaAtual, Me.lblNovaSenha, Me.txtNovaSenha, Me.lblConfirmacao, Me.txtConfirmacao, Me.btnSalvar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlterarSenha"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alterar Senha"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblSenhaAtual As System.Windows.Forms.Label
    Friend WithEvents txtSenhaAtual As System.Windows.Forms.TextBox
    Friend WithEvents lblNovaSenha As System.Windows.Forms.Label
    Friend WithEvents txtNovaSenha As System.Windows.Forms.TextBox
    Friend WithEvents lblConfirmacao As System.Windows.Forms.Label
    Friend WithEvents txtConfirmacao As System.Windows.Forms.TextBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
End Class
