<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmClientes
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.lblCnpjCpf = New System.Windows.Forms.Label()
        Me.txtCnpjCpf = New System.Windows.Forms.TextBox()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.cbxEstado = New System.Windows.Forms.ComboBox()
        Me.lblCidade = New System.Windows.Forms.Label()
        Me.cbxCidade = New System.Windows.Forms.ComboBox()
        Me.lblClassificacao = New System.Windows.Forms.Label()
        Me.cbxClassificacao = New System.Windows.Forms.ComboBox()
        Me.lblValidado = New System.Windows.Forms.Label()
        Me.cbxValidado = New System.Windows.Forms.ComboBox()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 50
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCnpjCpf, Me.txtCnpjCpf, Me.lblCliente, Me.txtCliente, Me.lblEstado, Me.cbxEstado,
            Me.lblCidade, Me.cbxCidade, Me.lblClassificacao, Me.cbxClassificacao, Me.lblValidado, Me.cbxValidado, Me.btnConsultar})
        Me.lblCnpjCpf.SetBounds(12, 4, 120, 15)
        Me.lblCnpjCpf.Text = "CNPJ/CPF:"
        Me.txtCnpjCpf.SetBounds(12, 20, 120, 20)
        Me.txtCnpjCpf.Name = "txtCnpjCpf"
        Me.lblCliente.SetBounds(138, 4, 200, 15)
        Me.lblCliente.Text = "Razão Social/Nome Fantasia:"
        Me.txtCliente.SetBounds(138, 20, 200, 20)
        Me.txtCliente.Name = "txtCliente"
        Me.lblEstado.SetBounds(344, 4, 60, 15)
        Me.lblEstado.Text = "Estado:"
        Me.cbxEstado.SetBounds(344, 20, 60, 21)
        Me.cbxEstado.Name = "cbxEstado"
        Me.lblCidade.SetBounds(410, 4, 160, 15)
        Me.lblCidade.Text = "Cidade:"
        Me.cbxCidade.SetBounds(410, 20, 160, 21)
        Me.cbxCidade.Name = "cbxCidade"
        Me.lblClassificacao.SetBounds(576, 4, 180, 15)
        Me.lblClassificacao.Text = "Classificação:"
        Me.cbxClassificacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClassificacao.SetBounds(576, 20, 180, 21)
        Me.cbxClassificacao.Name = "cbxClassificacao"
        Me.lblValidado.SetBounds(762, 4, 90, 15)
        Me.lblValidado.Text = "Validado:"
        Me.cbxValidado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxValidado.SetBounds(762, 20, 90, 21)
        Me.cbxValidado.Name = "cbxValidado"
        Me.btnConsultar.SetBounds(860, 18, 90, 24)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Text = "Consultar"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("razaoSocial", "Razão Social/Nome")
        Me.dtgDados.Columns.Add("nomeFantasia", "Nome Fantasia")
        Me.dtgDados.Columns.Add("cnpjCpf", "CNPJ/CPF")
        Me.dtgDados.Columns.Add("cClassificacao", "Classificação")
        Me.dtgDados.Columns.Add("estado", "Estado")
        Me.dtgDados.Columns.Add("cidade", "Cidade")
        Me.dtgDados.Columns.Add("cPais", "País")
        Me.dtgDados.Columns.Add("validado", "Validado")
        Me.dtgDados.Columns.Add(New System.Windows.Forms.DataGridViewCheckBoxColumn() With {.Name = "conf_aux", .HeaderText = "Ativo"})
        Me.dtgDados.Columns.Add("cDataUltimaAtualizacao", "Ultima Consulta Receita")
        Me.ClientSize = New System.Drawing.Size(1120, 560)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.pnlFiltros)
        Me.Name = "frmClientes"
        Me.Text = "Clientes"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents lblCnpjCpf As System.Windows.Forms.Label
    Friend WithEvents txtCnpjCpf As System.Windows.Forms.TextBox
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents lblEstado As System.Windows.Forms.Label
    Friend WithEvents cbxEstado As System.Windows.Forms.ComboBox
    Friend WithEvents lblCidade As System.Windows.Forms.Label
    Friend WithEvents cbxCidade As System.Windows.Forms.ComboBox
    Friend WithEvents lblClassificacao As System.Windows.Forms.Label
    Friend WithEvents cbxClassificacao As System.Windows.Forms.ComboBox
    Friend WithEvents lblValidado As System.Windows.Forms.Label
    Friend WithEvents cbxValidado As System.Windows.Forms.ComboBox
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
