<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmProdutos
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.txtPesquisa = New System.Windows.Forms.TextBox()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 44
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxLicenciado, Me.txtPesquisa, Me.btnConsultar, Me.btnNovo, Me.btnEditar})
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.SetBounds(12, 12, 260, 21)
        Me.txtPesquisa.SetBounds(280, 12, 220, 20)
        Me.btnConsultar.SetBounds(508, 10, 90, 24)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Text = "Consultar"
        Me.btnNovo.SetBounds(604, 10, 90, 24)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Novo"
        Me.btnEditar.SetBounds(700, 10, 90, 24)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Text = "Editar"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("licensed_id", "Id")
        Me.dtgDados.Columns("licensed_id").Visible = False
        Me.dtgDados.Columns.Add("licenciado", "Licenciado")
        Me.dtgDados.Columns.Add("referencia", "Referência")
        Me.dtgDados.Columns.Add("descricao", "Descrição")
        Me.dtgDados.Columns.Add("categoria", "Categoria")
        Me.dtgDados.Columns.Add("subcategoria", "Subcategoria")
        Me.dtgDados.Columns.Add("tipo", "Tipo")
        Me.dtgDados.Columns.Add("cadastro", "Cadastro")
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.pnlFiltros)
        Me.Name = "frmProdutos"
        Me.Text = "Produtos"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents txtPesquisa As System.Windows.Forms.TextBox
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnEditar As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
