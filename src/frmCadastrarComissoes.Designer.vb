<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCadastrarComissoes
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblIdTitulo = New System.Windows.Forms.Label()
        Me.lblId = New System.Windows.Forms.Label()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.lblCpfCnpj = New System.Windows.Forms.Label()
        Me.txtCpfCnpj = New System.Windows.Forms.TextBox()
        Me.lblObservacao = New System.Windows.Forms.Label()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.gbxRegras = New System.Windows.Forms.GroupBox()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.btnIncluirRegra = New System.Windows.Forms.Button()
        Me.dtgRegras = New System.Windows.Forms.DataGridView()
        Me.cLicenciado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPercComissao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPercDesconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEstados = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDepartamentos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cReferencias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cAtivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cRemover = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnSalvar = New System.Windows.Forms.Button()
        CType(Me.dtgRegras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxRegras.SuspendLayout()
        Me.SuspendLayout()
        Me.lblIdTitulo.SetBounds(12, 12, 30, 20)
        Me.lblIdTitulo.Text = "ID:"
        Me.lblId.SetBounds(45, 12, 80, 20)
        Me.lblId.Name = "lblId"
        Me.chkAtivo.SetBounds(640, 10, 80, 22)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Text = "Ativo"
        Me.lblNome.SetBounds(12, 42, 90, 20)
        Me.lblNome.Text = "Nome:"
        Me.txtNome.SetBounds(105, 39, 300, 20)
        Me.txtNome.Name = "txtNome"
        Me.lblCpfCnpj.SetBounds(420, 42, 80, 20)
        Me.lblCpfCnpj.Text = "Cpf / Cnpj:"
        Me.txtCpfCnpj.SetBounds(505, 39, 210, 20)
        Me.txtCpfCnpj.Name = "txtCpfCnpj"
        Me.lblObservacao.SetBounds(12, 72, 90, 20)
        Me.lblObservacao.Text = "Observação:"
        Me.txtObservacao.SetBounds(105, 69, 610, 20)
        Me.txtObservacao.Name = "txtObservacao"
        Me.gbxRegras.SetBounds(12, 100, 710, 300)
        Me.gbxRegras.Text = "Comissões por licenciado (estados, departamentos e referências separados por vírgula; em branco: todos):"
        Me.gbxRegras.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxLicenciado, Me.btnIncluirRegra, Me.dtgRegras})
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.SetBounds(10, 22, 300, 21)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.btnIncluirRegra.SetBounds(320, 20, 90, 24)
        Me.btnIncluirRegra.Name = "btnIncluirRegra"
        Me.btnIncluirRegra.Text = "Incluir"
        Me.dtgRegras.AllowUserToAddRows = False
        Me.dtgRegras.SetBounds(10, 52, 690, 238)
        Me.dtgRegras.Name = "dtgRegras"
        Me.dtgRegras.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cLicenciado, Me.cPercComissao, Me.cPercDesconto, Me.cEstados, Me.cDepartamentos, Me.cReferencias, Me.cAtivo, Me.cRemover})
        Me.cLicenciado.HeaderText = "Licenciado"
        Me.cLicenciado.Name = "cLicenciado"
        Me.cLicenciado.ReadOnly = True
        Me.cLicenciado.Width = 180
        Me.cPercComissao.HeaderText = "Comissão (%)"
        Me.cPercComissao.Name = "cPercComissao"
        Me.cPercComissao.Width = 70
        Me.cPercDesconto.HeaderText = "Desconto (%)"
        Me.cPercDesconto.Name = "cPercDesconto"
        Me.cPercDesconto.Width = 70
        Me.cEstados.HeaderText = "Estados"
        Me.cEstados.Name = "cEstados"
        Me.cEstados.Width = 80
        Me.cDepartamentos.HeaderText = "Departamentos"
        Me.cDepartamentos.Name = "cDepartamentos"
        Me.cDepartamentos.Width = 90
        Me.cReferencias.HeaderText = "Referências"
        Me.cReferencias.Name = "cReferencias"
        Me.cReferencias.Width = 90
        Me.cAtivo.HeaderText = "Ativo"
        Me.cAtivo.Name = "cAtivo"
        Me.cAtivo.Width = 45
        Me.cRemover.HeaderText = ""
        Me.cRemover.Name = "cRemover"
        Me.cRemover.Text = "Remover"
        Me.cRemover.UseColumnTextForButtonValue = True
        Me.cRemover.Width = 65
        Me.btnSalvar.SetBounds(632, 410, 90, 26)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        Me.ClientSize = New System.Drawing.Size(734, 448)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblIdTitulo, Me.lblId, Me.chkAtivo, Me.lblNome, Me.txtNome, Me.lblCpfCnpj, Me.txtCpfCnpj,
                             Me.lblObservacao, Me.txtObservacao, Me.gbxRegras, Me.btnSalvar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmCadastrarComissoes"
        Me.Text = "Cadastrar Comissões"
        CType(Me.dtgRegras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxRegras.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblIdTitulo As System.Windows.Forms.Label
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents chkAtivo As System.Windows.Forms.CheckBox
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents lblCpfCnpj As System.Windows.Forms.Label
    Friend WithEvents txtCpfCnpj As System.Windows.Forms.TextBox
    Friend WithEvents lblObservacao As System.Windows.Forms.Label
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents gbxRegras As System.Windows.Forms.GroupBox
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents btnIncluirRegra As System.Windows.Forms.Button
    Friend WithEvents dtgRegras As System.Windows.Forms.DataGridView
    Friend WithEvents cLicenciado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPercComissao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPercDesconto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEstados As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDepartamentos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cReferencias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cAtivo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cRemover As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
End Class
