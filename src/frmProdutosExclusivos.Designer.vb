<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmProdutosExclusivos
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.lblLicenciado = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.dtgRegras = New System.Windows.Forms.DataGridView()
        CType(Me.dtgRegras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 40
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLicenciado, Me.cbxLicenciado, Me.btnConsultar, Me.btnNovo, Me.btnExcluir})
        Me.lblLicenciado.SetBounds(12, 13, 70, 20)
        Me.lblLicenciado.Text = "Licenciado:"
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.SetBounds(84, 10, 260, 21)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.btnConsultar.SetBounds(352, 8, 90, 24)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Text = "Consultar"
        Me.btnNovo.SetBounds(448, 8, 90, 24)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Novo"
        Me.btnExcluir.SetBounds(544, 8, 90, 24)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Text = "Excluir"
        Me.dtgRegras.AllowUserToAddRows = False
        Me.dtgRegras.ReadOnly = True
        Me.dtgRegras.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgRegras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgRegras.Name = "dtgRegras"
        Me.dtgRegras.Columns.Add("linha", "Linha")
        Me.dtgRegras.Columns("linha").Visible = False
        Me.dtgRegras.Columns.Add("licenciado", "Licenciado")
        Me.dtgRegras.Columns.Add("descricao", "Descrição")
        Me.dtgRegras.Columns.Add("estado", "Estado")
        Me.dtgRegras.Columns.Add("cidade", "Cidade")
        Me.dtgRegras.Columns.Add("bairros", "Bairros")
        Me.dtgRegras.Columns.Add("ceps", "CEPs")
        Me.dtgRegras.Columns.Add("categoria", "Categoria")
        Me.dtgRegras.Columns.Add("subcategorias", "Subcategorias")
        Me.dtgRegras.Columns.Add("departamento", "Gênero")
        Me.ClientSize = New System.Drawing.Size(1000, 500)
        Me.Controls.Add(Me.dtgRegras)
        Me.Controls.Add(Me.pnlFiltros)
        Me.Name = "frmProdutosExclusivos"
        Me.Text = "Vendas Exclusivas"
        CType(Me.dtgRegras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents lblLicenciado As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents dtgRegras As System.Windows.Forms.DataGridView
End Class
