' InitializeComponent of frmCadastrarLicenciadoTemp (the licensee awaiting approval): the controls its
' code declares, laid out as in frmCadastrarLicenciado's Designer; no images.
Partial Class frmCadastrarLicenciadoTemp

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.chkBloqueado = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtFaturamento = New System.Windows.Forms.TextBox()
        Me.txtMetaFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtMetaInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtDiasCancelamento = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTipoProduto = New System.Windows.Forms.TextBox()
        Me.cbxMaster = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cbxGrupo = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtResponsavel = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtVerbaPublicidade = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDiasTroca = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDiasDevolucao = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDiaFechamento = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPrazoPagamento = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRoyalties = New System.Windows.Forms.TextBox()
        Me.txtValidadeContrato = New System.Windows.Forms.DateTimePicker()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCnpj = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNumContrato = New System.Windows.Forms.TextBox()
        Me.gbxDescontos = New System.Windows.Forms.GroupBox()
        Me.chkICMS = New System.Windows.Forms.CheckBox()
        Me.chkPis = New System.Windows.Forms.CheckBox()
        Me.chkCofins = New System.Windows.Forms.CheckBox()
        Me.gbxCobrancas = New System.Windows.Forms.GroupBox()
        Me.chkST = New System.Windows.Forms.CheckBox()
        Me.chkIPI = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtVerbaPirataria = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtDadosCorrespondencia = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtVerbaAtleta = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtMercado = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtExclusividadeProduto = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtMercadoRoyalties = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTaxaAdesao = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtInfoComplementar = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnFinalizarContrato = New System.Windows.Forms.Button()
        Me.btnInformarJuridico = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.chkFrete = New System.Windows.Forms.CheckBox()
        Me.chkSuframa = New System.Windows.Forms.CheckBox()
        Me.chkDesconto = New System.Windows.Forms.CheckBox()
        Me.chkCobraBrinde = New System.Windows.Forms.CheckBox()
        Me.chkControlaBrinde = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.dtgDocumentos = New System.Windows.Forms.DataGridView()
        Me.documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.adicionar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.remover = New System.Windows.Forms.DataGridViewImageColumn()
        Me.anexo = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pdfPreview = New AxAcroPDFLib.AxAcroPDF()
        Me.gbxDados.SuspendLayout()
        Me.gbxDescontos.SuspendLayout()
        Me.gbxCobrancas.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.dtgDocumentos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.gbxDados.Controls.Add(Me.chkBloqueado)
        Me.gbxDados.Controls.Add(Me.chkCobraBrinde)
        Me.gbxDados.Controls.Add(Me.chkControlaBrinde)
        Me.gbxDados.Controls.Add(Me.Label33)
        Me.gbxDados.Controls.Add(Me.Label20)
        Me.gbxDados.Controls.Add(Me.txtDiasCancelamento)
        Me.gbxDados.Controls.Add(Me.Label7)
        Me.gbxDados.Controls.Add(Me.txtTipoProduto)
        Me.gbxDados.Controls.Add(Me.cbxMaster)
        Me.gbxDados.Controls.Add(Me.Label19)
        Me.gbxDados.Controls.Add(Me.cbxGrupo)
        Me.gbxDados.Controls.Add(Me.Label18)
        Me.gbxDados.Controls.Add(Me.lblStatus)
        Me.gbxDados.Controls.Add(Me.Label17)
        Me.gbxDados.Controls.Add(Me.Label14)
        Me.gbxDados.Controls.Add(Me.txtResponsavel)
        Me.gbxDados.Controls.Add(Me.Label15)
        Me.gbxDados.Controls.Add(Me.txtEmail)
        Me.gbxDados.Controls.Add(Me.Label13)
        Me.gbxDados.Controls.Add(Me.txtObservacao)
        Me.gbxDados.Controls.Add(Me.Label12)
        Me.gbxDados.Controls.Add(Me.txtVerbaPublicidade)
        Me.gbxDados.Controls.Add(Me.Label11)
        Me.gbxDados.Controls.Add(Me.txtDiasTroca)
        Me.gbxDados.Controls.Add(Me.Label10)
        Me.gbxDados.Controls.Add(Me.txtDiasDevolucao)
        Me.gbxDados.Controls.Add(Me.Label9)
        Me.gbxDados.Controls.Add(Me.txtDiaFechamento)
        Me.gbxDados.Controls.Add(Me.Label8)
        Me.gbxDados.Controls.Add(Me.txtPrazoPagamento)
        Me.gbxDados.Controls.Add(Me.Label6)
        Me.gbxDados.Controls.Add(Me.txtRoyalties)
        Me.gbxDados.Controls.Add(Me.txtValidadeContrato)
        Me.gbxDados.Controls.Add(Me.lblId)
        Me.gbxDados.Controls.Add(Me.Label5)
        Me.gbxDados.Controls.Add(Me.Label1)
        Me.gbxDados.Controls.Add(Me.txtNome)
        Me.gbxDados.Controls.Add(Me.chkAtivo)
        Me.gbxDados.Controls.Add(Me.Label2)
        Me.gbxDados.Controls.Add(Me.txtCnpj)
        Me.gbxDados.Controls.Add(Me.Label4)
        Me.gbxDados.Controls.Add(Me.Label3)
        Me.gbxDados.Controls.Add(Me.txtNumContrato)
        Me.gbxDescontos.Controls.Add(Me.chkICMS)
        Me.gbxDescontos.Controls.Add(Me.chkPis)
        Me.gbxDescontos.Controls.Add(Me.chkCofins)
        Me.gbxDescontos.Controls.Add(Me.chkSuframa)
        Me.gbxDescontos.Controls.Add(Me.chkDesconto)
        Me.gbxCobrancas.Controls.Add(Me.chkST)
        Me.gbxCobrancas.Controls.Add(Me.chkIPI)
        Me.gbxCobrancas.Controls.Add(Me.chkFrete)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.txtFaturamento)
        Me.GroupBox2.Controls.Add(Me.txtMetaFinal)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.txtMetaInicial)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.gbxDados)
        Me.TabPage1.Controls.Add(Me.gbxDescontos)
        Me.TabPage1.Controls.Add(Me.gbxCobrancas)
        Me.TabPage2.Controls.Add(Me.txtVerbaPirataria)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.txtDadosCorrespondencia)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.txtVerbaAtleta)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.txtMercado)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.txtExclusividadeProduto)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.txtMercadoRoyalties)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.txtTaxaAdesao)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.txtInfoComplementar)
        Me.TabPage3.Controls.Add(Me.dtgDocumentos)
        Me.TabPage3.Controls.Add(Me.pdfPreview)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.dtgDocumentos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.documento, Me.adicionar, Me.remover, Me.anexo})
        'btnSalvar
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Location = New System.Drawing.Point(872, 540)
        Me.btnSalvar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 31)
        Me.btnSalvar.TabIndex = 1
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.UseVisualStyleBackColor = True
        'TabControl1
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Location = New System.Drawing.Point(12, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1049, 534)
        Me.TabControl1.TabIndex = 0
        'TabPage1
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1041, 505)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados Gerais"
        'GroupBox2
        Me.GroupBox2.Location = New System.Drawing.Point(650, 231)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(385, 100)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Meta de Faturamento"
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 75)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 16)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Valor (R$):"
        'txtFaturamento
        Me.txtFaturamento.Location = New System.Drawing.Point(118, 71)
        Me.txtFaturamento.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtFaturamento.Name = "txtFaturamento"
        Me.txtFaturamento.Size = New System.Drawing.Size(167, 20)
        Me.txtFaturamento.TabIndex = 2
        'txtMetaFinal
        Me.txtMetaFinal.CustomFormat = """"""
        Me.txtMetaFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtMetaFinal.Location = New System.Drawing.Point(118, 45)
        Me.txtMetaFinal.Name = "txtMetaFinal"
        Me.txtMetaFinal.Size = New System.Drawing.Size(167, 20)
        Me.txtMetaFinal.TabIndex = 1
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 49)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 16)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Data  Final:"
        'txtMetaInicial
        Me.txtMetaInicial.CustomFormat = """"""
        Me.txtMetaInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtMetaInicial.Location = New System.Drawing.Point(118, 19)
        Me.txtMetaInicial.Name = "txtMetaInicial"
        Me.txtMetaInicial.Size = New System.Drawing.Size(167, 20)
        Me.txtMetaInicial.TabIndex = 0
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 16)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Data  Inicial:"
        'gbxDados
        Me.gbxDados.Location = New System.Drawing.Point(6, 7)
        Me.gbxDados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxDados.Size = New System.Drawing.Size(638, 491)
        Me.gbxDados.TabIndex = 0
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados Gerais"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(337, 292)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 16)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Dias p/ Cancelamento:"
        'txtDiasCancelamento
        Me.txtDiasCancelamento.Location = New System.Drawing.Point(463, 289)
        Me.txtDiasCancelamento.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiasCancelamento.Name = "txtDiasCancelamento"
        Me.txtDiasCancelamento.Size = New System.Drawing.Size(169, 20)
        Me.txtDiasCancelamento.TabIndex = 45
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 350)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 16)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Tipo Produtos:"
        'txtTipoProduto
        Me.txtTipoProduto.Location = New System.Drawing.Point(119, 347)
        Me.txtTipoProduto.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtTipoProduto.Name = "txtTipoProduto"
        Me.txtTipoProduto.Size = New System.Drawing.Size(187, 20)
        Me.txtTipoProduto.TabIndex = 23
        'cbxMaster
        Me.cbxMaster.BackColor = System.Drawing.SystemColors.Window
        Me.cbxMaster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxMaster.FormattingEnabled = True
        Me.cbxMaster.Location = New System.Drawing.Point(119, 315)
        Me.cbxMaster.Name = "cbxMaster"
        Me.cbxMaster.Size = New System.Drawing.Size(187, 24)
        Me.cbxMaster.TabIndex = 21
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 321)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 16)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "Master:"
        'cbxGrupo
        Me.cbxGrupo.BackColor = System.Drawing.SystemColors.Window
        Me.cbxGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxGrupo.FormattingEnabled = True
        Me.cbxGrupo.Location = New System.Drawing.Point(463, 316)
        Me.cbxGrupo.Name = "cbxGrupo"
        Me.cbxGrupo.Size = New System.Drawing.Size(169, 24)
        Me.cbxGrupo.TabIndex = 47
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(337, 320)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 16)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "Grupo:"
        'lblStatus
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(460, 28)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(39, 16)
        Me.lblStatus.TabIndex = 27
        Me.lblStatus.Text = "Status"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(337, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 16)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Status:"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(11, 260)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 16)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Responsável:"
        'txtResponsavel
        Me.txtResponsavel.Location = New System.Drawing.Point(119, 257)
        Me.txtResponsavel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtResponsavel.Name = "txtResponsavel"
        Me.txtResponsavel.Size = New System.Drawing.Size(187, 20)
        Me.txtResponsavel.TabIndex = 17
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(11, 290)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 16)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Email:"
        'txtEmail
        Me.txtEmail.Location = New System.Drawing.Point(119, 287)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(187, 20)
        Me.txtEmail.TabIndex = 19
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 397)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 16)
        Me.Label13.TabIndex = 51
        Me.Label13.Text = "Observação:"
        'txtObservacao
        Me.txtObservacao.Location = New System.Drawing.Point(6, 416)
        Me.txtObservacao.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacao.Size = New System.Drawing.Size(618, 66)
        Me.txtObservacao.TabIndex = 52
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(337, 262)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 16)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Dias p/ Troca:"
        'txtDiasTroca
        Me.txtDiasTroca.Location = New System.Drawing.Point(463, 259)
        Me.txtDiasTroca.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiasTroca.Name = "txtDiasTroca"
        Me.txtDiasTroca.Size = New System.Drawing.Size(169, 20)
        Me.txtDiasTroca.TabIndex = 43
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(337, 232)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 16)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Dias p/ Devolução:"
        'txtDiasDevolucao
        Me.txtDiasDevolucao.Location = New System.Drawing.Point(463, 229)
        Me.txtDiasDevolucao.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiasDevolucao.Name = "txtDiasDevolucao"
        Me.txtDiasDevolucao.Size = New System.Drawing.Size(169, 20)
        Me.txtDiasDevolucao.TabIndex = 41
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(337, 202)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 16)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Dia de Fechamento:"
        'txtDiaFechamento
        Me.txtDiaFechamento.Location = New System.Drawing.Point(463, 199)
        Me.txtDiaFechamento.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiaFechamento.Name = "txtDiaFechamento"
        Me.txtDiaFechamento.Size = New System.Drawing.Size(169, 20)
        Me.txtDiaFechamento.TabIndex = 39
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(337, 138)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 16)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Prazo Pagamento Roy:"
        'txtPrazoPagamento
        Me.txtPrazoPagamento.Location = New System.Drawing.Point(463, 135)
        Me.txtPrazoPagamento.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtPrazoPagamento.Name = "txtPrazoPagamento"
        Me.txtPrazoPagamento.Size = New System.Drawing.Size(169, 20)
        Me.txtPrazoPagamento.TabIndex = 35
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 230)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Royalties (%):"
        'txtRoyalties
        Me.txtRoyalties.Location = New System.Drawing.Point(119, 227)
        Me.txtRoyalties.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtRoyalties.Name = "txtRoyalties"
        Me.txtRoyalties.Size = New System.Drawing.Size(187, 20)
        Me.txtRoyalties.TabIndex = 15
        'txtValidadeContrato
        Me.txtValidadeContrato.CustomFormat = """"""
        Me.txtValidadeContrato.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtValidadeContrato.Location = New System.Drawing.Point(119, 198)
        Me.txtValidadeContrato.Name = "txtValidadeContrato"
        Me.txtValidadeContrato.Size = New System.Drawing.Size(187, 20)
        Me.txtValidadeContrato.TabIndex = 13
        'lblId
        Me.lblId.AutoSize = True
        Me.lblId.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblId.Location = New System.Drawing.Point(116, 28)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(17, 16)
        Me.lblId.TabIndex = 1
        Me.lblId.Text = "Id"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Id:"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Nome:"
        'txtNome
        Me.txtNome.Location = New System.Drawing.Point(119, 106)
        Me.txtNome.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(187, 20)
        Me.txtNome.TabIndex = 7
        'chkAtivo
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Location = New System.Drawing.Point(463, 45)
        Me.chkAtivo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(52, 20)
        Me.chkAtivo.TabIndex = 28
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.UseVisualStyleBackColor = True
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Cnpj:"
        'txtCnpj
        Me.txtCnpj.Location = New System.Drawing.Point(119, 46)
        Me.txtCnpj.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.Size = New System.Drawing.Size(187, 20)
        Me.txtCnpj.TabIndex = 3
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 202)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Validade Contrato:"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Núm. Contrato:"
        'txtNumContrato
        Me.txtNumContrato.Location = New System.Drawing.Point(119, 136)
        Me.txtNumContrato.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtNumContrato.Name = "txtNumContrato"
        Me.txtNumContrato.Size = New System.Drawing.Size(187, 20)
        Me.txtNumContrato.TabIndex = 9
        'gbxDescontos
        Me.gbxDescontos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDescontos.Location = New System.Drawing.Point(650, 69)
        Me.gbxDescontos.Name = "gbxDescontos"
        Me.gbxDescontos.Size = New System.Drawing.Size(385, 50)
        Me.gbxDescontos.TabIndex = 2
        Me.gbxDescontos.TabStop = False
        Me.gbxDescontos.Text = "Considerar Descontos nos Royalties"
        'chkICMS
        Me.chkICMS.AutoSize = True
        Me.chkICMS.Location = New System.Drawing.Point(6, 19)
        Me.chkICMS.Name = "chkICMS"
        Me.chkICMS.Size = New System.Drawing.Size(50, 20)
        Me.chkICMS.TabIndex = 0
        Me.chkICMS.Text = "ICMS"
        Me.chkICMS.UseVisualStyleBackColor = True
        'chkPis
        Me.chkPis.AutoSize = True
        Me.chkPis.Location = New System.Drawing.Point(62, 19)
        Me.chkPis.Name = "chkPis"
        Me.chkPis.Size = New System.Drawing.Size(41, 20)
        Me.chkPis.TabIndex = 1
        Me.chkPis.Text = "PIS"
        Me.chkPis.UseVisualStyleBackColor = True
        'chkCofins
        Me.chkCofins.AutoSize = True
        Me.chkCofins.Location = New System.Drawing.Point(109, 19)
        Me.chkCofins.Name = "chkCofins"
        Me.chkCofins.Size = New System.Drawing.Size(63, 20)
        Me.chkCofins.TabIndex = 2
        Me.chkCofins.Text = "COFINS"
        Me.chkCofins.UseVisualStyleBackColor = True
        'gbxCobrancas
        Me.gbxCobrancas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxCobrancas.Location = New System.Drawing.Point(650, 7)
        Me.gbxCobrancas.Name = "gbxCobrancas"
        Me.gbxCobrancas.Size = New System.Drawing.Size(385, 56)
        Me.gbxCobrancas.TabIndex = 1
        Me.gbxCobrancas.TabStop = False
        Me.gbxCobrancas.Text = "Considerar Cobrança nos Royalties"
        'chkST
        Me.chkST.AutoSize = True
        Me.chkST.Location = New System.Drawing.Point(73, 24)
        Me.chkST.Name = "chkST"
        Me.chkST.Size = New System.Drawing.Size(37, 20)
        Me.chkST.TabIndex = 1
        Me.chkST.Text = "ST"
        Me.chkST.UseVisualStyleBackColor = True
        'chkIPI
        Me.chkIPI.AutoSize = True
        Me.chkIPI.Location = New System.Drawing.Point(6, 24)
        Me.chkIPI.Name = "chkIPI"
        Me.chkIPI.Size = New System.Drawing.Size(40, 20)
        Me.chkIPI.TabIndex = 0
        Me.chkIPI.Text = "IPI"
        Me.chkIPI.UseVisualStyleBackColor = True
        'TabPage2
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1041, 480)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Informações Adicionais"
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(488, 205)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(408, 16)
        Me.Label29.TabIndex = 10
        Me.Label29.Text = "Qual o endereço de correspondência? Quais e-mails devem constar em contrato?"
        'txtDadosCorrespondencia
        Me.txtDadosCorrespondencia.Location = New System.Drawing.Point(491, 226)
        Me.txtDadosCorrespondencia.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDadosCorrespondencia.Multiline = True
        Me.txtDadosCorrespondencia.Name = "txtDadosCorrespondencia"
        Me.txtDadosCorrespondencia.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDadosCorrespondencia.Size = New System.Drawing.Size(450, 64)
        Me.txtDadosCorrespondencia.TabIndex = 11
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(7, 205)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(366, 16)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "Qual a verba de atleta e qual a forma que essa verba será administrada?"
        'txtVerbaAtleta
        Me.txtVerbaAtleta.Location = New System.Drawing.Point(10, 226)
        Me.txtVerbaAtleta.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtVerbaAtleta.Multiline = True
        Me.txtVerbaAtleta.Name = "txtVerbaAtleta"
        Me.txtVerbaAtleta.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtVerbaAtleta.Size = New System.Drawing.Size(450, 64)
        Me.txtVerbaAtleta.TabIndex = 9
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(488, 115)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(201, 16)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "Qual mercado irá receber os produtos?"
        'txtMercado
        Me.txtMercado.Location = New System.Drawing.Point(491, 136)
        Me.txtMercado.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtMercado.Multiline = True
        Me.txtMercado.Name = "txtMercado"
        Me.txtMercado.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMercado.Size = New System.Drawing.Size(450, 64)
        Me.txtMercado.TabIndex = 7
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(7, 115)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(171, 16)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Terá exclusividade nos produtos?"
        'txtExclusividadeProduto
        Me.txtExclusividadeProduto.Location = New System.Drawing.Point(10, 136)
        Me.txtExclusividadeProduto.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtExclusividadeProduto.Multiline = True
        Me.txtExclusividadeProduto.Name = "txtExclusividadeProduto"
        Me.txtExclusividadeProduto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtExclusividadeProduto.Size = New System.Drawing.Size(450, 64)
        Me.txtExclusividadeProduto.TabIndex = 5
        'Label26
        Me.Label26.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(488, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(453, 34)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Qual o percentual de royalties mercado doméstico e mercado externo (indicar ainda " &
    "que não atue em todos os mercados)? Bruto? Líquido? O que desconta?"
        'txtMercadoRoyalties
        Me.txtMercadoRoyalties.Location = New System.Drawing.Point(491, 46)
        Me.txtMercadoRoyalties.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtMercadoRoyalties.Multiline = True
        Me.txtMercadoRoyalties.Name = "txtMercadoRoyalties"
        Me.txtMercadoRoyalties.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMercadoRoyalties.Size = New System.Drawing.Size(450, 64)
        Me.txtMercadoRoyalties.TabIndex = 3
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(7, 25)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(328, 16)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Qual o valor da taxa de adesão e quais condições de pagamento?"
        'txtTaxaAdesao
        Me.txtTaxaAdesao.Location = New System.Drawing.Point(10, 46)
        Me.txtTaxaAdesao.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtTaxaAdesao.Multiline = True
        Me.txtTaxaAdesao.Name = "txtTaxaAdesao"
        Me.txtTaxaAdesao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTaxaAdesao.Size = New System.Drawing.Size(450, 64)
        Me.txtTaxaAdesao.TabIndex = 1
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(7, 327)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(158, 16)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Informações Complementares:"
        'txtInfoComplementar
        Me.txtInfoComplementar.Location = New System.Drawing.Point(10, 346)
        Me.txtInfoComplementar.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtInfoComplementar.Multiline = True
        Me.txtInfoComplementar.Name = "txtInfoComplementar"
        Me.txtInfoComplementar.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfoComplementar.Size = New System.Drawing.Size(450, 81)
        Me.txtInfoComplementar.TabIndex = 15
        'TabPage3
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1041, 480)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Documentos"
        'btnImprimir
        Me.btnImprimir.Text = "PDF"
        Me.btnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImprimir.Location = New System.Drawing.Point(1025, 540)
        Me.btnImprimir.Margin = New System.Windows.Forms.Padding(0)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(39, 31)
        Me.btnImprimir.TabIndex = 8
        Me.btnImprimir.UseVisualStyleBackColor = True
        'chkFrete
        Me.chkFrete.AutoSize = True
        Me.chkFrete.Location = New System.Drawing.Point(131, 24)
        Me.chkFrete.Name = "chkFrete"
        Me.chkFrete.Size = New System.Drawing.Size(54, 20)
        Me.chkFrete.TabIndex = 2
        Me.chkFrete.Text = "Frete"
        Me.chkFrete.UseVisualStyleBackColor = True
        'chkSuframa
        Me.chkSuframa.AutoSize = True
        Me.chkSuframa.Location = New System.Drawing.Point(263, 19)
        Me.chkSuframa.Name = "chkSuframa"
        Me.chkSuframa.Size = New System.Drawing.Size(70, 20)
        Me.chkSuframa.TabIndex = 4
        Me.chkSuframa.Text = "SUFRAMA"
        Me.chkSuframa.UseVisualStyleBackColor = True
        'chkDesconto
        Me.chkDesconto.AutoSize = True
        Me.chkDesconto.Location = New System.Drawing.Point(178, 19)
        Me.chkDesconto.Name = "chkDesconto"
        Me.chkDesconto.Size = New System.Drawing.Size(79, 20)
        Me.chkDesconto.TabIndex = 3
        Me.chkDesconto.Text = "DESCONTO"
        Me.chkDesconto.UseVisualStyleBackColor = True
        'chkCobraBrinde
        Me.chkCobraBrinde.AutoSize = True
        Me.chkCobraBrinde.Location = New System.Drawing.Point(557, 78)
        Me.chkCobraBrinde.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkCobraBrinde.Name = "chkCobraBrinde"
        Me.chkCobraBrinde.Size = New System.Drawing.Size(61, 20)
        Me.chkCobraBrinde.TabIndex = 31
        Me.chkCobraBrinde.Text = "Cobrar"
        Me.chkCobraBrinde.UseVisualStyleBackColor = True
        'chkControlaBrinde
        Me.chkControlaBrinde.AutoSize = True
        Me.chkControlaBrinde.Location = New System.Drawing.Point(463, 78)
        Me.chkControlaBrinde.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkControlaBrinde.Name = "chkControlaBrinde"
        Me.chkControlaBrinde.Size = New System.Drawing.Size(74, 20)
        Me.chkControlaBrinde.TabIndex = 30
        Me.chkControlaBrinde.Text = "Controlar"
        Me.chkControlaBrinde.UseVisualStyleBackColor = True
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(337, 80)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(107, 16)
        Me.Label33.TabIndex = 29
        Me.Label33.Text = "Brinde/Bonificação:"
        'dtgDocumentos
        Me.dtgDocumentos.BackgroundColor = System.Drawing.Color.White
        Me.dtgDocumentos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDocumentos.Location = New System.Drawing.Point(6, 6)
        Me.dtgDocumentos.Name = "dtgDocumentos"
        Me.dtgDocumentos.RowHeadersVisible = False
        Me.dtgDocumentos.Size = New System.Drawing.Size(452, 423)
        Me.dtgDocumentos.TabIndex = 0
        'documento
        Me.documento.HeaderText = "Documento"
        Me.documento.Name = "documento"
        Me.documento.ReadOnly = True
        Me.documento.Width = 358
        'adicionar
        Me.adicionar.HeaderText = "+"
        Me.adicionar.DefaultCellStyle.NullValue = Nothing
        Me.adicionar.Name = "adicionar"
        Me.adicionar.ReadOnly = True
        Me.adicionar.Width = 30
        'remover
        Me.remover.HeaderText = "-"
        Me.remover.DefaultCellStyle.NullValue = Nothing
        Me.remover.Name = "remover"
        Me.remover.ReadOnly = True
        Me.remover.Width = 30
        'anexo
        Me.anexo.HeaderText = "Ver"
        Me.anexo.DefaultCellStyle.NullValue = Nothing
        Me.anexo.Name = "anexo"
        Me.anexo.ReadOnly = True
        Me.anexo.Width = 30
        'chkBloqueado
        Me.chkBloqueado.AutoSize = True
        Me.chkBloqueado.Location = New System.Drawing.Point(537, 45)
        Me.chkBloqueado.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkBloqueado.Name = "chkBloqueado"
        Me.chkBloqueado.Size = New System.Drawing.Size(81, 20)
        Me.chkBloqueado.Text = "Bloqueado"
        Me.chkBloqueado.UseVisualStyleBackColor = True
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(337, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 16)
        Me.Label12.Text = "Verba Publicidade:"
        'txtVerbaPublicidade
        Me.txtVerbaPublicidade.Location = New System.Drawing.Point(463, 165)
        Me.txtVerbaPublicidade.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtVerbaPublicidade.Name = "txtVerbaPublicidade"
        Me.txtVerbaPublicidade.Size = New System.Drawing.Size(169, 20)
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(488, 327)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(304, 16)
        Me.Label31.Text = "Qual a verba de pirataria e como ela será administrada?"
        'txtVerbaPirataria
        Me.txtVerbaPirataria.Location = New System.Drawing.Point(491, 346)
        Me.txtVerbaPirataria.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtVerbaPirataria.Multiline = True
        Me.txtVerbaPirataria.Name = "txtVerbaPirataria"
        Me.txtVerbaPirataria.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtVerbaPirataria.Size = New System.Drawing.Size(450, 81)
        'pdfPreview
        Me.pdfPreview.Location = New System.Drawing.Point(464, 6)
        Me.pdfPreview.Name = "pdfPreview"
        Me.pdfPreview.Size = New System.Drawing.Size(571, 423)
        Me.pdfPreview.Visible = False
        'btnExcluir
        Me.btnExcluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcluir.Location = New System.Drawing.Point(716, 540)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(150, 31)
        Me.btnExcluir.Text = "Excluir"
        Me.btnExcluir.UseVisualStyleBackColor = True
        'btnFinalizarContrato
        Me.btnFinalizarContrato.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFinalizarContrato.Location = New System.Drawing.Point(560, 540)
        Me.btnFinalizarContrato.Name = "btnFinalizarContrato"
        Me.btnFinalizarContrato.Size = New System.Drawing.Size(150, 31)
        Me.btnFinalizarContrato.Text = "Finalizar Contrato"
        Me.btnFinalizarContrato.UseVisualStyleBackColor = True
        'btnInformarJuridico
        Me.btnInformarJuridico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInformarJuridico.Location = New System.Drawing.Point(560, 540)
        Me.btnInformarJuridico.Name = "btnInformarJuridico"
        Me.btnInformarJuridico.Size = New System.Drawing.Size(150, 31)
        Me.btnInformarJuridico.Text = "Informar Jurídico"
        Me.btnInformarJuridico.UseVisualStyleBackColor = True
        'frmCadastrarLicenciadoTemp
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1073, 590)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.btnInformarJuridico)
        Me.Controls.Add(Me.btnFinalizarContrato)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarLicenciadoTemp"
        Me.Text = "Cadastrar Licenciado em Aprovação"
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.gbxDescontos.ResumeLayout(False)
        Me.gbxDescontos.PerformLayout()
        Me.gbxCobrancas.ResumeLayout(False)
        Me.gbxCobrancas.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dtgDocumentos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
