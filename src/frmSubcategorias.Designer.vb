<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSubcategorias
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlBotoes = New System.Windows.Forms.Panel()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.dtgCategorias = New System.Windows.Forms.DataGridView()
        Me.dtgSubcategorias = New System.Windows.Forms.DataGridView()
        CType(Me.dtgCategorias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgSubcategorias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBotoes.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlBotoes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBotoes.Height = 44
        Me.pnlBotoes.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnNovo, Me.btnEditar})
        Me.btnNovo.SetBounds(12, 10, 130, 24)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Nova Subcategoria"
        Me.btnEditar.SetBounds(148, 10, 90, 24)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Text = "Editar"
        Me.dtgCategorias.AllowUserToAddRows = False
        Me.dtgCategorias.ReadOnly = True
        Me.dtgCategorias.MultiSelect = False
        Me.dtgCategorias.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgCategorias.Columns.Add("id", "Id")
        Me.dtgCategorias.Columns("id").Visible = False
        Me.dtgCategorias.Columns.Add("nome", "Nome")
        Me.dtgCategorias.Columns.Add("nomeWeb", "Nome Web")
        Me.dtgCategorias.Columns.Add("licenciados", "Licenciados")
        Me.dtgSubcategorias.AllowUserToAddRows = False
        Me.dtgSubcategorias.ReadOnly = True
        Me.dtgSubcategorias.MultiSelect = False
        Me.dtgSubcategorias.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgSubcategorias.Columns.Add("id", "Id")
        Me.dtgSubcategorias.Columns("id").Visible = False
        Me.dtgSubcategorias.Columns.Add("nome", "Nome")
        Me.dtgSubcategorias.Columns.Add("nomeWeb", "Nome Web")
        Me.dtgSubcategorias.Columns.Add("licenciados", "Licenciados")
        Me.dtgCategorias.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtgCategorias.Width = 480
        Me.dtgCategorias.Name = "dtgCategorias"
        Me.dtgSubcategorias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgSubcategorias.Name = "dtgSubcategorias"
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.dtgSubcategorias)
        Me.Controls.Add(Me.dtgCategorias)
        Me.Controls.Add(Me.pnlBotoes)
        Me.Name = "frmSubcategorias"
        Me.Text = "Categorias"
        CType(Me.dtgCategorias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgSubcategorias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBotoes.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlBotoes As System.Windows.Forms.Panel
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnEditar As System.Windows.Forms.Button
    Friend WithEvents dtgCategorias As System.Windows.Forms.DataGridView
    Friend WithEvents dtgSubcategorias As System.Windows.Forms.DataGridView
End Class
