<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmRoyaltiesClienteTemp
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlBotoes = New System.Windows.Forms.Panel()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.btnObservacoes = New System.Windows.Forms.Button()
        Me.btnAnexos = New System.Windows.Forms.Button()
        Me.btnRegrasVigor = New System.Windows.Forms.Button()
        Me.dtgRegras = New System.Windows.Forms.DataGridView()
        CType(Me.dtgRegras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBotoes.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlBotoes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBotoes.Height = 40
        Me.pnlBotoes.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnNovo, Me.btnEditar, Me.btnObservacoes, Me.btnAnexos, Me.btnRegrasVigor})
        Me.btnNovo.SetBounds(12, 8, 90, 24)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Novo"
        Me.btnEditar.SetBounds(108, 8, 90, 24)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Text = "Editar"
        Me.btnObservacoes.SetBounds(204, 8, 100, 24)
        Me.btnObservacoes.Name = "btnObservacoes"
        Me.btnObservacoes.Text = "Observações"
        Me.btnAnexos.SetBounds(310, 8, 90, 24)
        Me.btnAnexos.Name = "btnAnexos"
        Me.btnAnexos.Text = "Anexos"
        Me.btnRegrasVigor.SetBounds(406, 8, 120, 24)
        Me.btnRegrasVigor.Name = "btnRegrasVigor"
        Me.btnRegrasVigor.Text = "Regras em Vigor"
        Me.dtgRegras.AllowUserToAddRows = False
        Me.dtgRegras.ReadOnly = True
        Me.dtgRegras.MultiSelect = False
        Me.dtgRegras.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgRegras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgRegras.Name = "dtgRegras"
        Me.dtgRegras.Columns.Add("id", "Id")
        Me.dtgRegras.Columns.Add("nome", "Nome")
        Me.dtgRegras.Columns.Add("descricao", "Descrição")
        Me.dtgRegras.Columns.Add("licenciado", "Licenciado")
        Me.dtgRegras.Columns.Add("inicial", "Validade De")
        Me.dtgRegras.Columns.Add("final", "Até")
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.dtgRegras)
        Me.Controls.Add(Me.pnlBotoes)
        Me.Name = "frmRoyaltiesClienteTemp"
        Me.Text = "Regras de Royalties por Cliente"
        CType(Me.dtgRegras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBotoes.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlBotoes As System.Windows.Forms.Panel
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnEditar As System.Windows.Forms.Button
    Friend WithEvents btnObservacoes As System.Windows.Forms.Button
    Friend WithEvents btnAnexos As System.Windows.Forms.Button
    Friend WithEvents btnRegrasVigor As System.Windows.Forms.Button
    Friend WithEvents dtgRegras As System.Windows.Forms.DataGridView
End Class
