<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmBonificacaoNotasLicenciado
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("invoice_id", "Id")
        Me.dtgDados.Columns("invoice_id").Visible = False
        Me.dtgDados.Columns.Add("data", "Data")
        Me.dtgDados.Columns.Add("numero", "Número")
        Me.dtgDados.Columns.Add("serie", "Série")
        Me.dtgDados.Columns.Add("cnpj", "CNPJ/CPF Cliente")
        Me.dtgDados.Columns.Add("cliente", "Cliente")
        Me.dtgDados.Columns.Add("valor", "Valor Produtos")
        Me.dtgDados.Columns("cliente").Width = 250
        Me.dtgDados.Columns("valor").DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ClientSize = New System.Drawing.Size(850, 450)
        Me.Controls.Add(Me.dtgDados)
        Me.KeyPreview = True
        Me.Name = "frmBonificacaoNotasLicenciado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bonificações do Licenciado"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
