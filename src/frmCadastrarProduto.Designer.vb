Partial Class frmCadastrarProduto
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarProduto))
        Me.lbCNPJ = New System.Windows.Forms.Label()
        Me.txtReferencia = New System.Windows.Forms.TextBox()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxCategoria = New System.Windows.Forms.ComboBox()
        Me.cbxColecao = New System.Windows.Forms.ComboBox()
        Me.cbxTipo = New System.Windows.Forms.ComboBox()
        Me.cbxDepartameto = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbxUnidadeMedida = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtgGrade = New System.Windows.Forms.DataGridView()
        Me.btnColarEan = New System.Windows.Forms.Button()
        Me.btnExportar = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtGalrovioCode = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNcm = New System.Windows.Forms.TextBox()
        Me.pbxPreview = New System.Windows.Forms.PictureBox()
        Me.dtgAnexos = New System.Windows.Forms.DataGridView()
        Me.nomeArquivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fonte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.extensao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.abrir = New System.Windows.Forms.DataGridViewImageColumn()
        Me.baixar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.renomear = New System.Windows.Forms.DataGridViewImageColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDataEntrega = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDataLancamento = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDataCadastro = New System.Windows.Forms.TextBox()
        Me.btnRemover = New System.Windows.Forms.Button()
        Me.btnAdicionar = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtRelease = New System.Windows.Forms.TextBox()
        Me.cbxSubCategoria = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnFTP = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.cbxDivisao = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbxFuncionalidade = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cbxLinha = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cbxGarantia = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtDescricaoProdutoAnuncio = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtNomeComplementar = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtPalavrasChave = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtPrecoSellOut = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPrecoSellIn = New System.Windows.Forms.TextBox()
        Me.txtCaracteristicas = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgGrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgAnexos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbCNPJ
        '
        Me.lbCNPJ.AutoSize = True
        Me.lbCNPJ.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCNPJ.Location = New System.Drawing.Point(14, 55)
        Me.lbCNPJ.Name = "lbCNPJ"
        Me.lbCNPJ.Size = New System.Drawing.Size(66, 16)
        Me.lbCNPJ.TabIndex = 2
        Me.lbCNPJ.Text = "Referência:"
        '
        'txtReferencia
        '
        Me.txtReferencia.Location = New System.Drawing.Point(115, 52)
        Me.txtReferencia.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtReferencia.Name = "txtReferencia"
        Me.txtReferencia.Size = New System.Drawing.Size(138, 20)
        Me.txtReferencia.TabIndex = 3
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(115, 15)
        Me.cbxLicenciado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(393, 24)
        Me.cbxLicenciado.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Licenciado:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Descrição:"
        '
        'txtDescricao
        '
        Me.txtDescricao.Location = New System.Drawing.Point(115, 148)
        Me.txtDescricao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(393, 20)
        Me.txtDescricao.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(268, 212)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 16)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Coleção:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 16)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Tipo:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Categoria:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 244)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Departamento:"
        '
        'cbxCategoria
        '
        Me.cbxCategoria.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxCategoria.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxCategoria.FormattingEnabled = True
        Me.cbxCategoria.Location = New System.Drawing.Point(115, 176)
        Me.cbxCategoria.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxCategoria.Name = "cbxCategoria"
        Me.cbxCategoria.Size = New System.Drawing.Size(138, 24)
        Me.cbxCategoria.TabIndex = 17
        '
        'cbxColecao
        '
        Me.cbxColecao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxColecao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxColecao.FormattingEnabled = True
        Me.cbxColecao.Location = New System.Drawing.Point(370, 208)
        Me.cbxColecao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxColecao.Name = "cbxColecao"
        Me.cbxColecao.Size = New System.Drawing.Size(138, 24)
        Me.cbxColecao.TabIndex = 23
        '
        'cbxTipo
        '
        Me.cbxTipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxTipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxTipo.FormattingEnabled = True
        Me.cbxTipo.Location = New System.Drawing.Point(115, 208)
        Me.cbxTipo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxTipo.Name = "cbxTipo"
        Me.cbxTipo.Size = New System.Drawing.Size(138, 24)
        Me.cbxTipo.TabIndex = 21
        '
        'cbxDepartameto
        '
        Me.cbxDepartameto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxDepartameto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxDepartameto.FormattingEnabled = True
        Me.cbxDepartameto.Location = New System.Drawing.Point(115, 240)
        Me.cbxDepartameto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxDepartameto.Name = "cbxDepartameto"
        Me.cbxDepartameto.Size = New System.Drawing.Size(138, 24)
        Me.cbxDepartameto.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(268, 244)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 16)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Un. de Medida:"
        '
        'cbxUnidadeMedida
        '
        Me.cbxUnidadeMedida.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxUnidadeMedida.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxUnidadeMedida.FormattingEnabled = True
        Me.cbxUnidadeMedida.Location = New System.Drawing.Point(370, 240)
        Me.cbxUnidadeMedida.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxUnidadeMedida.Name = "cbxUnidadeMedida"
        Me.cbxUnidadeMedida.Size = New System.Drawing.Size(138, 24)
        Me.cbxUnidadeMedida.TabIndex = 27
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dtgGrade)
        Me.GroupBox1.Controls.Add(Me.btnColarEan)
        Me.GroupBox1.Controls.Add(Me.btnExportar)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 7)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(625, 603)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Grade"
        '
        'dtgGrade
        '
        Me.dtgGrade.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgGrade.BackgroundColor = System.Drawing.Color.White
        Me.dtgGrade.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgGrade.Location = New System.Drawing.Point(7, 64)
        Me.dtgGrade.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgGrade.Name = "dtgGrade"
        Me.dtgGrade.Size = New System.Drawing.Size(612, 532)
        Me.dtgGrade.TabIndex = 0
        '
        'btnColarEan
        '
        Me.btnColarEan.Image = My.Resources.Resources.microsoft_excel
        Me.btnColarEan.Location = New System.Drawing.Point(7, 19)
        Me.btnColarEan.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnColarEan.Name = "btnColarEan"
        Me.btnColarEan.Size = New System.Drawing.Size(101, 42)
        Me.btnColarEan.TabIndex = 48
        Me.btnColarEan.Text = "Importar EANs"
        Me.btnColarEan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnColarEan.UseVisualStyleBackColor = True
        '
        'btnExportar
        '
        Me.btnExportar.Image = My.Resources.Resources.microsoft_excel
        Me.btnExportar.Location = New System.Drawing.Point(518, 28)
        Me.btnExportar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(101, 33)
        Me.btnExportar.TabIndex = 47
        Me.btnExportar.Text = "Exportar"
        Me.btnExportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Location = New System.Drawing.Point(401, 603)
        Me.btnSalvar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(101, 38)
        Me.btnSalvar.TabIndex = 46
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Cód. Galrovio:"
        '
        'txtGalrovioCode
        '
        Me.txtGalrovioCode.Location = New System.Drawing.Point(115, 84)
        Me.txtGalrovioCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtGalrovioCode.Name = "txtGalrovioCode"
        Me.txtGalrovioCode.Size = New System.Drawing.Size(138, 20)
        Me.txtGalrovioCode.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(14, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 16)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "NCM:"
        '
        'txtNcm
        '
        Me.txtNcm.Location = New System.Drawing.Point(115, 116)
        Me.txtNcm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNcm.Name = "txtNcm"
        Me.txtNcm.Size = New System.Drawing.Size(138, 20)
        Me.txtNcm.TabIndex = 11
        '
        'pbxPreview
        '
        Me.pbxPreview.Location = New System.Drawing.Point(6, 174)
        Me.pbxPreview.Name = "pbxPreview"
        Me.pbxPreview.Size = New System.Drawing.Size(634, 403)
        Me.pbxPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxPreview.TabIndex = 78
        Me.pbxPreview.TabStop = False
        '
        'dtgAnexos
        '
        Me.dtgAnexos.BackgroundColor = System.Drawing.Color.White
        Me.dtgAnexos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAnexos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nomeArquivo, Me.fonte, Me.extensao, Me.abrir, Me.baixar, Me.renomear})
        Me.dtgAnexos.Location = New System.Drawing.Point(6, 16)
        Me.dtgAnexos.Name = "dtgAnexos"
        Me.dtgAnexos.RowHeadersVisible = False
        Me.dtgAnexos.Size = New System.Drawing.Size(634, 150)
        Me.dtgAnexos.TabIndex = 0
        '
        'nomeArquivo
        '
        Me.nomeArquivo.HeaderText = "Nome Arquivo"
        Me.nomeArquivo.Name = "nomeArquivo"
        Me.nomeArquivo.ReadOnly = True
        Me.nomeArquivo.Width = 350
        '
        'fonte
        '
        Me.fonte.HeaderText = "Fonte"
        Me.fonte.Name = "fonte"
        Me.fonte.ReadOnly = True
        Me.fonte.Width = 70
        '
        'extensao
        '
        Me.extensao.HeaderText = "Ext"
        Me.extensao.Name = "extensao"
        Me.extensao.ReadOnly = True
        Me.extensao.Width = 50
        '
        'abrir
        '
        Me.abrir.HeaderText = "Abrir"
        Me.abrir.Image = CType(resources.GetObject("abrir.Image"), System.Drawing.Image)
        Me.abrir.Name = "abrir"
        Me.abrir.ReadOnly = True
        Me.abrir.Width = 50
        '
        'baixar
        '
        Me.baixar.HeaderText = "Baixar"
        Me.baixar.Image = CType(resources.GetObject("baixar.Image"), System.Drawing.Image)
        Me.baixar.Name = "baixar"
        Me.baixar.ReadOnly = True
        Me.baixar.Width = 50
        '
        'renomear
        '
        Me.renomear.HeaderText = "Renomear"
        Me.renomear.Image = CType(resources.GetObject("renomear.Image"), System.Drawing.Image)
        Me.renomear.Name = "renomear"
        Me.renomear.ReadOnly = True
        Me.renomear.Width = 60
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dtgAnexos)
        Me.GroupBox2.Controls.Add(Me.pbxPreview)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 31)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(644, 583)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Anexos"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(259, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 16)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Data Entrega:"
        '
        'txtDataEntrega
        '
        Me.txtDataEntrega.Location = New System.Drawing.Point(370, 84)
        Me.txtDataEntrega.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDataEntrega.Name = "txtDataEntrega"
        Me.txtDataEntrega.Size = New System.Drawing.Size(138, 20)
        Me.txtDataEntrega.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(259, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Data Lançamento:"
        '
        'txtDataLancamento
        '
        Me.txtDataLancamento.Location = New System.Drawing.Point(370, 52)
        Me.txtDataLancamento.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDataLancamento.Name = "txtDataLancamento"
        Me.txtDataLancamento.Size = New System.Drawing.Size(138, 20)
        Me.txtDataLancamento.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(259, 119)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(85, 16)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Data Cadastro:"
        '
        'txtDataCadastro
        '
        Me.txtDataCadastro.Location = New System.Drawing.Point(370, 116)
        Me.txtDataCadastro.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDataCadastro.Name = "txtDataCadastro"
        Me.txtDataCadastro.Size = New System.Drawing.Size(138, 20)
        Me.txtDataCadastro.TabIndex = 13
        '
        'btnRemover
        '
        Me.btnRemover.Image = CType(resources.GetObject("btnRemover.Image"), System.Drawing.Image)
        Me.btnRemover.Location = New System.Drawing.Point(462, 4)
        Me.btnRemover.Name = "btnRemover"
        Me.btnRemover.Size = New System.Drawing.Size(89, 28)
        Me.btnRemover.TabIndex = 50
        Me.btnRemover.Text = "Remover"
        Me.btnRemover.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRemover.UseVisualStyleBackColor = True
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Image = CType(resources.GetObject("btnAdicionar.Image"), System.Drawing.Image)
        Me.btnAdicionar.Location = New System.Drawing.Point(556, 4)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(89, 27)
        Me.btnAdicionar.TabIndex = 49
        Me.btnAdicionar.Text = "Adicionar"
        Me.btnAdicionar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdicionar.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 378)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 16)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "Release (Web):"
        '
        'txtRelease
        '
        Me.txtRelease.Location = New System.Drawing.Point(115, 375)
        Me.txtRelease.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtRelease.Multiline = True
        Me.txtRelease.Name = "txtRelease"
        Me.txtRelease.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRelease.Size = New System.Drawing.Size(387, 61)
        Me.txtRelease.TabIndex = 38
        '
        'cbxSubCategoria
        '
        Me.cbxSubCategoria.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxSubCategoria.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxSubCategoria.FormattingEnabled = True
        Me.cbxSubCategoria.Location = New System.Drawing.Point(370, 176)
        Me.cbxSubCategoria.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxSubCategoria.Name = "cbxSubCategoria"
        Me.cbxSubCategoria.Size = New System.Drawing.Size(138, 24)
        Me.cbxSubCategoria.TabIndex = 19
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(268, 180)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 16)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Sub Categoria:"
        '
        'btnFTP
        '
        Me.btnFTP.Image = CType(resources.GetObject("btnFTP.Image"), System.Drawing.Image)
        Me.btnFTP.Location = New System.Drawing.Point(340, 4)
        Me.btnFTP.Name = "btnFTP"
        Me.btnFTP.Size = New System.Drawing.Size(116, 28)
        Me.btnFTP.TabIndex = 51
        Me.btnFTP.Text = "Enviar FTP"
        Me.btnFTP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFTP.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cbxDivisao
        '
        Me.cbxDivisao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxDivisao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxDivisao.FormattingEnabled = True
        Me.cbxDivisao.Location = New System.Drawing.Point(115, 272)
        Me.cbxDivisao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxDivisao.Name = "cbxDivisao"
        Me.cbxDivisao.Size = New System.Drawing.Size(138, 24)
        Me.cbxDivisao.TabIndex = 29
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(13, 276)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 16)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Divisão:"
        '
        'cbxFuncionalidade
        '
        Me.cbxFuncionalidade.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxFuncionalidade.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxFuncionalidade.FormattingEnabled = True
        Me.cbxFuncionalidade.Location = New System.Drawing.Point(115, 304)
        Me.cbxFuncionalidade.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxFuncionalidade.Name = "cbxFuncionalidade"
        Me.cbxFuncionalidade.Size = New System.Drawing.Size(138, 24)
        Me.cbxFuncionalidade.TabIndex = 33
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(13, 308)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(82, 16)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Funcionalidade"
        '
        'cbxLinha
        '
        Me.cbxLinha.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxLinha.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxLinha.FormattingEnabled = True
        Me.cbxLinha.Location = New System.Drawing.Point(370, 273)
        Me.cbxLinha.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxLinha.Name = "cbxLinha"
        Me.cbxLinha.Size = New System.Drawing.Size(138, 24)
        Me.cbxLinha.TabIndex = 31
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(268, 277)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 16)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "Linha:"
        '
        'cbxGarantia
        '
        Me.cbxGarantia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxGarantia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxGarantia.FormattingEnabled = True
        Me.cbxGarantia.Location = New System.Drawing.Point(370, 305)
        Me.cbxGarantia.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxGarantia.Name = "cbxGarantia"
        Me.cbxGarantia.Size = New System.Drawing.Size(138, 24)
        Me.cbxGarantia.TabIndex = 35
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(268, 309)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 16)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "Garantia:"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(672, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(659, 646)
        Me.TabControl1.TabIndex = 52
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.btnFTP)
        Me.TabPage2.Controls.Add(Me.btnRemover)
        Me.TabPage2.Controls.Add(Me.btnAdicionar)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(651, 617)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Anexos"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(651, 617)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "SKUs"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(14, 572)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 16)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Anúncio:"
        '
        'txtDescricaoProdutoAnuncio
        '
        Me.txtDescricaoProdutoAnuncio.Location = New System.Drawing.Point(115, 572)
        Me.txtDescricaoProdutoAnuncio.Multiline = True
        Me.txtDescricaoProdutoAnuncio.Name = "txtDescricaoProdutoAnuncio"
        Me.txtDescricaoProdutoAnuncio.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescricaoProdutoAnuncio.Size = New System.Drawing.Size(387, 24)
        Me.txtDescricaoProdutoAnuncio.TabIndex = 45
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(14, 545)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(75, 16)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Nome Compl.:"
        '
        'txtNomeComplementar
        '
        Me.txtNomeComplementar.Location = New System.Drawing.Point(115, 542)
        Me.txtNomeComplementar.Multiline = True
        Me.txtNomeComplementar.Name = "txtNomeComplementar"
        Me.txtNomeComplementar.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNomeComplementar.Size = New System.Drawing.Size(387, 24)
        Me.txtNomeComplementar.TabIndex = 43
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(14, 512)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(87, 16)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Palavras Chave:"
        '
        'txtPalavrasChave
        '
        Me.txtPalavrasChave.Location = New System.Drawing.Point(115, 512)
        Me.txtPalavrasChave.Multiline = True
        Me.txtPalavrasChave.Name = "txtPalavrasChave"
        Me.txtPalavrasChave.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPalavrasChave.Size = New System.Drawing.Size(387, 24)
        Me.txtPalavrasChave.TabIndex = 41
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(269, 338)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 16)
        Me.Label23.TabIndex = 53
        Me.Label23.Text = "Preço Sell Out:"
        '
        'txtPrecoSellOut
        '
        Me.txtPrecoSellOut.Location = New System.Drawing.Point(370, 335)
        Me.txtPrecoSellOut.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPrecoSellOut.Name = "txtPrecoSellOut"
        Me.txtPrecoSellOut.Size = New System.Drawing.Size(138, 20)
        Me.txtPrecoSellOut.TabIndex = 54
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(14, 338)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.TabIndex = 55
        Me.Label11.Text = "Preço Sell In:"
        '
        'txtPrecoSellIn
        '
        Me.txtPrecoSellIn.Location = New System.Drawing.Point(115, 335)
        Me.txtPrecoSellIn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPrecoSellIn.Name = "txtPrecoSellIn"
        Me.txtPrecoSellIn.Size = New System.Drawing.Size(138, 20)
        Me.txtPrecoSellIn.TabIndex = 56
        '
        'txtCaracteristicas
        '
        Me.txtCaracteristicas.Location = New System.Drawing.Point(115, 444)
        Me.txtCaracteristicas.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCaracteristicas.Multiline = True
        Me.txtCaracteristicas.Name = "txtCaracteristicas"
        Me.txtCaracteristicas.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCaracteristicas.Size = New System.Drawing.Size(387, 61)
        Me.txtCaracteristicas.TabIndex = 57
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(13, 447)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(91, 16)
        Me.Label24.TabIndex = 58
        Me.Label24.Text = "Características:"
        '
        'frmCadastrarProduto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1328, 670)
        Me.Controls.Add(Me.txtCaracteristicas)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPrecoSellIn)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtPrecoSellOut)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtDescricaoProdutoAnuncio)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtNomeComplementar)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtPalavrasChave)
        Me.Controls.Add(Me.cbxGarantia)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.cbxLinha)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.cbxFuncionalidade)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.cbxDivisao)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cbxSubCategoria)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtRelease)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtDataCadastro)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtDataEntrega)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtDataLancamento)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtNcm)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtGalrovioCode)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.cbxUnidadeMedida)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbxDepartameto)
        Me.Controls.Add(Me.cbxColecao)
        Me.Controls.Add(Me.cbxTipo)
        Me.Controls.Add(Me.cbxCategoria)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDescricao)
        Me.Controls.Add(Me.lbCNPJ)
        Me.Controls.Add(Me.txtReferencia)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarProduto"
        Me.Text = "Cadastrar Produto"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgGrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgAnexos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
