<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmComissoesFranquias
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.lblPesquisa = New System.Windows.Forms.Label()
        Me.txtPesquisa = New System.Windows.Forms.TextBox()
        Me.btnPesquisa = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 50
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPesquisa, Me.txtPesquisa, Me.btnPesquisa, Me.btnNovo, Me.btnEditar})
        Me.lblPesquisa.SetBounds(12, 4, 300, 15)
        Me.lblPesquisa.Text = "Pesquisar (nome ou Cpf/Cnpj):"
        Me.txtPesquisa.SetBounds(12, 20, 300, 20)
        Me.txtPesquisa.Name = "txtPesquisa"
        Me.btnPesquisa.SetBounds(320, 18, 90, 24)
        Me.btnPesquisa.Name = "btnPesquisa"
        Me.btnPesquisa.Text = "Pesquisar"
        Me.btnNovo.SetBounds(416, 18, 90, 24)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Novo"
        Me.btnEditar.SetBounds(512, 18, 90, 24)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Text = "Editar"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("id", "ID")
        Me.dtgDados.Columns.Add("nome", "Nome")
        Me.dtgDados.Columns.Add("cCpfCnpj", "Cpf/Cnpj")
        Me.dtgDados.Columns.Add("cValorFixo", "Valor Fixo")
        Me.dtgDados.Columns.Add("cPercComissao", "Comissão (%)")
        Me.dtgDados.Columns.Add(New System.Windows.Forms.DataGridViewCheckBoxColumn() With {.Name = "cAtivo", .HeaderText = "Ativo"})
        Me.dtgDados.Columns.Add("cObservacao", "Observações")
        Me.dtgDados.Columns("nome").Width = 300
        Me.dtgDados.Columns("cObservacao").Width = 300
        Me.ClientSize = New System.Drawing.Size(1000, 500)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.pnlFiltros)
        Me.Name = "frmComissoesFranquias"
        Me.Text = "Comissões Franquias"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents lblPesquisa As System.Windows.Forms.Label
    Friend WithEvents txtPesquisa As System.Windows.Forms.TextBox
    Friend WithEvents btnPesquisa As System.Windows.Forms.Button
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnEditar As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
