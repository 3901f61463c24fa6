Partial Class frmCadastrarLicenciado
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarLicenciado))
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtInscricaoEstadual = New System.Windows.Forms.TextBox()
        Me.dtpInicioContrato = New System.Windows.Forms.DateTimePicker()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtPrazoPagamentoMkt = New System.Windows.Forms.TextBox()
        Me.chkGrandeMercado = New System.Windows.Forms.CheckBox()
        Me.chkCobraBrinde = New System.Windows.Forms.CheckBox()
        Me.chkControlaBrinde = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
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
        Me.gbxCobrancas = New System.Windows.Forms.GroupBox()
        Me.chkFrete = New System.Windows.Forms.CheckBox()
        Me.chkST = New System.Windows.Forms.CheckBox()
        Me.chkIPI = New System.Windows.Forms.CheckBox()
        Me.chkCofins = New System.Windows.Forms.CheckBox()
        Me.chkPis = New System.Windows.Forms.CheckBox()
        Me.chkICMS = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbxRevisao = New System.Windows.Forms.ComboBox()
        Me.gbxDescontos = New System.Windows.Forms.GroupBox()
        Me.chkSubtraiST = New System.Windows.Forms.CheckBox()
        Me.chkSuframa = New System.Windows.Forms.CheckBox()
        Me.chkDesconto = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtFaturamento = New System.Windows.Forms.TextBox()
        Me.txtMetaFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtMetaInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtMarketingCpf = New System.Windows.Forms.TextBox()
        Me.dtpCpfMktFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.dtpCpfMktInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtRoyaltiesCpf = New System.Windows.Forms.TextBox()
        Me.txtDataCpfFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtDataCpfInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.btnFilial = New System.Windows.Forms.Button()
        Me.btnMulti = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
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
        Me.dtgDocumentos = New System.Windows.Forms.DataGridView()
        Me.documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.adicionar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.remover = New System.Windows.Forms.DataGridViewImageColumn()
        Me.anexo = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkSubtraiSTMkt = New System.Windows.Forms.CheckBox()
        Me.chkSuframaMkt = New System.Windows.Forms.CheckBox()
        Me.chkDescontoMkt = New System.Windows.Forms.CheckBox()
        Me.chkICMSMkt = New System.Windows.Forms.CheckBox()
        Me.chkPISMkt = New System.Windows.Forms.CheckBox()
        Me.chkCofinsMkt = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkFreteMkt = New System.Windows.Forms.CheckBox()
        Me.chkSTMkt = New System.Windows.Forms.CheckBox()
        Me.chkIPIMkt = New System.Windows.Forms.CheckBox()
        Me.gbxPirataria = New System.Windows.Forms.GroupBox()
        Me.txtPercPirataria = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtValorPirataria = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.dtpFinalPirataria = New System.Windows.Forms.DateTimePicker()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.dtpInicialPirataria = New System.Windows.Forms.DateTimePicker()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.rbtVariavelPirataria = New System.Windows.Forms.RadioButton()
        Me.rbtFixaPirataria = New System.Windows.Forms.RadioButton()
        Me.gbxMarketing = New System.Windows.Forms.GroupBox()
        Me.txtValorMarketing = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.rbtVariavalMarketing = New System.Windows.Forms.RadioButton()
        Me.rbtFixaMarketing = New System.Windows.Forms.RadioButton()
        Me.dtpFinalMarketing = New System.Windows.Forms.DateTimePicker()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.dtpInicialMarketing = New System.Windows.Forms.DateTimePicker()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtPercMarketing = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkEmiteNota = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtPercTrade = New System.Windows.Forms.TextBox()
        Me.txtPercFranquia = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtPercMidia = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtPercInstitucional = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtNomeReduzido = New System.Windows.Forms.TextBox()
        Me.cbxLiberacaoExportacao = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtDiasFaturamento = New System.Windows.Forms.TextBox()
        Me.gbxDados.SuspendLayout()
        Me.gbxCobrancas.SuspendLayout()
        Me.gbxDescontos.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.dtgDocumentos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbxPirataria.SuspendLayout()
        Me.gbxMarketing.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxDados
        '
        Me.gbxDados.Controls.Add(Me.Label54)
        Me.gbxDados.Controls.Add(Me.txtDiasFaturamento)
        Me.gbxDados.Controls.Add(Me.cbxLiberacaoExportacao)
        Me.gbxDados.Controls.Add(Me.Label53)
        Me.gbxDados.Controls.Add(Me.Label52)
        Me.gbxDados.Controls.Add(Me.txtNomeReduzido)
        Me.gbxDados.Controls.Add(Me.Label51)
        Me.gbxDados.Controls.Add(Me.txtInscricaoEstadual)
        Me.gbxDados.Controls.Add(Me.dtpInicioContrato)
        Me.gbxDados.Controls.Add(Me.Label50)
        Me.gbxDados.Controls.Add(Me.Label49)
        Me.gbxDados.Controls.Add(Me.txtPrazoPagamentoMkt)
        Me.gbxDados.Controls.Add(Me.chkGrandeMercado)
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
        Me.gbxDados.Location = New System.Drawing.Point(6, 7)
        Me.gbxDados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxDados.Size = New System.Drawing.Size(638, 491)
        Me.gbxDados.TabIndex = 0
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados Gerais"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(337, 109)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(103, 16)
        Me.Label51.TabIndex = 32
        Me.Label51.Text = "Inscrição Estadual:"
        '
        'txtInscricaoEstadual
        '
        Me.txtInscricaoEstadual.Location = New System.Drawing.Point(463, 106)
        Me.txtInscricaoEstadual.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtInscricaoEstadual.Name = "txtInscricaoEstadual"
        Me.txtInscricaoEstadual.Size = New System.Drawing.Size(169, 20)
        Me.txtInscricaoEstadual.TabIndex = 33
        '
        'dtpInicioContrato
        '
        Me.dtpInicioContrato.CustomFormat = """"""
        Me.dtpInicioContrato.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicioContrato.Location = New System.Drawing.Point(119, 166)
        Me.dtpInicioContrato.Name = "dtpInicioContrato"
        Me.dtpInicioContrato.Size = New System.Drawing.Size(187, 20)
        Me.dtpInicioContrato.TabIndex = 11
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(11, 170)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(88, 16)
        Me.Label50.TabIndex = 10
        Me.Label50.Text = "Início Contrato:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(337, 168)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(118, 16)
        Me.Label49.TabIndex = 36
        Me.Label49.Text = "Prazo Pagamento Mkt:"
        '
        'txtPrazoPagamentoMkt
        '
        Me.txtPrazoPagamentoMkt.Location = New System.Drawing.Point(463, 165)
        Me.txtPrazoPagamentoMkt.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtPrazoPagamentoMkt.Name = "txtPrazoPagamentoMkt"
        Me.txtPrazoPagamentoMkt.Size = New System.Drawing.Size(169, 20)
        Me.txtPrazoPagamentoMkt.TabIndex = 37
        '
        'chkGrandeMercado
        '
        Me.chkGrandeMercado.AutoSize = True
        Me.chkGrandeMercado.Location = New System.Drawing.Point(461, 386)
        Me.chkGrandeMercado.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkGrandeMercado.Name = "chkGrandeMercado"
        Me.chkGrandeMercado.Size = New System.Drawing.Size(171, 20)
        Me.chkGrandeMercado.TabIndex = 50
        Me.chkGrandeMercado.Text = "Exclusivo p/ grande mercado"
        Me.chkGrandeMercado.UseVisualStyleBackColor = True
        '
        'chkCobraBrinde
        '
        Me.chkCobraBrinde.AutoSize = True
        Me.chkCobraBrinde.Location = New System.Drawing.Point(557, 78)
        Me.chkCobraBrinde.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkCobraBrinde.Name = "chkCobraBrinde"
        Me.chkCobraBrinde.Size = New System.Drawing.Size(61, 20)
        Me.chkCobraBrinde.TabIndex = 31
        Me.chkCobraBrinde.Text = "Cobrar"
        Me.chkCobraBrinde.UseVisualStyleBackColor = True
        '
        'chkControlaBrinde
        '
        Me.chkControlaBrinde.AutoSize = True
        Me.chkControlaBrinde.Location = New System.Drawing.Point(463, 78)
        Me.chkControlaBrinde.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkControlaBrinde.Name = "chkControlaBrinde"
        Me.chkControlaBrinde.Size = New System.Drawing.Size(74, 20)
        Me.chkControlaBrinde.TabIndex = 30
        Me.chkControlaBrinde.Text = "Controlar"
        Me.chkControlaBrinde.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(337, 80)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(107, 16)
        Me.Label33.TabIndex = 29
        Me.Label33.Text = "Brinde/Bonificação:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(337, 292)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 16)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Dias p/ Cancelamento:"
        '
        'txtDiasCancelamento
        '
        Me.txtDiasCancelamento.Location = New System.Drawing.Point(463, 289)
        Me.txtDiasCancelamento.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiasCancelamento.Name = "txtDiasCancelamento"
        Me.txtDiasCancelamento.Size = New System.Drawing.Size(169, 20)
        Me.txtDiasCancelamento.TabIndex = 45
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 350)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 16)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Tipo Produtos:"
        '
        'txtTipoProduto
        '
        Me.txtTipoProduto.Location = New System.Drawing.Point(119, 347)
        Me.txtTipoProduto.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtTipoProduto.Name = "txtTipoProduto"
        Me.txtTipoProduto.Size = New System.Drawing.Size(187, 20)
        Me.txtTipoProduto.TabIndex = 23
        '
        'cbxMaster
        '
        Me.cbxMaster.BackColor = System.Drawing.SystemColors.Window
        Me.cbxMaster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxMaster.FormattingEnabled = True
        Me.cbxMaster.Location = New System.Drawing.Point(119, 315)
        Me.cbxMaster.Name = "cbxMaster"
        Me.cbxMaster.Size = New System.Drawing.Size(187, 24)
        Me.cbxMaster.TabIndex = 21
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 321)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 16)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "Master:"
        '
        'cbxGrupo
        '
        Me.cbxGrupo.BackColor = System.Drawing.SystemColors.Window
        Me.cbxGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxGrupo.FormattingEnabled = True
        Me.cbxGrupo.Location = New System.Drawing.Point(463, 316)
        Me.cbxGrupo.Name = "cbxGrupo"
        Me.cbxGrupo.Size = New System.Drawing.Size(169, 24)
        Me.cbxGrupo.TabIndex = 47
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(337, 320)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 16)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "Grupo:"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(460, 28)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(39, 16)
        Me.lblStatus.TabIndex = 27
        Me.lblStatus.Text = "Status"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(337, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 16)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Status:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(11, 260)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 16)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Responsável:"
        '
        'txtResponsavel
        '
        Me.txtResponsavel.Location = New System.Drawing.Point(119, 257)
        Me.txtResponsavel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtResponsavel.Name = "txtResponsavel"
        Me.txtResponsavel.Size = New System.Drawing.Size(187, 20)
        Me.txtResponsavel.TabIndex = 17
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(11, 290)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 16)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Email:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(119, 287)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(187, 20)
        Me.txtEmail.TabIndex = 19
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 397)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 16)
        Me.Label13.TabIndex = 51
        Me.Label13.Text = "Observação:"
        '
        'txtObservacao
        '
        Me.txtObservacao.Location = New System.Drawing.Point(6, 416)
        Me.txtObservacao.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacao.Size = New System.Drawing.Size(618, 66)
        Me.txtObservacao.TabIndex = 52
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(337, 262)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 16)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Dias p/ Troca:"
        '
        'txtDiasTroca
        '
        Me.txtDiasTroca.Location = New System.Drawing.Point(463, 259)
        Me.txtDiasTroca.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiasTroca.Name = "txtDiasTroca"
        Me.txtDiasTroca.Size = New System.Drawing.Size(169, 20)
        Me.txtDiasTroca.TabIndex = 43
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(337, 232)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 16)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Dias p/ Devolução:"
        '
        'txtDiasDevolucao
        '
        Me.txtDiasDevolucao.Location = New System.Drawing.Point(463, 229)
        Me.txtDiasDevolucao.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiasDevolucao.Name = "txtDiasDevolucao"
        Me.txtDiasDevolucao.Size = New System.Drawing.Size(169, 20)
        Me.txtDiasDevolucao.TabIndex = 41
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(337, 202)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 16)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Dia de Fechamento:"
        '
        'txtDiaFechamento
        '
        Me.txtDiaFechamento.Location = New System.Drawing.Point(463, 199)
        Me.txtDiaFechamento.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiaFechamento.Name = "txtDiaFechamento"
        Me.txtDiaFechamento.Size = New System.Drawing.Size(169, 20)
        Me.txtDiaFechamento.TabIndex = 39
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(337, 138)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 16)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Prazo Pagamento Roy:"
        '
        'txtPrazoPagamento
        '
        Me.txtPrazoPagamento.Location = New System.Drawing.Point(463, 135)
        Me.txtPrazoPagamento.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtPrazoPagamento.Name = "txtPrazoPagamento"
        Me.txtPrazoPagamento.Size = New System.Drawing.Size(169, 20)
        Me.txtPrazoPagamento.TabIndex = 35
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 230)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Royalties (%):"
        '
        'txtRoyalties
        '
        Me.txtRoyalties.Location = New System.Drawing.Point(119, 227)
        Me.txtRoyalties.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtRoyalties.Name = "txtRoyalties"
        Me.txtRoyalties.Size = New System.Drawing.Size(187, 20)
        Me.txtRoyalties.TabIndex = 15
        '
        'txtValidadeContrato
        '
        Me.txtValidadeContrato.CustomFormat = """"""
        Me.txtValidadeContrato.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtValidadeContrato.Location = New System.Drawing.Point(119, 198)
        Me.txtValidadeContrato.Name = "txtValidadeContrato"
        Me.txtValidadeContrato.Size = New System.Drawing.Size(187, 20)
        Me.txtValidadeContrato.TabIndex = 13
        '
        'lblId
        '
        Me.lblId.AutoSize = True
        Me.lblId.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblId.Location = New System.Drawing.Point(116, 28)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(17, 16)
        Me.lblId.TabIndex = 1
        Me.lblId.Text = "Id"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Id:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Nome:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(119, 106)
        Me.txtNome.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(187, 20)
        Me.txtNome.TabIndex = 7
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Location = New System.Drawing.Point(463, 45)
        Me.chkAtivo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(52, 20)
        Me.chkAtivo.TabIndex = 28
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Cnpj:"
        '
        'txtCnpj
        '
        Me.txtCnpj.Location = New System.Drawing.Point(119, 46)
        Me.txtCnpj.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.Size = New System.Drawing.Size(187, 20)
        Me.txtCnpj.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 202)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Validade Contrato:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Núm. Contrato:"
        '
        'txtNumContrato
        '
        Me.txtNumContrato.Location = New System.Drawing.Point(119, 136)
        Me.txtNumContrato.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtNumContrato.Name = "txtNumContrato"
        Me.txtNumContrato.Size = New System.Drawing.Size(187, 20)
        Me.txtNumContrato.TabIndex = 9
        '
        'gbxCobrancas
        '
        Me.gbxCobrancas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxCobrancas.Controls.Add(Me.chkFrete)
        Me.gbxCobrancas.Controls.Add(Me.chkST)
        Me.gbxCobrancas.Controls.Add(Me.chkIPI)
        Me.gbxCobrancas.Location = New System.Drawing.Point(650, 7)
        Me.gbxCobrancas.Name = "gbxCobrancas"
        Me.gbxCobrancas.Size = New System.Drawing.Size(385, 56)
        Me.gbxCobrancas.TabIndex = 1
        Me.gbxCobrancas.TabStop = False
        Me.gbxCobrancas.Text = "Considerar Cobrança nos Royalties"
        '
        'chkFrete
        '
        Me.chkFrete.AutoSize = True
        Me.chkFrete.Location = New System.Drawing.Point(131, 24)
        Me.chkFrete.Name = "chkFrete"
        Me.chkFrete.Size = New System.Drawing.Size(54, 20)
        Me.chkFrete.TabIndex = 2
        Me.chkFrete.Text = "Frete"
        Me.chkFrete.UseVisualStyleBackColor = True
        '
        'chkST
        '
        Me.chkST.AutoSize = True
        Me.chkST.Location = New System.Drawing.Point(73, 24)
        Me.chkST.Name = "chkST"
        Me.chkST.Size = New System.Drawing.Size(37, 20)
        Me.chkST.TabIndex = 1
        Me.chkST.Text = "ST"
        Me.chkST.UseVisualStyleBackColor = True
        '
        'chkIPI
        '
        Me.chkIPI.AutoSize = True
        Me.chkIPI.Location = New System.Drawing.Point(6, 24)
        Me.chkIPI.Name = "chkIPI"
        Me.chkIPI.Size = New System.Drawing.Size(40, 20)
        Me.chkIPI.TabIndex = 0
        Me.chkIPI.Text = "IPI"
        Me.chkIPI.UseVisualStyleBackColor = True
        '
        'chkCofins
        '
        Me.chkCofins.AutoSize = True
        Me.chkCofins.Location = New System.Drawing.Point(109, 19)
        Me.chkCofins.Name = "chkCofins"
        Me.chkCofins.Size = New System.Drawing.Size(63, 20)
        Me.chkCofins.TabIndex = 2
        Me.chkCofins.Text = "COFINS"
        Me.chkCofins.UseVisualStyleBackColor = True
        '
        'chkPis
        '
        Me.chkPis.AutoSize = True
        Me.chkPis.Location = New System.Drawing.Point(62, 19)
        Me.chkPis.Name = "chkPis"
        Me.chkPis.Size = New System.Drawing.Size(41, 20)
        Me.chkPis.TabIndex = 1
        Me.chkPis.Text = "PIS"
        Me.chkPis.UseVisualStyleBackColor = True
        '
        'chkICMS
        '
        Me.chkICMS.AutoSize = True
        Me.chkICMS.Location = New System.Drawing.Point(6, 19)
        Me.chkICMS.Name = "chkICMS"
        Me.chkICMS.Size = New System.Drawing.Size(50, 20)
        Me.chkICMS.TabIndex = 0
        Me.chkICMS.Text = "ICMS"
        Me.chkICMS.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(22, 543)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Revisão:"
        '
        'cbxRevisao
        '
        Me.cbxRevisao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRevisao.FormattingEnabled = True
        Me.cbxRevisao.Location = New System.Drawing.Point(78, 540)
        Me.cbxRevisao.Name = "cbxRevisao"
        Me.cbxRevisao.Size = New System.Drawing.Size(56, 24)
        Me.cbxRevisao.TabIndex = 1
        '
        'gbxDescontos
        '
        Me.gbxDescontos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDescontos.Controls.Add(Me.chkSubtraiST)
        Me.gbxDescontos.Controls.Add(Me.chkSuframa)
        Me.gbxDescontos.Controls.Add(Me.chkDesconto)
        Me.gbxDescontos.Controls.Add(Me.chkICMS)
        Me.gbxDescontos.Controls.Add(Me.chkPis)
        Me.gbxDescontos.Controls.Add(Me.chkCofins)
        Me.gbxDescontos.Location = New System.Drawing.Point(650, 69)
        Me.gbxDescontos.Name = "gbxDescontos"
        Me.gbxDescontos.Size = New System.Drawing.Size(385, 50)
        Me.gbxDescontos.TabIndex = 2
        Me.gbxDescontos.TabStop = False
        Me.gbxDescontos.Text = "Considerar Descontos nos Royalties"
        '
        'chkSubtraiST
        '
        Me.chkSubtraiST.AutoSize = True
        Me.chkSubtraiST.Location = New System.Drawing.Point(339, 19)
        Me.chkSubtraiST.Name = "chkSubtraiST"
        Me.chkSubtraiST.Size = New System.Drawing.Size(37, 20)
        Me.chkSubtraiST.TabIndex = 5
        Me.chkSubtraiST.Text = "ST"
        Me.chkSubtraiST.UseVisualStyleBackColor = True
        '
        'chkSuframa
        '
        Me.chkSuframa.AutoSize = True
        Me.chkSuframa.Location = New System.Drawing.Point(263, 19)
        Me.chkSuframa.Name = "chkSuframa"
        Me.chkSuframa.Size = New System.Drawing.Size(70, 20)
        Me.chkSuframa.TabIndex = 4
        Me.chkSuframa.Text = "SUFRAMA"
        Me.chkSuframa.UseVisualStyleBackColor = True
        '
        'chkDesconto
        '
        Me.chkDesconto.AutoSize = True
        Me.chkDesconto.Location = New System.Drawing.Point(178, 19)
        Me.chkDesconto.Name = "chkDesconto"
        Me.chkDesconto.Size = New System.Drawing.Size(79, 20)
        Me.chkDesconto.TabIndex = 3
        Me.chkDesconto.Text = "DESCONTO"
        Me.chkDesconto.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.txtFaturamento)
        Me.GroupBox2.Controls.Add(Me.txtMetaFinal)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.txtMetaInicial)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Location = New System.Drawing.Point(650, 231)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(385, 100)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Meta de Faturamento"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 75)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 16)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Valor (R$):"
        '
        'txtFaturamento
        '
        Me.txtFaturamento.Location = New System.Drawing.Point(118, 71)
        Me.txtFaturamento.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtFaturamento.Name = "txtFaturamento"
        Me.txtFaturamento.Size = New System.Drawing.Size(167, 20)
        Me.txtFaturamento.TabIndex = 2
        '
        'txtMetaFinal
        '
        Me.txtMetaFinal.CustomFormat = """"""
        Me.txtMetaFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtMetaFinal.Location = New System.Drawing.Point(118, 45)
        Me.txtMetaFinal.Name = "txtMetaFinal"
        Me.txtMetaFinal.Size = New System.Drawing.Size(167, 20)
        Me.txtMetaFinal.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 49)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 16)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Data  Final:"
        '
        'txtMetaInicial
        '
        Me.txtMetaInicial.CustomFormat = """"""
        Me.txtMetaInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtMetaInicial.Location = New System.Drawing.Point(118, 19)
        Me.txtMetaInicial.Name = "txtMetaInicial"
        Me.txtMetaInicial.Size = New System.Drawing.Size(167, 20)
        Me.txtMetaInicial.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 16)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Data  Inicial:"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1049, 534)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.btnFilial)
        Me.TabPage1.Controls.Add(Me.btnMulti)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.gbxDados)
        Me.TabPage1.Controls.Add(Me.gbxDescontos)
        Me.TabPage1.Controls.Add(Me.gbxCobrancas)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1041, 505)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados Gerais"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label46)
        Me.GroupBox1.Controls.Add(Me.txtMarketingCpf)
        Me.GroupBox1.Controls.Add(Me.dtpCpfMktFinal)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.dtpCpfMktInicial)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.txtRoyaltiesCpf)
        Me.GroupBox1.Controls.Add(Me.txtDataCpfFinal)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.txtDataCpfInicial)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Location = New System.Drawing.Point(650, 125)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(385, 100)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Royalties/Mkt Por CPF"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(211, 76)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(82, 16)
        Me.Label46.TabIndex = 34
        Me.Label46.Text = "Perc Mkt CPFs:"
        '
        'txtMarketingCpf
        '
        Me.txtMarketingCpf.Location = New System.Drawing.Point(294, 73)
        Me.txtMarketingCpf.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtMarketingCpf.Name = "txtMarketingCpf"
        Me.txtMarketingCpf.Size = New System.Drawing.Size(85, 20)
        Me.txtMarketingCpf.TabIndex = 31
        '
        'dtpCpfMktFinal
        '
        Me.dtpCpfMktFinal.CustomFormat = """"""
        Me.dtpCpfMktFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpCpfMktFinal.Location = New System.Drawing.Point(294, 45)
        Me.dtpCpfMktFinal.Name = "dtpCpfMktFinal"
        Me.dtpCpfMktFinal.Size = New System.Drawing.Size(85, 20)
        Me.dtpCpfMktFinal.TabIndex = 30
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(211, 50)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(77, 16)
        Me.Label47.TabIndex = 33
        Me.Label47.Text = "Data Fim Mkt:"
        '
        'dtpCpfMktInicial
        '
        Me.dtpCpfMktInicial.CustomFormat = """"""
        Me.dtpCpfMktInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpCpfMktInicial.Location = New System.Drawing.Point(294, 19)
        Me.dtpCpfMktInicial.Name = "dtpCpfMktInicial"
        Me.dtpCpfMktInicial.Size = New System.Drawing.Size(85, 20)
        Me.dtpCpfMktInicial.TabIndex = 29
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(211, 23)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(80, 16)
        Me.Label48.TabIndex = 32
        Me.Label48.Text = "Data  Ini. Mkt:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 76)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(98, 16)
        Me.Label32.TabIndex = 28
        Me.Label32.Text = "Royalties p/ CPFs:"
        '
        'txtRoyaltiesCpf
        '
        Me.txtRoyaltiesCpf.Location = New System.Drawing.Point(118, 73)
        Me.txtRoyaltiesCpf.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtRoyaltiesCpf.Name = "txtRoyaltiesCpf"
        Me.txtRoyaltiesCpf.Size = New System.Drawing.Size(85, 20)
        Me.txtRoyaltiesCpf.TabIndex = 2
        '
        'txtDataCpfFinal
        '
        Me.txtDataCpfFinal.CustomFormat = """"""
        Me.txtDataCpfFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataCpfFinal.Location = New System.Drawing.Point(118, 45)
        Me.txtDataCpfFinal.Name = "txtDataCpfFinal"
        Me.txtDataCpfFinal.Size = New System.Drawing.Size(85, 20)
        Me.txtDataCpfFinal.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 49)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(64, 16)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "Data  Final:"
        '
        'txtDataCpfInicial
        '
        Me.txtDataCpfInicial.CustomFormat = """"""
        Me.txtDataCpfInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataCpfInicial.Location = New System.Drawing.Point(118, 19)
        Me.txtDataCpfInicial.Name = "txtDataCpfInicial"
        Me.txtDataCpfInicial.Size = New System.Drawing.Size(85, 20)
        Me.txtDataCpfInicial.TabIndex = 0
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(6, 23)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(71, 16)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "Data  Inicial:"
        '
        'btnFilial
        '
        Me.btnFilial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFilial.Image = My.Resources.Resources.filial
        Me.btnFilial.Location = New System.Drawing.Point(650, 337)
        Me.btnFilial.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnFilial.Name = "btnFilial"
        Me.btnFilial.Size = New System.Drawing.Size(150, 49)
        Me.btnFilial.TabIndex = 6
        Me.btnFilial.Text = "Associar Filial"
        Me.btnFilial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFilial.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFilial.UseVisualStyleBackColor = True
        '
        'btnMulti
        '
        Me.btnMulti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMulti.Image = CType(resources.GetObject("btnMulti.Image"), System.Drawing.Image)
        Me.btnMulti.Location = New System.Drawing.Point(885, 335)
        Me.btnMulti.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnMulti.Name = "btnMulti"
        Me.btnMulti.Size = New System.Drawing.Size(150, 49)
        Me.btnMulti.TabIndex = 5
        Me.btnMulti.Text = "Cadastrar Multi"
        Me.btnMulti.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMulti.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMulti.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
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
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1041, 480)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Informações Adicionais"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(488, 205)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(408, 16)
        Me.Label29.TabIndex = 10
        Me.Label29.Text = "Qual o endereço de correspondência? Quais e-mails devem constar em contrato?"
        '
        'txtDadosCorrespondencia
        '
        Me.txtDadosCorrespondencia.Location = New System.Drawing.Point(491, 226)
        Me.txtDadosCorrespondencia.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDadosCorrespondencia.Multiline = True
        Me.txtDadosCorrespondencia.Name = "txtDadosCorrespondencia"
        Me.txtDadosCorrespondencia.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDadosCorrespondencia.Size = New System.Drawing.Size(450, 64)
        Me.txtDadosCorrespondencia.TabIndex = 11
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(7, 205)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(366, 16)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "Qual a verba de atleta e qual a forma que essa verba será administrada?"
        '
        'txtVerbaAtleta
        '
        Me.txtVerbaAtleta.Location = New System.Drawing.Point(10, 226)
        Me.txtVerbaAtleta.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtVerbaAtleta.Multiline = True
        Me.txtVerbaAtleta.Name = "txtVerbaAtleta"
        Me.txtVerbaAtleta.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtVerbaAtleta.Size = New System.Drawing.Size(450, 64)
        Me.txtVerbaAtleta.TabIndex = 9
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(488, 115)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(201, 16)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "Qual mercado irá receber os produtos?"
        '
        'txtMercado
        '
        Me.txtMercado.Location = New System.Drawing.Point(491, 136)
        Me.txtMercado.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtMercado.Multiline = True
        Me.txtMercado.Name = "txtMercado"
        Me.txtMercado.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMercado.Size = New System.Drawing.Size(450, 64)
        Me.txtMercado.TabIndex = 7
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(7, 115)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(171, 16)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Terá exclusividade nos produtos?"
        '
        'txtExclusividadeProduto
        '
        Me.txtExclusividadeProduto.Location = New System.Drawing.Point(10, 136)
        Me.txtExclusividadeProduto.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtExclusividadeProduto.Multiline = True
        Me.txtExclusividadeProduto.Name = "txtExclusividadeProduto"
        Me.txtExclusividadeProduto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtExclusividadeProduto.Size = New System.Drawing.Size(450, 64)
        Me.txtExclusividadeProduto.TabIndex = 5
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(488, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(453, 34)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Qual o percentual de royalties mercado doméstico e mercado externo (indicar ainda " &
    "que não atue em todos os mercados)? Bruto? Líquido? O que desconta?"
        '
        'txtMercadoRoyalties
        '
        Me.txtMercadoRoyalties.Location = New System.Drawing.Point(491, 46)
        Me.txtMercadoRoyalties.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtMercadoRoyalties.Multiline = True
        Me.txtMercadoRoyalties.Name = "txtMercadoRoyalties"
        Me.txtMercadoRoyalties.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMercadoRoyalties.Size = New System.Drawing.Size(450, 64)
        Me.txtMercadoRoyalties.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(7, 25)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(328, 16)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Qual o valor da taxa de adesão e quais condições de pagamento?"
        '
        'txtTaxaAdesao
        '
        Me.txtTaxaAdesao.Location = New System.Drawing.Point(10, 46)
        Me.txtTaxaAdesao.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtTaxaAdesao.Multiline = True
        Me.txtTaxaAdesao.Name = "txtTaxaAdesao"
        Me.txtTaxaAdesao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTaxaAdesao.Size = New System.Drawing.Size(450, 64)
        Me.txtTaxaAdesao.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(7, 327)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(158, 16)
        Me.Label24.TabIndex = 14
        Me.Label24.Text = "Informações Complementares:"
        '
        'txtInfoComplementar
        '
        Me.txtInfoComplementar.Location = New System.Drawing.Point(10, 346)
        Me.txtInfoComplementar.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtInfoComplementar.Multiline = True
        Me.txtInfoComplementar.Name = "txtInfoComplementar"
        Me.txtInfoComplementar.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfoComplementar.Size = New System.Drawing.Size(931, 81)
        Me.txtInfoComplementar.TabIndex = 15
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.dtgDocumentos)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1041, 480)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Documentos"
        '
        'dtgDocumentos
        '
        Me.dtgDocumentos.BackgroundColor = System.Drawing.Color.White
        Me.dtgDocumentos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDocumentos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.documento, Me.adicionar, Me.remover, Me.anexo})
        Me.dtgDocumentos.Location = New System.Drawing.Point(6, 6)
        Me.dtgDocumentos.Name = "dtgDocumentos"
        Me.dtgDocumentos.RowHeadersVisible = False
        Me.dtgDocumentos.Size = New System.Drawing.Size(452, 423)
        Me.dtgDocumentos.TabIndex = 0
        '
        'documento
        '
        Me.documento.HeaderText = "Documento"
        Me.documento.Name = "documento"
        Me.documento.ReadOnly = True
        Me.documento.Width = 358
        '
        'adicionar
        '
        Me.adicionar.HeaderText = ""
        Me.adicionar.Image = CType(resources.GetObject("adicionar.Image"), System.Drawing.Image)
        Me.adicionar.Name = "adicionar"
        Me.adicionar.ReadOnly = True
        Me.adicionar.Width = 30
        '
        'remover
        '
        Me.remover.HeaderText = ""
        Me.remover.Image = CType(resources.GetObject("remover.Image"), System.Drawing.Image)
        Me.remover.Name = "remover"
        Me.remover.ReadOnly = True
        Me.remover.Width = 30
        '
        'anexo
        '
        Me.anexo.HeaderText = ""
        Me.anexo.Name = "anexo"
        Me.anexo.ReadOnly = True
        Me.anexo.Width = 30
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Controls.Add(Me.gbxPirataria)
        Me.TabPage4.Controls.Add(Me.gbxMarketing)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1041, 480)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Verbas Pirataria/Marketing"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.chkSubtraiSTMkt)
        Me.GroupBox3.Controls.Add(Me.chkSuframaMkt)
        Me.GroupBox3.Controls.Add(Me.chkDescontoMkt)
        Me.GroupBox3.Controls.Add(Me.chkICMSMkt)
        Me.GroupBox3.Controls.Add(Me.chkPISMkt)
        Me.GroupBox3.Controls.Add(Me.chkCofinsMkt)
        Me.GroupBox3.Location = New System.Drawing.Point(444, 230)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(385, 50)
        Me.GroupBox3.TabIndex = 46
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Considerar Descontos nos Royalties"
        '
        'chkSubtraiSTMkt
        '
        Me.chkSubtraiSTMkt.AutoSize = True
        Me.chkSubtraiSTMkt.Location = New System.Drawing.Point(339, 19)
        Me.chkSubtraiSTMkt.Name = "chkSubtraiSTMkt"
        Me.chkSubtraiSTMkt.Size = New System.Drawing.Size(37, 20)
        Me.chkSubtraiSTMkt.TabIndex = 5
        Me.chkSubtraiSTMkt.Text = "ST"
        Me.chkSubtraiSTMkt.UseVisualStyleBackColor = True
        '
        'chkSuframaMkt
        '
        Me.chkSuframaMkt.AutoSize = True
        Me.chkSuframaMkt.Location = New System.Drawing.Point(263, 19)
        Me.chkSuframaMkt.Name = "chkSuframaMkt"
        Me.chkSuframaMkt.Size = New System.Drawing.Size(70, 20)
        Me.chkSuframaMkt.TabIndex = 4
        Me.chkSuframaMkt.Text = "SUFRAMA"
        Me.chkSuframaMkt.UseVisualStyleBackColor = True
        '
        'chkDescontoMkt
        '
        Me.chkDescontoMkt.AutoSize = True
        Me.chkDescontoMkt.Location = New System.Drawing.Point(178, 19)
        Me.chkDescontoMkt.Name = "chkDescontoMkt"
        Me.chkDescontoMkt.Size = New System.Drawing.Size(79, 20)
        Me.chkDescontoMkt.TabIndex = 3
        Me.chkDescontoMkt.Text = "DESCONTO"
        Me.chkDescontoMkt.UseVisualStyleBackColor = True
        '
        'chkICMSMkt
        '
        Me.chkICMSMkt.AutoSize = True
        Me.chkICMSMkt.Location = New System.Drawing.Point(6, 19)
        Me.chkICMSMkt.Name = "chkICMSMkt"
        Me.chkICMSMkt.Size = New System.Drawing.Size(50, 20)
        Me.chkICMSMkt.TabIndex = 0
        Me.chkICMSMkt.Text = "ICMS"
        Me.chkICMSMkt.UseVisualStyleBackColor = True
        '
        'chkPISMkt
        '
        Me.chkPISMkt.AutoSize = True
        Me.chkPISMkt.Location = New System.Drawing.Point(62, 19)
        Me.chkPISMkt.Name = "chkPISMkt"
        Me.chkPISMkt.Size = New System.Drawing.Size(41, 20)
        Me.chkPISMkt.TabIndex = 1
        Me.chkPISMkt.Text = "PIS"
        Me.chkPISMkt.UseVisualStyleBackColor = True
        '
        'chkCofinsMkt
        '
        Me.chkCofinsMkt.AutoSize = True
        Me.chkCofinsMkt.Location = New System.Drawing.Point(109, 19)
        Me.chkCofinsMkt.Name = "chkCofinsMkt"
        Me.chkCofinsMkt.Size = New System.Drawing.Size(63, 20)
        Me.chkCofinsMkt.TabIndex = 2
        Me.chkCofinsMkt.Text = "COFINS"
        Me.chkCofinsMkt.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.chkFreteMkt)
        Me.GroupBox4.Controls.Add(Me.chkSTMkt)
        Me.GroupBox4.Controls.Add(Me.chkIPIMkt)
        Me.GroupBox4.Location = New System.Drawing.Point(444, 168)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(385, 56)
        Me.GroupBox4.TabIndex = 45
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Considerar Cobrança nos Royalties"
        '
        'chkFreteMkt
        '
        Me.chkFreteMkt.AutoSize = True
        Me.chkFreteMkt.Location = New System.Drawing.Point(131, 24)
        Me.chkFreteMkt.Name = "chkFreteMkt"
        Me.chkFreteMkt.Size = New System.Drawing.Size(54, 20)
        Me.chkFreteMkt.TabIndex = 2
        Me.chkFreteMkt.Text = "Frete"
        Me.chkFreteMkt.UseVisualStyleBackColor = True
        '
        'chkSTMkt
        '
        Me.chkSTMkt.AutoSize = True
        Me.chkSTMkt.Location = New System.Drawing.Point(73, 24)
        Me.chkSTMkt.Name = "chkSTMkt"
        Me.chkSTMkt.Size = New System.Drawing.Size(37, 20)
        Me.chkSTMkt.TabIndex = 1
        Me.chkSTMkt.Text = "ST"
        Me.chkSTMkt.UseVisualStyleBackColor = True
        '
        'chkIPIMkt
        '
        Me.chkIPIMkt.AutoSize = True
        Me.chkIPIMkt.Location = New System.Drawing.Point(6, 24)
        Me.chkIPIMkt.Name = "chkIPIMkt"
        Me.chkIPIMkt.Size = New System.Drawing.Size(40, 20)
        Me.chkIPIMkt.TabIndex = 0
        Me.chkIPIMkt.Text = "IPI"
        Me.chkIPIMkt.UseVisualStyleBackColor = True
        '
        'gbxPirataria
        '
        Me.gbxPirataria.Controls.Add(Me.txtPercPirataria)
        Me.gbxPirataria.Controls.Add(Me.Label39)
        Me.gbxPirataria.Controls.Add(Me.txtValorPirataria)
        Me.gbxPirataria.Controls.Add(Me.Label38)
        Me.gbxPirataria.Controls.Add(Me.dtpFinalPirataria)
        Me.gbxPirataria.Controls.Add(Me.Label37)
        Me.gbxPirataria.Controls.Add(Me.dtpInicialPirataria)
        Me.gbxPirataria.Controls.Add(Me.Label36)
        Me.gbxPirataria.Controls.Add(Me.rbtVariavelPirataria)
        Me.gbxPirataria.Controls.Add(Me.rbtFixaPirataria)
        Me.gbxPirataria.Location = New System.Drawing.Point(10, 6)
        Me.gbxPirataria.Name = "gbxPirataria"
        Me.gbxPirataria.Size = New System.Drawing.Size(428, 156)
        Me.gbxPirataria.TabIndex = 43
        Me.gbxPirataria.TabStop = False
        Me.gbxPirataria.Text = "Pirataria"
        '
        'txtPercPirataria
        '
        Me.txtPercPirataria.Location = New System.Drawing.Point(105, 119)
        Me.txtPercPirataria.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtPercPirataria.Name = "txtPercPirataria"
        Me.txtPercPirataria.Size = New System.Drawing.Size(80, 20)
        Me.txtPercPirataria.TabIndex = 45
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(7, 121)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(73, 16)
        Me.Label39.TabIndex = 46
        Me.Label39.Text = "% Sobre Fat.:"
        '
        'txtValorPirataria
        '
        Me.txtValorPirataria.Location = New System.Drawing.Point(105, 69)
        Me.txtValorPirataria.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtValorPirataria.Name = "txtValorPirataria"
        Me.txtValorPirataria.Size = New System.Drawing.Size(80, 20)
        Me.txtValorPirataria.TabIndex = 43
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(7, 71)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(59, 16)
        Me.Label38.TabIndex = 44
        Me.Label38.Text = "Valor (R$):"
        '
        'dtpFinalPirataria
        '
        Me.dtpFinalPirataria.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinalPirataria.Location = New System.Drawing.Point(253, 19)
        Me.dtpFinalPirataria.Name = "dtpFinalPirataria"
        Me.dtpFinalPirataria.Size = New System.Drawing.Size(90, 20)
        Me.dtpFinalPirataria.TabIndex = 5
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(204, 21)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(34, 16)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "Final:"
        '
        'dtpInicialPirataria
        '
        Me.dtpInicialPirataria.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicialPirataria.Location = New System.Drawing.Point(105, 19)
        Me.dtpInicialPirataria.Name = "dtpInicialPirataria"
        Me.dtpInicialPirataria.Size = New System.Drawing.Size(90, 20)
        Me.dtpInicialPirataria.TabIndex = 3
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(7, 21)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(81, 16)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Período Inícial:"
        '
        'rbtVariavelPirataria
        '
        Me.rbtVariavelPirataria.AutoSize = True
        Me.rbtVariavelPirataria.Location = New System.Drawing.Point(7, 97)
        Me.rbtVariavelPirataria.Name = "rbtVariavelPirataria"
        Me.rbtVariavelPirataria.Size = New System.Drawing.Size(97, 20)
        Me.rbtVariavelPirataria.TabIndex = 1
        Me.rbtVariavelPirataria.TabStop = True
        Me.rbtVariavelPirataria.Text = "Verba Variável"
        Me.rbtVariavelPirataria.UseVisualStyleBackColor = True
        '
        'rbtFixaPirataria
        '
        Me.rbtFixaPirataria.AutoSize = True
        Me.rbtFixaPirataria.Location = New System.Drawing.Point(7, 45)
        Me.rbtFixaPirataria.Name = "rbtFixaPirataria"
        Me.rbtFixaPirataria.Size = New System.Drawing.Size(78, 20)
        Me.rbtFixaPirataria.TabIndex = 0
        Me.rbtFixaPirataria.TabStop = True
        Me.rbtFixaPirataria.Text = "Verba Fixa"
        Me.rbtFixaPirataria.UseVisualStyleBackColor = True
        '
        'gbxMarketing
        '
        Me.gbxMarketing.Controls.Add(Me.txtValorMarketing)
        Me.gbxMarketing.Controls.Add(Me.Label31)
        Me.gbxMarketing.Controls.Add(Me.rbtVariavalMarketing)
        Me.gbxMarketing.Controls.Add(Me.rbtFixaMarketing)
        Me.gbxMarketing.Controls.Add(Me.dtpFinalMarketing)
        Me.gbxMarketing.Controls.Add(Me.Label40)
        Me.gbxMarketing.Controls.Add(Me.dtpInicialMarketing)
        Me.gbxMarketing.Controls.Add(Me.Label41)
        Me.gbxMarketing.Controls.Add(Me.txtPercMarketing)
        Me.gbxMarketing.Controls.Add(Me.Label12)
        Me.gbxMarketing.Controls.Add(Me.GroupBox5)
        Me.gbxMarketing.Location = New System.Drawing.Point(10, 168)
        Me.gbxMarketing.Name = "gbxMarketing"
        Me.gbxMarketing.Size = New System.Drawing.Size(428, 261)
        Me.gbxMarketing.TabIndex = 44
        Me.gbxMarketing.TabStop = False
        Me.gbxMarketing.Text = "Marketing"
        '
        'txtValorMarketing
        '
        Me.txtValorMarketing.Location = New System.Drawing.Point(105, 72)
        Me.txtValorMarketing.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtValorMarketing.Name = "txtValorMarketing"
        Me.txtValorMarketing.Size = New System.Drawing.Size(80, 20)
        Me.txtValorMarketing.TabIndex = 52
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(7, 74)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(59, 16)
        Me.Label31.TabIndex = 53
        Me.Label31.Text = "Valor (R$):"
        '
        'rbtVariavalMarketing
        '
        Me.rbtVariavalMarketing.AutoSize = True
        Me.rbtVariavalMarketing.Location = New System.Drawing.Point(7, 101)
        Me.rbtVariavalMarketing.Name = "rbtVariavalMarketing"
        Me.rbtVariavalMarketing.Size = New System.Drawing.Size(97, 20)
        Me.rbtVariavalMarketing.TabIndex = 51
        Me.rbtVariavalMarketing.TabStop = True
        Me.rbtVariavalMarketing.Text = "Verba Variável"
        Me.rbtVariavalMarketing.UseVisualStyleBackColor = True
        '
        'rbtFixaMarketing
        '
        Me.rbtFixaMarketing.AutoSize = True
        Me.rbtFixaMarketing.Location = New System.Drawing.Point(7, 49)
        Me.rbtFixaMarketing.Name = "rbtFixaMarketing"
        Me.rbtFixaMarketing.Size = New System.Drawing.Size(78, 20)
        Me.rbtFixaMarketing.TabIndex = 50
        Me.rbtFixaMarketing.TabStop = True
        Me.rbtFixaMarketing.Text = "Verba Fixa"
        Me.rbtFixaMarketing.UseVisualStyleBackColor = True
        '
        'dtpFinalMarketing
        '
        Me.dtpFinalMarketing.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinalMarketing.Location = New System.Drawing.Point(253, 19)
        Me.dtpFinalMarketing.Name = "dtpFinalMarketing"
        Me.dtpFinalMarketing.Size = New System.Drawing.Size(90, 20)
        Me.dtpFinalMarketing.TabIndex = 46
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(212, 21)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(34, 16)
        Me.Label40.TabIndex = 45
        Me.Label40.Text = "Final:"
        '
        'dtpInicialMarketing
        '
        Me.dtpInicialMarketing.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicialMarketing.Location = New System.Drawing.Point(105, 19)
        Me.dtpInicialMarketing.Name = "dtpInicialMarketing"
        Me.dtpInicialMarketing.Size = New System.Drawing.Size(90, 20)
        Me.dtpInicialMarketing.TabIndex = 44
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(7, 21)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(81, 16)
        Me.Label41.TabIndex = 43
        Me.Label41.Text = "Período Inícial:"
        '
        'txtPercMarketing
        '
        Me.txtPercMarketing.Location = New System.Drawing.Point(105, 129)
        Me.txtPercMarketing.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtPercMarketing.Name = "txtPercMarketing"
        Me.txtPercMarketing.Size = New System.Drawing.Size(80, 20)
        Me.txtPercMarketing.TabIndex = 41
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 131)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 16)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "% Sobre Fat.:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkEmiteNota)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.txtPercTrade)
        Me.GroupBox5.Controls.Add(Me.txtPercFranquia)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.txtPercMidia)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.txtPercInstitucional)
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 157)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(415, 98)
        Me.GroupBox5.TabIndex = 49
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Rateio"
        '
        'chkEmiteNota
        '
        Me.chkEmiteNota.AutoSize = True
        Me.chkEmiteNota.Location = New System.Drawing.Point(10, 75)
        Me.chkEmiteNota.Name = "chkEmiteNota"
        Me.chkEmiteNota.Size = New System.Drawing.Size(81, 20)
        Me.chkEmiteNota.TabIndex = 55
        Me.chkEmiteNota.Text = "Emite Nota"
        Me.chkEmiteNota.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(7, 23)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(57, 16)
        Me.Label42.TabIndex = 48
        Me.Label42.Text = "Trade (%):"
        '
        'txtPercTrade
        '
        Me.txtPercTrade.Location = New System.Drawing.Point(106, 21)
        Me.txtPercTrade.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtPercTrade.Name = "txtPercTrade"
        Me.txtPercTrade.Size = New System.Drawing.Size(80, 20)
        Me.txtPercTrade.TabIndex = 47
        '
        'txtPercFranquia
        '
        Me.txtPercFranquia.Location = New System.Drawing.Point(291, 51)
        Me.txtPercFranquia.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtPercFranquia.Name = "txtPercFranquia"
        Me.txtPercFranquia.Size = New System.Drawing.Size(80, 20)
        Me.txtPercFranquia.TabIndex = 53
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(192, 53)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(78, 16)
        Me.Label45.TabIndex = 54
        Me.Label45.Text = "Franquias (%):"
        '
        'txtPercMidia
        '
        Me.txtPercMidia.Location = New System.Drawing.Point(291, 21)
        Me.txtPercMidia.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtPercMidia.Name = "txtPercMidia"
        Me.txtPercMidia.Size = New System.Drawing.Size(80, 20)
        Me.txtPercMidia.TabIndex = 51
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(192, 23)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(55, 16)
        Me.Label44.TabIndex = 52
        Me.Label44.Text = "Mídia (%):"
        '
        'txtPercInstitucional
        '
        Me.txtPercInstitucional.Location = New System.Drawing.Point(106, 51)
        Me.txtPercInstitucional.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtPercInstitucional.Name = "txtPercInstitucional"
        Me.txtPercInstitucional.Size = New System.Drawing.Size(80, 20)
        Me.txtPercInstitucional.TabIndex = 49
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(7, 53)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(92, 16)
        Me.Label43.TabIndex = 50
        Me.Label43.Text = "Institucional (%):"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "attach.png")
        Me.ImageList1.Images.SetKeyName(1, "page.png")
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 30
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Image = CType(resources.GetObject("DataGridViewImageColumn2.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Width = 30
        '
        'btnImprimir
        '
        Me.btnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImprimir.Image = CType(resources.GetObject("btnImprimir.Image"), System.Drawing.Image)
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnImprimir.Location = New System.Drawing.Point(1025, 540)
        Me.btnImprimir.Margin = New System.Windows.Forms.Padding(0)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(39, 31)
        Me.btnImprimir.TabIndex = 8
        Me.btnImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(872, 540)
        Me.btnSalvar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 31)
        Me.btnSalvar.TabIndex = 1
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(11, 79)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(86, 16)
        Me.Label52.TabIndex = 4
        Me.Label52.Text = "Nome Reduzido:"
        '
        'txtNomeReduzido
        '
        Me.txtNomeReduzido.Location = New System.Drawing.Point(119, 76)
        Me.txtNomeReduzido.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtNomeReduzido.Name = "txtNomeReduzido"
        Me.txtNomeReduzido.Size = New System.Drawing.Size(187, 20)
        Me.txtNomeReduzido.TabIndex = 5
        '
        'cbxLiberacaoExportacao
        '
        Me.cbxLiberacaoExportacao.BackColor = System.Drawing.SystemColors.Window
        Me.cbxLiberacaoExportacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLiberacaoExportacao.FormattingEnabled = True
        Me.cbxLiberacaoExportacao.Location = New System.Drawing.Point(463, 346)
        Me.cbxLiberacaoExportacao.Name = "cbxLiberacaoExportacao"
        Me.cbxLiberacaoExportacao.Size = New System.Drawing.Size(169, 24)
        Me.cbxLiberacaoExportacao.TabIndex = 49
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(337, 350)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(122, 16)
        Me.Label53.TabIndex = 48
        Me.Label53.Text = "Liberação Exportação:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(11, 380)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(100, 16)
        Me.Label54.TabIndex = 24
        Me.Label54.Text = "Dias Faturamento:"
        '
        'txtDiasFaturamento
        '
        Me.txtDiasFaturamento.Location = New System.Drawing.Point(119, 377)
        Me.txtDiasFaturamento.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiasFaturamento.Name = "txtDiasFaturamento"
        Me.txtDiasFaturamento.Size = New System.Drawing.Size(62, 20)
        Me.txtDiasFaturamento.TabIndex = 25
        '
        'frmCadastrarLicenciado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1073, 590)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.cbxRevisao)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarLicenciado"
        Me.Text = "Cadastrar Licenciado"
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.gbxCobrancas.ResumeLayout(False)
        Me.gbxCobrancas.PerformLayout()
        Me.gbxDescontos.ResumeLayout(False)
        Me.gbxDescontos.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dtgDocumentos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gbxPirataria.ResumeLayout(False)
        Me.gbxPirataria.PerformLayout()
        Me.gbxMarketing.ResumeLayout(False)
        Me.gbxMarketing.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
