<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAjusteFinanceiro
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.lblValor = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.lblTipo.SetBounds(12, 9, 360, 20)
        Me.lblTipo.Name = "lblTipo"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.SetBounds(12, 32, 360, 150)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("cMes", "Mês")
        Me.dtgDados.Columns.Add("cTipo", "Tipo")
        Me.dtgDados.Columns.Add("cValor", "Valor")
        Me.dtgDados.Columns("cValor").DefaultCellStyle.Format = "N2"
        Me.lblValor.SetBounds(12, 195, 50, 20)
        Me.lblValor.Text = "Valor:"
        Me.txtValor.SetBounds(65, 192, 120, 20)
        Me.txtValor.Name = "txtValor"
        Me.btnSalvar.SetBounds(282, 190, 90, 26)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        Me.ClientSize = New System.Drawing.Size(384, 228)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTipo, Me.dtgDados, Me.lblValor, Me.txtValor, Me.btnSalvar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmAjusteFinanceiro"
        Me.Text = "Ajuste Financeiro"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents lblValor As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
End Class
