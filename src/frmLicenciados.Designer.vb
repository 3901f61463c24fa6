<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLicenciados
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlBotoes = New System.Windows.Forms.Panel()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBotoes.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlBotoes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBotoes.Height = 36
        Me.pnlBotoes.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnNovo, Me.btnEditar})
        Me.btnNovo.SetBounds(12, 6, 90, 24)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Novo"
        Me.btnEditar.SetBounds(108, 6, 90, 24)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Text = "Editar"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("id", "Cód.")
        Me.dtgDados.Columns.Add("licenciado", "Licenciado")
        Me.dtgDados.Columns.Add("cnpj", "CNPJ")
        Me.dtgDados.Columns.Add("contrato", "Contrato")
        Me.dtgDados.Columns.Add("validade", "Validade")
        Me.dtgDados.Columns.Add(New System.Windows.Forms.DataGridViewCheckBoxColumn() With {.Name = "ativo", .HeaderText = "Ativo"})
        Me.dtgDados.Columns("licenciado").Width = 300
        Me.ClientSize = New System.Drawing.Size(1000, 500)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.pnlBotoes)
        Me.Name = "frmLicenciados"
        Me.Text = "Licenciados"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBotoes.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlBotoes As System.Windows.Forms.Panel
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnEditar As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
