<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCadastrarRoyaltiesCliente
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlDados = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxRegra = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtRoyaltySugerido = New System.Windows.Forms.TextBox()
        Me.btnOpcoes = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.btnFiltrar = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.gbxClientes = New System.Windows.Forms.GroupBox()
        Me.dtgClientes = New System.Windows.Forms.DataGridView()
        Me.gbxRegra = New System.Windows.Forms.GroupBox()
        Me.dtgRegraClientes = New System.Windows.Forms.DataGridView()
        CType(Me.dtgClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgRegraClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDados.SuspendLayout()
        Me.gbxClientes.SuspendLayout()
        Me.gbxRegra.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlDados.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDados.Height = 100
        Me.pnlDados.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cbxRegra, Me.Label2, Me.lblId, Me.Label3, Me.txtNome, Me.Label4, Me.cbxLicenciado,
            Me.Label5, Me.dtpInicial, Me.Label6, Me.dtpFinal, Me.Label7, Me.txtRoyaltySugerido, Me.btnOpcoes, Me.Label8, Me.txtCliente, Me.btnFiltrar, Me.btnSalvar, Me.btnExcluir})
        Me.Label1.SetBounds(12, 15, 55, 20)
        Me.Label1.Text = "Regra:"
        Me.cbxRegra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRegra.SetBounds(70, 12, 330, 21)
        Me.cbxRegra.Name = "cbxRegra"
        Me.Label2.SetBounds(410, 15, 25, 20)
        Me.Label2.Text = "Id:"
        Me.lblId.SetBounds(435, 15, 60, 20)
        Me.lblId.Name = "lblId"
        Me.Label3.SetBounds(12, 43, 55, 20)
        Me.Label3.Text = "Nome:"
        Me.txtNome.SetBounds(70, 40, 250, 20)
        Me.txtNome.Name = "txtNome"
        Me.Label4.SetBounds(330, 43, 70, 20)
        Me.Label4.Text = "Licenciado:"
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.SetBounds(400, 40, 250, 21)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.Label5.SetBounds(660, 43, 75, 20)
        Me.Label5.Text = "Validade De"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpInicial.SetBounds(735, 40, 100, 20)
        Me.dtpInicial.Name = "dtpInicial"
        Me.Label6.SetBounds(840, 43, 30, 20)
        Me.Label6.Text = "Até"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFinal.SetBounds(870, 40, 100, 20)
        Me.dtpFinal.Name = "dtpFinal"
        Me.Label7.SetBounds(12, 71, 130, 20)
        Me.Label7.Text = "Royalty Sugerido (%):"
        Me.txtRoyaltySugerido.SetBounds(145, 68, 60, 20)
        Me.txtRoyaltySugerido.Name = "txtRoyaltySugerido"
        Me.btnOpcoes.SetBounds(210, 66, 130, 24)
        Me.btnOpcoes.Name = "btnOpcoes"
        Me.btnOpcoes.Text = "Preencher Royalties"
        Me.Label8.SetBounds(360, 71, 50, 20)
        Me.Label8.Text = "Cliente:"
        Me.txtCliente.SetBounds(410, 68, 180, 20)
        Me.txtCliente.Name = "txtCliente"
        Me.btnFiltrar.SetBounds(595, 66, 70, 24)
        Me.btnFiltrar.Name = "btnFiltrar"
        Me.btnFiltrar.Text = "Filtrar"
        Me.btnSalvar.SetBounds(800, 66, 80, 24)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        Me.btnExcluir.SetBounds(885, 66, 80, 24)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Text = "Excluir"
        Me.gbxClientes.Dock = System.Windows.Forms.DockStyle.Left
        Me.gbxClientes.Width = 420
        Me.gbxClientes.Text = "Clientes do Licenciado"
        Me.gbxClientes.Controls.Add(Me.dtgClientes)
        Me.dtgClientes.AllowUserToAddRows = False
        Me.dtgClientes.ReadOnly = True
        Me.dtgClientes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgClientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgClientes.Name = "dtgClientes"
        Me.dtgClientes.Columns.Add("cliId", "ID")
        Me.dtgClientes.Columns.Add("cliIntegrationid", "IntegrationID")
        Me.dtgClientes.Columns.Add("cliNome", "Cliente")
        Me.gbxRegra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxRegra.Text = "Clientes da Regra"
        Me.gbxRegra.Controls.Add(Me.dtgRegraClientes)
        Me.dtgRegraClientes.AllowUserToAddRows = False
        Me.dtgRegraClientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgRegraClientes.Name = "dtgRegraClientes"
        Me.dtgRegraClientes.Columns.Add("id", "ID")
        Me.dtgRegraClientes.Columns.Add("integrationid", "IntegrationID")
        Me.dtgRegraClientes.Columns.Add("nome", "Cliente")
        Me.dtgRegraClientes.Columns.Add("royalties", "Royalties (%)")
        Me.dtgRegraClientes.Columns("id").ReadOnly = True
        Me.dtgRegraClientes.Columns("integrationid").ReadOnly = True
        Me.dtgRegraClientes.Columns("nome").ReadOnly = True
        Me.ClientSize = New System.Drawing.Size(1000, 560)
        Me.Controls.Add(Me.gbxRegra)
        Me.Controls.Add(Me.gbxClientes)
        Me.Controls.Add(Me.pnlDados)
        Me.Name = "frmCadastrarRoyaltiesCliente"
        Me.Text = "Regras de Royalties por Cliente em Vigor"
        CType(Me.dtgClientes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgRegraClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDados.ResumeLayout(False)
        Me.gbxClientes.ResumeLayout(False)
        Me.gbxRegra.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlDados As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxRegra As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRoyaltySugerido As System.Windows.Forms.TextBox
    Friend WithEvents btnOpcoes As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents btnFiltrar As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents gbxClientes As System.Windows.Forms.GroupBox
    Friend WithEvents dtgClientes As System.Windows.Forms.DataGridView
    Friend WithEvents gbxRegra As System.Windows.Forms.GroupBox
    Friend WithEvents dtgRegraClientes As System.Windows.Forms.DataGridView
End Class
