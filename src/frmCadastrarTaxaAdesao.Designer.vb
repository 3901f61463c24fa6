<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCadastrarTaxaAdesao
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblLicenciado = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.lblDataInicial = New System.Windows.Forms.Label()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.lblDataFinal = New System.Windows.Forms.Label()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.lblValorTotal = New System.Windows.Forms.Label()
        Me.txtValorTotal = New System.Windows.Forms.TextBox()
        Me.lblParcelas = New System.Windows.Forms.Label()
        Me.txtParcelas = New System.Windows.Forms.TextBox()
        Me.lblNota = New System.Windows.Forms.Label()
        Me.txtNota = New System.Windows.Forms.TextBox()
        Me.lblObservacao = New System.Windows.Forms.Label()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblLicenciado.SetBounds(12, 15, 100, 20)
        Me.lblLicenciado.Text = "Licenciado:"
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.SetBounds(115, 12, 320, 21)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.lblDataInicial.SetBounds(12, 45, 100, 20)
        Me.lblDataInicial.Text = "Data Inicial:"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpInicial.SetBounds(115, 42, 110, 20)
        Me.dtpInicial.Name = "dtpInicial"
        Me.lblDataFinal.SetBounds(235, 45, 80, 20)
        Me.lblDataFinal.Text = "Data Final:"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFinal.SetBounds(325, 42, 110, 20)
        Me.dtpFinal.Name = "dtpFinal"
        Me.lblValorTotal.SetBounds(12, 75, 100, 20)
        Me.lblValorTotal.Text = "Valor Total:"
        Me.txtValorTotal.SetBounds(115, 72, 110, 20)
        Me.txtValorTotal.Name = "txtValorTotal"
        Me.lblParcelas.SetBounds(235, 75, 80, 20)
        Me.lblParcelas.Text = "Parcelas:"
        Me.txtParcelas.SetBounds(325, 72, 110, 20)
        Me.txtParcelas.Name = "txtParcelas"
        Me.lblNota.SetBounds(12, 105, 100, 20)
        Me.lblNota.Text = "Nota Fiscal:"
        Me.txtNota.SetBounds(115, 102, 110, 20)
        Me.txtNota.Name = "txtNota"
        Me.lblObservacao.SetBounds(12, 135, 100, 20)
        Me.lblObservacao.Text = "Observação:"
        Me.txtObservacao.SetBounds(115, 132, 320, 20)
        Me.txtObservacao.Name = "txtObservacao"
        Me.btnSalvar.SetBounds(345, 165, 90, 26)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        Me.ClientSize = New System.Drawing.Size(450, 205)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLicenciado, Me.cbxLicenciado, Me.lblDataInicial, Me.dtpInicial, Me.lblDataFinal, Me.dtpFinal,
                             Me.lblValorTotal, Me.txtValorTotal, Me.lblParcelas, Me.txtParcelas, Me.lblNota, Me.txtNota, Me.lblObservacao, Me.txtObservacao, Me.btnSalvar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmCadastrarTaxaAdesao"
        Me.Text = "Cadastrar Taxa de Adesão"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblLicenciado As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents lblDataInicial As System.Windows.Forms.Label
    Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDataFinal As System.Windows.Forms.Label
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblValorTotal As System.Windows.Forms.Label
    Friend WithEvents txtValorTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblParcelas As System.Windows.Forms.Label
    Friend WithEvents txtParcelas As System.Windows.Forms.TextBox
    Friend WithEvents lblNota As System.Windows.Forms.Label
    Friend WithEvents txtNota As System.Windows.Forms.TextBox
    Friend WithEvents lblObservacao As System.Windows.Forms.Label
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
End Class
