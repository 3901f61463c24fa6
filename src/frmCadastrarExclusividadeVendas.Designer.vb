<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarExclusividadeVendas
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarExclusividadeVendas))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.dtgCnpjNaoConsiderado = New System.Windows.Forms.DataGridView()
        Me.cSelecioneCnpjNaoConsiderado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cCnpjNaoConsiderado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNomeCnpjNaoConsiderado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAddCnpjNaoConsiderado = New System.Windows.Forms.Button()
        Me.txtCnpjNaoConsiderar = New System.Windows.Forms.RichTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dtgCnpjAfetado = New System.Windows.Forms.DataGridView()
        Me.cSelecioneCnpjAfetado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cCnpjAfetado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNomeCnpjAfetado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAddCnpjAfetado = New System.Windows.Forms.Button()
        Me.txtCnpj = New System.Windows.Forms.RichTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtgLicenciados = New System.Windows.Forms.DataGridView()
        Me.cSelecioneLicenciado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbxAtivo = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.dtpDataInicialPedido = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDataFinalPedido = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.dtpDataInicialNota = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.dtpDataFinalNota = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtNomeRegra = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxLicenciados = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnPesquisarProduto = New System.Windows.Forms.Button()
        Me.btnCarregarRef = New System.Windows.Forms.Button()
        Me.txtReferencias = New System.Windows.Forms.RichTextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.dtgProdutos = New System.Windows.Forms.DataGridView()
        Me.cSelecioneProduto = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cReferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNomeProduto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cLicenciadoProduto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dtgClassificacoes = New System.Windows.Forms.DataGridView()
        Me.cSelecioneClassificacao = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cNomeClassificacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDescricaoClassificacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.tvArvoreGeral = New System.Windows.Forms.TreeView()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.tvArvoreRegra = New System.Windows.Forms.TreeView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.RichTextBox()
        Me.txtCorpo = New System.Windows.Forms.RichTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAssunto = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.dtgCnpjNaoConsiderado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dtgCnpjAfetado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dtgLicenciados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.dtgProdutos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dtgClassificacoes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1040, 569)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1032, 543)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.dtgCnpjNaoConsiderado)
        Me.GroupBox9.Controls.Add(Me.btnAddCnpjNaoConsiderado)
        Me.GroupBox9.Controls.Add(Me.txtCnpjNaoConsiderar)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 385)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(533, 152)
        Me.GroupBox9.TabIndex = 3
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "CNPJ Não Considerar"
        '
        'dtgCnpjNaoConsiderado
        '
        Me.dtgCnpjNaoConsiderado.AllowUserToAddRows = False
        Me.dtgCnpjNaoConsiderado.AllowUserToDeleteRows = False
        Me.dtgCnpjNaoConsiderado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgCnpjNaoConsiderado.BackgroundColor = System.Drawing.Color.White
        Me.dtgCnpjNaoConsiderado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgCnpjNaoConsiderado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cSelecioneCnpjNaoConsiderado, Me.cCnpjNaoConsiderado, Me.cNomeCnpjNaoConsiderado})
        Me.dtgCnpjNaoConsiderado.Location = New System.Drawing.Point(6, 16)
        Me.dtgCnpjNaoConsiderado.Name = "dtgCnpjNaoConsiderado"
        Me.dtgCnpjNaoConsiderado.RowHeadersVisible = False
        Me.dtgCnpjNaoConsiderado.Size = New System.Drawing.Size(359, 130)
        Me.dtgCnpjNaoConsiderado.TabIndex = 3
        '
        'cSelecioneCnpjNaoConsiderado
        '
        Me.cSelecioneCnpjNaoConsiderado.FillWeight = 60.0!
        Me.cSelecioneCnpjNaoConsiderado.HeaderText = "Selecione"
        Me.cSelecioneCnpjNaoConsiderado.Name = "cSelecioneCnpjNaoConsiderado"
        Me.cSelecioneCnpjNaoConsiderado.Width = 60
        '
        'cCnpjNaoConsiderado
        '
        Me.cCnpjNaoConsiderado.HeaderText = "CNPJ"
        Me.cCnpjNaoConsiderado.Name = "cCnpjNaoConsiderado"
        '
        'cNomeCnpjNaoConsiderado
        '
        Me.cNomeCnpjNaoConsiderado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cNomeCnpjNaoConsiderado.HeaderText = "Nome"
        Me.cNomeCnpjNaoConsiderado.Name = "cNomeCnpjNaoConsiderado"
        '
        'btnAddCnpjNaoConsiderado
        '
        Me.btnAddCnpjNaoConsiderado.Location = New System.Drawing.Point(371, 116)
        Me.btnAddCnpjNaoConsiderado.Name = "btnAddCnpjNaoConsiderado"
        Me.btnAddCnpjNaoConsiderado.Size = New System.Drawing.Size(156, 30)
        Me.btnAddCnpjNaoConsiderado.TabIndex = 2
        Me.btnAddCnpjNaoConsiderado.Text = "Adicionar CNPJ"
        Me.btnAddCnpjNaoConsiderado.UseVisualStyleBackColor = True
        '
        'txtCnpjNaoConsiderar
        '
        Me.txtCnpjNaoConsiderar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCnpjNaoConsiderar.Location = New System.Drawing.Point(371, 19)
        Me.txtCnpjNaoConsiderar.Name = "txtCnpjNaoConsiderar"
        Me.txtCnpjNaoConsiderar.Size = New System.Drawing.Size(156, 92)
        Me.txtCnpjNaoConsiderar.TabIndex = 0
        Me.txtCnpjNaoConsiderar.Text = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dtgCnpjAfetado)
        Me.GroupBox3.Controls.Add(Me.btnAddCnpjAfetado)
        Me.GroupBox3.Controls.Add(Me.txtCnpj)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 222)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(533, 159)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "CNPJ afetados"
        '
        'dtgCnpjAfetado
        '
        Me.dtgCnpjAfetado.AllowUserToAddRows = False
        Me.dtgCnpjAfetado.AllowUserToDeleteRows = False
        Me.dtgCnpjAfetado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgCnpjAfetado.BackgroundColor = System.Drawing.Color.White
        Me.dtgCnpjAfetado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgCnpjAfetado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cSelecioneCnpjAfetado, Me.cCnpjAfetado, Me.cNomeCnpjAfetado})
        Me.dtgCnpjAfetado.Location = New System.Drawing.Point(6, 17)
        Me.dtgCnpjAfetado.Name = "dtgCnpjAfetado"
        Me.dtgCnpjAfetado.RowHeadersVisible = False
        Me.dtgCnpjAfetado.Size = New System.Drawing.Size(359, 136)
        Me.dtgCnpjAfetado.TabIndex = 2
        '
        'cSelecioneCnpjAfetado
        '
        Me.cSelecioneCnpjAfetado.FillWeight = 60.0!
        Me.cSelecioneCnpjAfetado.HeaderText = "Selecione"
        Me.cSelecioneCnpjAfetado.Name = "cSelecioneCnpjAfetado"
        Me.cSelecioneCnpjAfetado.Width = 60
        '
        'cCnpjAfetado
        '
        Me.cCnpjAfetado.HeaderText = "CNPJ"
        Me.cCnpjAfetado.Name = "cCnpjAfetado"
        '
        'cNomeCnpjAfetado
        '
        Me.cNomeCnpjAfetado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cNomeCnpjAfetado.HeaderText = "Nome"
        Me.cNomeCnpjAfetado.Name = "cNomeCnpjAfetado"
        '
        'btnAddCnpjAfetado
        '
        Me.btnAddCnpjAfetado.Location = New System.Drawing.Point(371, 123)
        Me.btnAddCnpjAfetado.Name = "btnAddCnpjAfetado"
        Me.btnAddCnpjAfetado.Size = New System.Drawing.Size(156, 30)
        Me.btnAddCnpjAfetado.TabIndex = 1
        Me.btnAddCnpjAfetado.Text = "Adicionar CNPJ"
        Me.btnAddCnpjAfetado.UseVisualStyleBackColor = True
        '
        'txtCnpj
        '
        Me.txtCnpj.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCnpj.Location = New System.Drawing.Point(371, 20)
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.Size = New System.Drawing.Size(156, 97)
        Me.txtCnpj.TabIndex = 0
        Me.txtCnpj.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dtgLicenciados)
        Me.GroupBox2.Location = New System.Drawing.Point(545, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(481, 531)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Licenciados afetados"
        '
        'dtgLicenciados
        '
        Me.dtgLicenciados.AllowUserToAddRows = False
        Me.dtgLicenciados.AllowUserToDeleteRows = False
        Me.dtgLicenciados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgLicenciados.BackgroundColor = System.Drawing.Color.White
        Me.dtgLicenciados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLicenciados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cSelecioneLicenciado, Me.cNome})
        Me.dtgLicenciados.Location = New System.Drawing.Point(6, 19)
        Me.dtgLicenciados.Name = "dtgLicenciados"
        Me.dtgLicenciados.RowHeadersVisible = False
        Me.dtgLicenciados.Size = New System.Drawing.Size(469, 506)
        Me.dtgLicenciados.TabIndex = 1
        '
        'cSelecioneLicenciado
        '
        Me.cSelecioneLicenciado.FillWeight = 65.0!
        Me.cSelecioneLicenciado.HeaderText = "Selecione"
        Me.cSelecioneLicenciado.Name = "cSelecioneLicenciado"
        Me.cSelecioneLicenciado.Width = 65
        '
        'cNome
        '
        Me.cNome.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cNome.HeaderText = "Nome"
        Me.cNome.Name = "cNome"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbxAtivo)
        Me.GroupBox1.Controls.Add(Me.GroupBox11)
        Me.GroupBox1.Controls.Add(Me.GroupBox10)
        Me.GroupBox1.Controls.Add(Me.txtNomeRegra)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cbxLicenciados)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(533, 210)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados da regra"
        '
        'cbxAtivo
        '
        Me.cbxAtivo.AutoSize = True
        Me.cbxAtivo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbxAtivo.Location = New System.Drawing.Point(34, 101)
        Me.cbxAtivo.Name = "cbxAtivo"
        Me.cbxAtivo.Size = New System.Drawing.Size(76, 17)
        Me.cbxAtivo.TabIndex = 42
        Me.cbxAtivo.Text = "Ativo:       "
        Me.cbxAtivo.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.dtpDataInicialPedido)
        Me.GroupBox11.Controls.Add(Me.Label3)
        Me.GroupBox11.Controls.Add(Me.dtpDataFinalPedido)
        Me.GroupBox11.Controls.Add(Me.Label4)
        Me.GroupBox11.Location = New System.Drawing.Point(265, 126)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(253, 78)
        Me.GroupBox11.TabIndex = 41
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Pedido"
        '
        'dtpDataInicialPedido
        '
        Me.dtpDataInicialPedido.CustomFormat = """"""
        Me.dtpDataInicialPedido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataInicialPedido.Location = New System.Drawing.Point(92, 18)
        Me.dtpDataInicialPedido.Name = "dtpDataInicialPedido"
        Me.dtpDataInicialPedido.Size = New System.Drawing.Size(155, 21)
        Me.dtpDataInicialPedido.TabIndex = 36
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Data de início:"
        '
        'dtpDataFinalPedido
        '
        Me.dtpDataFinalPedido.CustomFormat = """"""
        Me.dtpDataFinalPedido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataFinalPedido.Location = New System.Drawing.Point(92, 49)
        Me.dtpDataFinalPedido.Name = "dtpDataFinalPedido"
        Me.dtpDataFinalPedido.Size = New System.Drawing.Size(155, 21)
        Me.dtpDataFinalPedido.TabIndex = 37
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Data final:"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.dtpDataInicialNota)
        Me.GroupBox10.Controls.Add(Me.Label16)
        Me.GroupBox10.Controls.Add(Me.dtpDataFinalNota)
        Me.GroupBox10.Controls.Add(Me.Label15)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 126)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(253, 78)
        Me.GroupBox10.TabIndex = 40
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Nota"
        '
        'dtpDataInicialNota
        '
        Me.dtpDataInicialNota.CustomFormat = """"""
        Me.dtpDataInicialNota.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataInicialNota.Location = New System.Drawing.Point(92, 18)
        Me.dtpDataInicialNota.Name = "dtpDataInicialNota"
        Me.dtpDataInicialNota.Size = New System.Drawing.Size(155, 21)
        Me.dtpDataInicialNota.TabIndex = 36
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 13)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Data de início:"
        '
        'dtpDataFinalNota
        '
        Me.dtpDataFinalNota.CustomFormat = """"""
        Me.dtpDataFinalNota.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataFinalNota.Location = New System.Drawing.Point(92, 49)
        Me.dtpDataFinalNota.Name = "dtpDataFinalNota"
        Me.dtpDataFinalNota.Size = New System.Drawing.Size(155, 21)
        Me.dtpDataFinalNota.TabIndex = 37
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(21, 50)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Data final:"
        '
        'txtNomeRegra
        '
        Me.txtNomeRegra.Location = New System.Drawing.Point(96, 29)
        Me.txtNomeRegra.Name = "txtNomeRegra"
        Me.txtNomeRegra.Size = New System.Drawing.Size(422, 21)
        Me.txtNomeRegra.TabIndex = 39
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Nome:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Licenciado:"
        '
        'cbxLicenciados
        '
        Me.cbxLicenciados.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciados.FormattingEnabled = True
        Me.cbxLicenciados.Location = New System.Drawing.Point(95, 68)
        Me.cbxLicenciados.Name = "cbxLicenciados"
        Me.cbxLicenciados.Size = New System.Drawing.Size(423, 21)
        Me.cbxLicenciados.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.btnPesquisarProduto)
        Me.TabPage2.Controls.Add(Me.btnCarregarRef)
        Me.TabPage2.Controls.Add(Me.txtReferencias)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1032, 543)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Filtros"
        '
        'btnPesquisarProduto
        '
        Me.btnPesquisarProduto.Image = My.Resources.Resources.search16
        Me.btnPesquisarProduto.Location = New System.Drawing.Point(839, 494)
        Me.btnPesquisarProduto.Name = "btnPesquisarProduto"
        Me.btnPesquisarProduto.Size = New System.Drawing.Size(184, 37)
        Me.btnPesquisarProduto.TabIndex = 7
        Me.btnPesquisarProduto.Text = "Pesquisar Produto"
        Me.btnPesquisarProduto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPesquisarProduto.UseVisualStyleBackColor = True
        '
        'btnCarregarRef
        '
        Me.btnCarregarRef.Image = My.Resources.Resources.icons8_add_16
        Me.btnCarregarRef.Location = New System.Drawing.Point(839, 451)
        Me.btnCarregarRef.Name = "btnCarregarRef"
        Me.btnCarregarRef.Size = New System.Drawing.Size(184, 37)
        Me.btnCarregarRef.TabIndex = 6
        Me.btnCarregarRef.Text = "Carregar referências"
        Me.btnCarregarRef.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCarregarRef.UseVisualStyleBackColor = True
        '
        'txtReferencias
        '
        Me.txtReferencias.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReferencias.Location = New System.Drawing.Point(839, 302)
        Me.txtReferencias.Name = "txtReferencias"
        Me.txtReferencias.Size = New System.Drawing.Size(184, 143)
        Me.txtReferencias.TabIndex = 5
        Me.txtReferencias.Text = ""
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.dtgProdutos)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 283)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(830, 257)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Produtos afetados"
        '
        'dtgProdutos
        '
        Me.dtgProdutos.AllowUserToAddRows = False
        Me.dtgProdutos.AllowUserToDeleteRows = False
        Me.dtgProdutos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgProdutos.BackgroundColor = System.Drawing.Color.White
        Me.dtgProdutos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgProdutos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cSelecioneProduto, Me.cReferencia, Me.cNomeProduto, Me.cLicenciadoProduto})
        Me.dtgProdutos.Location = New System.Drawing.Point(6, 19)
        Me.dtgProdutos.Name = "dtgProdutos"
        Me.dtgProdutos.RowHeadersVisible = False
        Me.dtgProdutos.Size = New System.Drawing.Size(818, 232)
        Me.dtgProdutos.TabIndex = 2
        '
        'cSelecioneProduto
        '
        Me.cSelecioneProduto.FillWeight = 60.0!
        Me.cSelecioneProduto.HeaderText = "Selecione"
        Me.cSelecioneProduto.Name = "cSelecioneProduto"
        Me.cSelecioneProduto.Width = 60
        '
        'cReferencia
        '
        Me.cReferencia.HeaderText = "Referência"
        Me.cReferencia.Name = "cReferencia"
        '
        'cNomeProduto
        '
        Me.cNomeProduto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cNomeProduto.HeaderText = "Nome"
        Me.cNomeProduto.Name = "cNomeProduto"
        '
        'cLicenciadoProduto
        '
        Me.cLicenciadoProduto.FillWeight = 240.0!
        Me.cLicenciadoProduto.HeaderText = "Licenciado"
        Me.cLicenciadoProduto.Name = "cLicenciadoProduto"
        Me.cLicenciadoProduto.Width = 240
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.dtgClassificacoes)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(533, 274)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Classificações afetadas"
        '
        'dtgClassificacoes
        '
        Me.dtgClassificacoes.AllowUserToAddRows = False
        Me.dtgClassificacoes.AllowUserToDeleteRows = False
        Me.dtgClassificacoes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgClassificacoes.BackgroundColor = System.Drawing.Color.White
        Me.dtgClassificacoes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgClassificacoes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cSelecioneClassificacao, Me.cNomeClassificacao, Me.cDescricaoClassificacao})
        Me.dtgClassificacoes.Location = New System.Drawing.Point(6, 19)
        Me.dtgClassificacoes.Name = "dtgClassificacoes"
        Me.dtgClassificacoes.RowHeadersVisible = False
        Me.dtgClassificacoes.Size = New System.Drawing.Size(521, 246)
        Me.dtgClassificacoes.TabIndex = 0
        '
        'cSelecioneClassificacao
        '
        Me.cSelecioneClassificacao.FillWeight = 65.0!
        Me.cSelecioneClassificacao.HeaderText = "Selecione"
        Me.cSelecioneClassificacao.Name = "cSelecioneClassificacao"
        Me.cSelecioneClassificacao.Width = 65
        '
        'cNomeClassificacao
        '
        Me.cNomeClassificacao.FillWeight = 180.0!
        Me.cNomeClassificacao.HeaderText = "Nome"
        Me.cNomeClassificacao.Name = "cNomeClassificacao"
        Me.cNomeClassificacao.Width = 180
        '
        'cDescricaoClassificacao
        '
        Me.cDescricaoClassificacao.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cDescricaoClassificacao.FillWeight = 300.0!
        Me.cDescricaoClassificacao.HeaderText = "Descrição"
        Me.cDescricaoClassificacao.Name = "cDescricaoClassificacao"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox4.Location = New System.Drawing.Point(542, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(487, 274)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Categorias afetadas"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox7, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(475, 249)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.tvArvoreGeral)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(231, 243)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Árvore Geral"
        '
        'tvArvoreGeral
        '
        Me.tvArvoreGeral.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvArvoreGeral.Location = New System.Drawing.Point(6, 19)
        Me.tvArvoreGeral.Name = "tvArvoreGeral"
        Me.tvArvoreGeral.Size = New System.Drawing.Size(219, 218)
        Me.tvArvoreGeral.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.tvArvoreRegra)
        Me.GroupBox7.Location = New System.Drawing.Point(240, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(232, 243)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Árvore de Regra"
        '
        'tvArvoreRegra
        '
        Me.tvArvoreRegra.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvArvoreRegra.Location = New System.Drawing.Point(6, 19)
        Me.tvArvoreRegra.Name = "tvArvoreRegra"
        Me.tvArvoreRegra.Size = New System.Drawing.Size(219, 218)
        Me.tvArvoreRegra.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.GroupBox12)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1032, 543)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Email"
        '
        'GroupBox12
        '
        Me.GroupBox12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox12.Controls.Add(Me.Label8)
        Me.GroupBox12.Controls.Add(Me.Label7)
        Me.GroupBox12.Controls.Add(Me.txtEmail)
        Me.GroupBox12.Controls.Add(Me.txtCorpo)
        Me.GroupBox12.Controls.Add(Me.Label6)
        Me.GroupBox12.Controls.Add(Me.txtAssunto)
        Me.GroupBox12.Controls.Add(Me.Label5)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(1020, 531)
        Me.GroupBox12.TabIndex = 0
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Dados do Email"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(171, 90)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Email dos destinatários:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(34, 114)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(414, 383)
        Me.txtEmail.TabIndex = 4
        Me.txtEmail.Text = ""
        '
        'txtCorpo
        '
        Me.txtCorpo.Location = New System.Drawing.Point(508, 26)
        Me.txtCorpo.Name = "txtCorpo"
        Me.txtCorpo.Size = New System.Drawing.Size(493, 471)
        Me.txtCorpo.TabIndex = 3
        Me.txtCorpo.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(462, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Corpo:"
        '
        'txtAssunto
        '
        Me.txtAssunto.Location = New System.Drawing.Point(73, 26)
        Me.txtAssunto.Name = "txtAssunto"
        Me.txtAssunto.Size = New System.Drawing.Size(344, 21)
        Me.txtAssunto.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Assunto:"
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(902, 586)
        Me.btnSalvar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 49)
        Me.btnSalvar.TabIndex = 10
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(505, 500)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(489, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Use a tag <tabela> para definir onde ficará a tabela de pedidos e notas atingidas" & _
    " pela exclusividade"
        '
        'frmCadastrarExclusividadeVendas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1064, 648)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCadastrarExclusividadeVendas"
        Me.Text = "Cadastrar regras de exclusividade de vendas"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.dtgCnpjNaoConsiderado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dtgCnpjAfetado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dtgLicenciados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.dtgProdutos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dtgClassificacoes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciados As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents dtpDataFinalNota As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgLicenciados As System.Windows.Forms.DataGridView
    Friend WithEvents txtNomeRegra As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgClassificacoes As System.Windows.Forms.DataGridView
    Friend WithEvents cSelecioneLicenciado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSelecioneClassificacao As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cNomeClassificacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDescricaoClassificacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtCnpj As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents tvArvoreGeral As System.Windows.Forms.TreeView
    Friend WithEvents tvArvoreRegra As System.Windows.Forms.TreeView
    Friend WithEvents dtpDataInicialNota As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgProdutos As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnCarregarRef As System.Windows.Forms.Button
    Friend WithEvents txtReferencias As System.Windows.Forms.RichTextBox
    Friend WithEvents cSelecioneProduto As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cReferencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNomeProduto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cLicenciadoProduto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCnpjNaoConsiderar As System.Windows.Forms.RichTextBox
    Friend WithEvents btnPesquisarProduto As System.Windows.Forms.Button
    Friend WithEvents cbxAtivo As CheckBox
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents dtpDataInicialPedido As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents dtpDataFinalPedido As DateTimePicker
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtCorpo As RichTextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtAssunto As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtEmail As RichTextBox
    Friend WithEvents dtgCnpjNaoConsiderado As DataGridView
    Friend WithEvents btnAddCnpjNaoConsiderado As Button
    Friend WithEvents dtgCnpjAfetado As DataGridView
    Friend WithEvents btnAddCnpjAfetado As Button
    Friend WithEvents cSelecioneCnpjNaoConsiderado As DataGridViewCheckBoxColumn
    Friend WithEvents cCnpjNaoConsiderado As DataGridViewTextBoxColumn
    Friend WithEvents cNomeCnpjNaoConsiderado As DataGridViewTextBoxColumn
    Friend WithEvents cSelecioneCnpjAfetado As DataGridViewCheckBoxColumn
    Friend WithEvents cCnpjAfetado As DataGridViewTextBoxColumn
    Friend WithEvents cNomeCnpjAfetado As DataGridViewTextBoxColumn
    Friend WithEvents Label8 As Label
End Class
