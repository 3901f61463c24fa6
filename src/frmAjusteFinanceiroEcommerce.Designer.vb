<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAjusteFinanceiroEcommerce
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblCnpj = New System.Windows.Forms.Label()
        Me.txtCnpj = New System.Windows.Forms.TextBox()
        Me.lblData = New System.Windows.Forms.Label()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.lblValor = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.lblObservacao = New System.Windows.Forms.Label()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblCnpj.SetBounds(12, 12, 150, 15)
        Me.lblCnpj.Text = "Cnpj Loja:"
        Me.txtCnpj.SetBounds(12, 28, 150, 20)
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.Enabled = False
        Me.lblData.SetBounds(170, 12, 100, 15)
        Me.lblData.Text = "Data:"
        Me.txtData.SetBounds(170, 28, 100, 20)
        Me.txtData.Name = "txtData"
        Me.txtData.Enabled = False
        Me.lblValor.SetBounds(278, 12, 100, 15)
        Me.lblValor.Text = "Valor:"
        Me.txtValor.SetBounds(278, 28, 100, 20)
        Me.txtValor.Name = "txtValor"
        Me.lblObservacao.SetBounds(12, 56, 150, 15)
        Me.lblObservacao.Text = "Observação:"
        Me.txtObservacao.SetBounds(12, 72, 366, 60)
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.btnSalvar.SetBounds(288, 140, 90, 26)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        Me.ClientSize = New System.Drawing.Size(390, 178)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCnpj, Me.txtCnpj, Me.lblData, Me.txtData, Me.lblValor, Me.txtValor,
            Me.lblObservacao, Me.txtObservacao, Me.btnSalvar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmAjusteFinanceiroEcommerce"
        Me.Text = "Ajuste Financeiro Ecommerce"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblCnpj As System.Windows.Forms.Label
    Friend WithEvents txtCnpj As System.Windows.Forms.TextBox
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents lblValor As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents lblObservacao As System.Windows.Forms.Label
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
End Class
