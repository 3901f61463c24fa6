<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCadastrarCFOP
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblCodigo = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.lblDescricao = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.lblLicenciado = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.lblTipoNota = New System.Windows.Forms.Label()
        Me.cbxTipoNota = New System.Windows.Forms.ComboBox()
        Me.btnAnexos = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblCodigo.SetBounds(12, 15, 100, 20)
        Me.lblCodigo.Text = "Código:"
        Me.txtCodigo.SetBounds(115, 12, 80, 20)
        Me.txtCodigo.Name = "txtCodigo"
        Me.lblDescricao.SetBounds(12, 45, 100, 20)
        Me.lblDescricao.Text = "Descrição:"
        Me.txtDescricao.SetBounds(115, 42, 320, 20)
        Me.txtDescricao.Name = "txtDescricao"
        Me.lblLicenciado.SetBounds(12, 75, 100, 20)
        Me.lblLicenciado.Text = "Licenciado:"
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.SetBounds(115, 72, 320, 21)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.lblTipoNota.SetBounds(12, 105, 100, 20)
        Me.lblTipoNota.Text = "Tipo Nota:"
        Me.cbxTipoNota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipoNota.SetBounds(115, 102, 320, 21)
        Me.cbxTipoNota.Name = "cbxTipoNota"
        Me.btnAnexos.SetBounds(249, 135, 90, 26)
        Me.btnAnexos.Name = "btnAnexos"
        Me.btnAnexos.Text = "Anexos"
        Me.btnSalvar.SetBounds(345, 135, 90, 26)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        Me.ClientSize = New System.Drawing.Size(450, 175)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCodigo, Me.txtCodigo, Me.lblDescricao, Me.txtDescricao, Me.lblLicenciado, Me.cbxLicenciado,
                             Me.lblTipoNota, Me.cbxTipoNota, Me.btnAnexos, Me.btnSalvar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmCadastrarCFOP"
        Me.Text = "Cadastrar CFOP"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents lblDescricao As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents lblLicenciado As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents lblTipoNota As System.Windows.Forms.Label
    Friend WithEvents cbxTipoNota As System.Windows.Forms.ComboBox
    Friend WithEvents btnAnexos As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
End Class
