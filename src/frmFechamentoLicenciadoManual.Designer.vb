<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmFechamentoLicenciadoManual
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblLicenciado = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.lblMes = New System.Windows.Forms.Label()
        Me.dtpMes = New System.Windows.Forms.DateTimePicker()
        Me.lblFaturado = New System.Windows.Forms.Label()
        Me.txtFaturado = New System.Windows.Forms.TextBox()
        Me.lblDevolucao = New System.Windows.Forms.Label()
        Me.txtDevolucao = New System.Windows.Forms.TextBox()
        Me.lblRoyalties = New System.Windows.Forms.Label()
        Me.txtRoyalties = New System.Windows.Forms.TextBox()
        Me.lblNotaFiscal = New System.Windows.Forms.Label()
        Me.txtNotaFiscal = New System.Windows.Forms.TextBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblLicenciado.SetBounds(12, 15, 100, 20)
        Me.lblLicenciado.Text = "Licenciado:"
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.SetBounds(115, 12, 300, 21)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.lblMes.SetBounds(12, 45, 100, 20)
        Me.lblMes.Text = "Mês/Ano:"
        Me.dtpMes.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMes.CustomFormat = "MM/yyyy"
        Me.dtpMes.SetBounds(115, 42, 100, 20)
        Me.dtpMes.Name = "dtpMes"
        Me.lblFaturado.SetBounds(12, 75, 100, 20)
        Me.lblFaturado.Text = "Faturado R$:"
        Me.txtFaturado.SetBounds(115, 72, 120, 20)
        Me.txtFaturado.Name = "txtFaturado"
        Me.lblDevolucao.SetBounds(12, 105, 100, 20)
        Me.lblDevolucao.Text = "Devolução R$:"
        Me.txtDevolucao.SetBounds(115, 102, 120, 20)
        Me.txtDevolucao.Name = "txtDevolucao"
        Me.lblRoyalties.SetBounds(12, 135, 100, 20)
        Me.lblRoyalties.Text = "Royalties R$:"
        Me.txtRoyalties.SetBounds(115, 132, 120, 20)
        Me.txtRoyalties.Name = "txtRoyalties"
        Me.lblNotaFiscal.SetBounds(12, 165, 100, 20)
        Me.lblNotaFiscal.Text = "Nota Fiscal:"
        Me.txtNotaFiscal.SetBounds(115, 162, 120, 20)
        Me.txtNotaFiscal.Name = "txtNotaFiscal"
        Me.btnSalvar.SetBounds(325, 195, 90, 26)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        Me.ClientSize = New System.Drawing.Size(430, 235)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLicenciado, Me.cbxLicenciado, Me.lblMes, Me.dtpMes, Me.lblFaturado, Me.txtFaturado,
                             Me.lblDevolucao, Me.txtDevolucao, Me.lblRoyalties, Me.txtRoyalties, Me.lblNotaFiscal, Me.txtNotaFiscal, Me.btnSalvar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmFechamentoLicenciadoManual"
        Me.Text = "Fechamento Manual"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblLicenciado As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents lblMes As System.Windows.Forms.Label
    Friend WithEvents dtpMes As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFaturado As System.Windows.Forms.Label
    Friend WithEvents txtFaturado As System.Windows.Forms.TextBox
    Friend WithEvents lblDevolucao As System.Windows.Forms.Label
    Friend WithEvents txtDevolucao As System.Windows.Forms.TextBox
    Friend WithEvents lblRoyalties As System.Windows.Forms.Label
    Friend WithEvents txtRoyalties As System.Windows.Forms.TextBox
    Friend WithEvents lblNotaFiscal As System.Windows.Forms.Label
    Friend WithEvents txtNotaFiscal As System.Windows.Forms.TextBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
End Class
