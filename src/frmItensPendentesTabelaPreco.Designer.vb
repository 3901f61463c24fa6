<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmItensPendentesTabelaPreco
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.btnMarcarTodos = New System.Windows.Forms.Button()
        Me.btnGerarTabela = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.selecionar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 45
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxLicenciado, Me.btnMarcarTodos, Me.btnGerarTabela})
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.SetBounds(12, 12, 300, 21)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.btnMarcarTodos.SetBounds(320, 10, 110, 24)
        Me.btnMarcarTodos.Name = "btnMarcarTodos"
        Me.btnMarcarTodos.Text = "Marcar Todos"
        Me.btnGerarTabela.SetBounds(436, 10, 110, 24)
        Me.btnGerarTabela.Name = "btnGerarTabela"
        Me.btnGerarTabela.Text = "Gerar Tabela"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.selecionar.HeaderText = ""
        Me.selecionar.Name = "selecionar"
        Me.selecionar.Width = 30
        Me.dtgDados.Columns.Add(Me.selecionar)
        Me.dtgDados.Columns.Add("id", "ID")
        Me.dtgDados.Columns("id").Visible = False
        Me.dtgDados.Columns.Add("integrationid", "IntegrationID")
        Me.dtgDados.Columns.Add("ean", "Ean")
        Me.dtgDados.Columns.Add("referencia", "Referência")
        Me.dtgDados.Columns.Add("nome", "Nome")
        Me.dtgDados.Columns.Add("preco", "Preço")
        Me.dtgDados.Columns.Add("preco7", "Preço 7")
        Me.dtgDados.Columns.Add("preco12", "Preço 12")
        Me.dtgDados.Columns.Add("preco17", "Preço 17")
        Me.dtgDados.Columns.Add("precoDistribuidor", "Preço Distribuidor")
        Me.dtgDados.Columns.Add("precoFranquia", "Preço Franquia")
        Me.dtgDados.Columns.Add("precoEcom", "Preço E-commerce")
        For i As Integer = 1 To Me.dtgDados.Columns.Count - 1
            Me.dtgDados.Columns(i).ReadOnly = True
        Next
        Me.ClientSize = New System.Drawing.Size(1000, 500)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.pnlFiltros)
        Me.KeyPreview = True
        Me.Name = "frmItensPendentesTabelaPreco"
        Me.Text = "Itens Pendentes"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents btnMarcarTodos As System.Windows.Forms.Button
    Friend WithEvents btnGerarTabela As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents selecionar As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
