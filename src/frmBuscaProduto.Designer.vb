<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmBuscaProduto
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.txtPesquisa = New System.Windows.Forms.TextBox()
        Me.btnPesquisar = New System.Windows.Forms.Button()
        Me.btnSelecionar = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 40
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtPesquisa, Me.btnPesquisar, Me.btnSelecionar})
        Me.txtPesquisa.SetBounds(12, 10, 300, 20)
        Me.txtPesquisa.Name = "txtPesquisa"
        Me.btnPesquisar.SetBounds(318, 8, 90, 24)
        Me.btnPesquisar.Name = "btnPesquisar"
        Me.btnPesquisar.Text = "Pesquisar"
        Me.btnSelecionar.SetBounds(414, 8, 90, 24)
        Me.btnSelecionar.Name = "btnSelecionar"
        Me.btnSelecionar.Text = "Selecionar"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("referencia", "Referência")
        Me.dtgDados.Columns.Add("descricao", "Descrição")
        Me.dtgDados.Columns.Add("licenciado", "Licenciado")
        Me.ClientSize = New System.Drawing.Size(700, 400)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.pnlFiltros)
        Me.AcceptButton = Me.btnPesquisar
        Me.KeyPreview = True
        Me.Name = "frmBuscaProduto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pesquisar Produto"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents txtPesquisa As System.Windows.Forms.TextBox
    Friend WithEvents btnPesquisar As System.Windows.Forms.Button
    Friend WithEvents btnSelecionar As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
