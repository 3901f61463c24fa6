<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.lblSenha = New System.Windows.Forms.Label()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.btnEntrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblUsuario.SetBounds(20, 20, 80, 20)
        Me.lblUsuario.Text = "Usuário"
        Me.txtUsuario.SetBounds(100, 18, 180, 20)
        Me.txtUsuario.Name = "txtUsuario"
        Me.lblSenha.SetBounds(20, 52, 80, 20)
        Me.lblSenha.Text = "Senha"
        Me.txtSenha.SetBounds(100, 50, 180, 20)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.UseSystemPasswordChar = True
        Me.btnEntrar.SetBounds(190, 84, 90, 26)
        Me.btnEntrar.Name = "btnEntrar"
        Me.btnEntrar.Text = "Entrar"
        Me.AcceptButton = Me.btnEntrar
        Me.ClientSize = New System.Drawing.Size(300, 124)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblUsuario, Me.txtUsuario, Me.lblSenha, Me.txtSenha, Me.btnEntrar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SIM Galrovio - Login"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents btnEntrar As System.Windows.Forms.Button
End Class
