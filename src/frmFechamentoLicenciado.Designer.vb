Partial Class frmFechamentoLicenciado
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFechamentoLicenciado))
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLicenciado = New System.Windows.Forms.TextBox()
        Me.txtAnoMes = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRoyaltiesPadrao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtgRegraVenda = New System.Windows.Forms.DataGridView()
        Me.regra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.percentual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorVenda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIsentado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtgResumo = New System.Windows.Forms.DataGridView()
        Me.tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.devolvido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtdeFat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtdeDev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.base = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.baseDev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.royaltiesFat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.royaltiesDev = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.royaltiesCob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.royaltiesSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.media = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.desconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cofins = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.icms = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.st = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ipi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.frete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cValorPirataria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cValorMarketing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMktTrade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMktMidia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMktFranquia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dtgAjusteFinanceiro = New System.Windows.Forms.DataGridView()
        Me.cabecalhoDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descontoFinanceiro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.incluirDesconto = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cabecalhoAcrescimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.acrescimoFinanceiro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.incluirAcrescimo = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cMktDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMktDescValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMktDescInclui = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cMktAcrescimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMktAcrescimoValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMktAcrescimoInlclui = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.pbxAdicionarNota = New System.Windows.Forms.PictureBox()
        Me.dtgDevolucao = New System.Windows.Forms.DataGridView()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.pbxAdicionarSaida = New System.Windows.Forms.PictureBox()
        Me.dtgVendas = New System.Windows.Forms.DataGridView()
        Me.vValido = New System.Windows.Forms.DataGridViewImageColumn()
        Me.vRemover = New System.Windows.Forms.DataGridViewImageColumn()
        Me.vNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vCnpj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vQtde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vFaturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vBase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vRoyalties = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vRoyaltiesCobrado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vRoyalties_Isentado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vMedia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vMarketing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vRegraMkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vRoyaltiesCob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vRegraAdc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vObs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vClassificacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vDesconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vCofins = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vSt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vIcms = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vIpi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vPis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vFrete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vMktTrade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vMktMidia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vMktFranquia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImageListXML = New System.Windows.Forms.ImageList(Me.components)
        Me.txtDiasDevolucao = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDiasTroca = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dtgRegraDev = New System.Windows.Forms.DataGridView()
        Me.regraDevolucao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorRoyalties = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn5 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn6 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnAntecipacao = New System.Windows.Forms.Button()
        Me.btnGerarRelatorio = New System.Windows.Forms.Button()
        Me.btnRegistrarPrevia = New System.Windows.Forms.Button()
        Me.btnCancelarPrevia = New System.Windows.Forms.Button()
        Me.dValido = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dRemover = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dCnpj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dQtde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dFaturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dBase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dRoyaltiesNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dRoyalties = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dRoyalties_Isentado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dMarketing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dRoyCob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dMedia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dNotaOrigem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dDataOrigem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dDiasCorridos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dObs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dRegraRoy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dClassificacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dMktTrade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dMktMidia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dMktFranquia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgRegraVenda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dtgResumo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dtgAjusteFinanceiro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.pbxAdicionarNota, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgDevolucao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.pbxAdicionarSaida, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgVendas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dtgRegraDev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Licenciado:"
        '
        'txtLicenciado
        '
        Me.txtLicenciado.Location = New System.Drawing.Point(81, 14)
        Me.txtLicenciado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLicenciado.Name = "txtLicenciado"
        Me.txtLicenciado.Size = New System.Drawing.Size(368, 20)
        Me.txtLicenciado.TabIndex = 1
        '
        'txtAnoMes
        '
        Me.txtAnoMes.Location = New System.Drawing.Point(523, 14)
        Me.txtAnoMes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAnoMes.Name = "txtAnoMes"
        Me.txtAnoMes.Size = New System.Drawing.Size(124, 20)
        Me.txtAnoMes.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(455, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Mês/Ano:"
        '
        'txtRoyaltiesPadrao
        '
        Me.txtRoyaltiesPadrao.Location = New System.Drawing.Point(768, 14)
        Me.txtRoyaltiesPadrao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtRoyaltiesPadrao.Name = "txtRoyaltiesPadrao"
        Me.txtRoyaltiesPadrao.Size = New System.Drawing.Size(37, 20)
        Me.txtRoyaltiesPadrao.TabIndex = 5
        Me.txtRoyaltiesPadrao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(653, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "% Royalties Padrão:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dtgRegraVenda)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 813)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(436, 235)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Regras Vendas:"
        '
        'dtgRegraVenda
        '
        Me.dtgRegraVenda.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgRegraVenda.BackgroundColor = System.Drawing.Color.White
        Me.dtgRegraVenda.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgRegraVenda.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.regra, Me.percentual, Me.valorVenda, Me.cIsentado})
        Me.dtgRegraVenda.Location = New System.Drawing.Point(5, 19)
        Me.dtgRegraVenda.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgRegraVenda.Name = "dtgRegraVenda"
        Me.dtgRegraVenda.RowHeadersVisible = False
        Me.dtgRegraVenda.Size = New System.Drawing.Size(425, 209)
        Me.dtgRegraVenda.TabIndex = 0
        '
        'regra
        '
        Me.regra.HeaderText = "Regra"
        Me.regra.Name = "regra"
        Me.regra.ReadOnly = True
        Me.regra.Width = 300
        '
        'percentual
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        Me.percentual.DefaultCellStyle = DataGridViewCellStyle1
        Me.percentual.HeaderText = "%"
        Me.percentual.Name = "percentual"
        Me.percentual.ReadOnly = True
        Me.percentual.Width = 40
        '
        'valorVenda
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        Me.valorVenda.DefaultCellStyle = DataGridViewCellStyle2
        Me.valorVenda.HeaderText = "Royalties R$"
        Me.valorVenda.Name = "valorVenda"
        Me.valorVenda.ReadOnly = True
        Me.valorVenda.Width = 80
        '
        'cIsentado
        '
        Me.cIsentado.HeaderText = "R$ Isentado"
        Me.cIsentado.Name = "cIsentado"
        Me.cIsentado.ReadOnly = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dtgResumo)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 40)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(1054, 161)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Resumo:"
        '
        'dtgResumo
        '
        Me.dtgResumo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgResumo.BackgroundColor = System.Drawing.Color.White
        Me.dtgResumo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgResumo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tipo, Me.faturado, Me.devolvido, Me.qtdeFat, Me.qtdeDev, Me.base, Me.baseDev, Me.royaltiesFat, Me.royaltiesDev, Me.royaltiesCob, Me.royaltiesSaldo, Me.media, Me.desconto, Me.cofins, Me.icms, Me.st, Me.ipi, Me.pis, Me.frete, Me.cValorPirataria, Me.cValorMarketing, Me.cMktTrade, Me.cMktMidia, Me.cMktFranquia})
        Me.dtgResumo.Location = New System.Drawing.Point(7, 25)
        Me.dtgResumo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgResumo.Name = "dtgResumo"
        Me.dtgResumo.RowHeadersVisible = False
        Me.dtgResumo.Size = New System.Drawing.Size(1041, 129)
        Me.dtgResumo.TabIndex = 0
        '
        'tipo
        '
        Me.tipo.HeaderText = ""
        Me.tipo.Name = "tipo"
        Me.tipo.ReadOnly = True
        Me.tipo.Width = 90
        '
        'faturado
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        Me.faturado.DefaultCellStyle = DataGridViewCellStyle3
        Me.faturado.HeaderText = "Faturado R$"
        Me.faturado.Name = "faturado"
        Me.faturado.ReadOnly = True
        Me.faturado.Width = 90
        '
        'devolvido
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        Me.devolvido.DefaultCellStyle = DataGridViewCellStyle4
        Me.devolvido.HeaderText = "Devolvido R$"
        Me.devolvido.Name = "devolvido"
        Me.devolvido.ReadOnly = True
        Me.devolvido.Width = 90
        '
        'qtdeFat
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        Me.qtdeFat.DefaultCellStyle = DataGridViewCellStyle5
        Me.qtdeFat.HeaderText = "Qtde. Fat."
        Me.qtdeFat.Name = "qtdeFat"
        Me.qtdeFat.ReadOnly = True
        Me.qtdeFat.Width = 60
        '
        'qtdeDev
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        Me.qtdeDev.DefaultCellStyle = DataGridViewCellStyle6
        Me.qtdeDev.HeaderText = "Qtde. Dev."
        Me.qtdeDev.Name = "qtdeDev"
        Me.qtdeDev.ReadOnly = True
        Me.qtdeDev.Width = 60
        '
        'base
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        Me.base.DefaultCellStyle = DataGridViewCellStyle7
        Me.base.HeaderText = "Base Calc. R$"
        Me.base.Name = "base"
        Me.base.ReadOnly = True
        Me.base.Width = 90
        '
        'baseDev
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        Me.baseDev.DefaultCellStyle = DataGridViewCellStyle8
        Me.baseDev.HeaderText = "Base Dev. R$"
        Me.baseDev.Name = "baseDev"
        Me.baseDev.ReadOnly = True
        Me.baseDev.Width = 90
        '
        'royaltiesFat
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        Me.royaltiesFat.DefaultCellStyle = DataGridViewCellStyle9
        Me.royaltiesFat.HeaderText = "Royalties Fat. R$"
        Me.royaltiesFat.Name = "royaltiesFat"
        Me.royaltiesFat.ReadOnly = True
        Me.royaltiesFat.Width = 90
        '
        'royaltiesDev
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        Me.royaltiesDev.DefaultCellStyle = DataGridViewCellStyle10
        Me.royaltiesDev.HeaderText = "Royalties Dev. R$"
        Me.royaltiesDev.Name = "royaltiesDev"
        Me.royaltiesDev.ReadOnly = True
        Me.royaltiesDev.Width = 90
        '
        'royaltiesCob
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        Me.royaltiesCob.DefaultCellStyle = DataGridViewCellStyle11
        Me.royaltiesCob.HeaderText = "Royalties COB R$"
        Me.royaltiesCob.Name = "royaltiesCob"
        Me.royaltiesCob.ReadOnly = True
        '
        'royaltiesSaldo
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        Me.royaltiesSaldo.DefaultCellStyle = DataGridViewCellStyle12
        Me.royaltiesSaldo.HeaderText = "Royalties Saldo R$"
        Me.royaltiesSaldo.Name = "royaltiesSaldo"
        Me.royaltiesSaldo.ReadOnly = True
        Me.royaltiesSaldo.Width = 90
        '
        'media
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        Me.media.DefaultCellStyle = DataGridViewCellStyle13
        Me.media.HeaderText = "Royalties Médio %"
        Me.media.Name = "media"
        Me.media.ReadOnly = True
        Me.media.Visible = False
        Me.media.Width = 60
        '
        'desconto
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        Me.desconto.DefaultCellStyle = DataGridViewCellStyle14
        Me.desconto.HeaderText = "Desconto"
        Me.desconto.Name = "desconto"
        Me.desconto.ReadOnly = True
        Me.desconto.Visible = False
        Me.desconto.Width = 90
        '
        'cofins
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        Me.cofins.DefaultCellStyle = DataGridViewCellStyle15
        Me.cofins.HeaderText = "Cofins"
        Me.cofins.Name = "cofins"
        Me.cofins.ReadOnly = True
        Me.cofins.Visible = False
        '
        'icms
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        Me.icms.DefaultCellStyle = DataGridViewCellStyle16
        Me.icms.HeaderText = "Icms"
        Me.icms.Name = "icms"
        Me.icms.ReadOnly = True
        Me.icms.Visible = False
        '
        'st
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        Me.st.DefaultCellStyle = DataGridViewCellStyle17
        Me.st.HeaderText = "St"
        Me.st.Name = "st"
        Me.st.ReadOnly = True
        Me.st.Visible = False
        '
        'ipi
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        Me.ipi.DefaultCellStyle = DataGridViewCellStyle18
        Me.ipi.HeaderText = "Ipi"
        Me.ipi.Name = "ipi"
        Me.ipi.ReadOnly = True
        Me.ipi.Visible = False
        '
        'pis
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        Me.pis.DefaultCellStyle = DataGridViewCellStyle19
        Me.pis.HeaderText = "Pis"
        Me.pis.Name = "pis"
        Me.pis.ReadOnly = True
        Me.pis.Visible = False
        '
        'frete
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        Me.frete.DefaultCellStyle = DataGridViewCellStyle20
        Me.frete.HeaderText = "Frete"
        Me.frete.Name = "frete"
        Me.frete.ReadOnly = True
        Me.frete.Visible = False
        '
        'cValorPirataria
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        Me.cValorPirataria.DefaultCellStyle = DataGridViewCellStyle21
        Me.cValorPirataria.HeaderText = "Pirataria R$"
        Me.cValorPirataria.Name = "cValorPirataria"
        Me.cValorPirataria.ReadOnly = True
        Me.cValorPirataria.Width = 90
        '
        'cValorMarketing
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        Me.cValorMarketing.DefaultCellStyle = DataGridViewCellStyle22
        Me.cValorMarketing.HeaderText = "Marketing R$"
        Me.cValorMarketing.Name = "cValorMarketing"
        Me.cValorMarketing.ReadOnly = True
        Me.cValorMarketing.Width = 90
        '
        'cMktTrade
        '
        Me.cMktTrade.HeaderText = "Mkt Trade"
        Me.cMktTrade.Name = "cMktTrade"
        Me.cMktTrade.ReadOnly = True
        Me.cMktTrade.Visible = False
        '
        'cMktMidia
        '
        Me.cMktMidia.HeaderText = "Mkt Mídia"
        Me.cMktMidia.Name = "cMktMidia"
        Me.cMktMidia.ReadOnly = True
        Me.cMktMidia.Visible = False
        '
        'cMktFranquia
        '
        Me.cMktFranquia.HeaderText = "Mkt Franquia"
        Me.cMktFranquia.Name = "cMktFranquia"
        Me.cMktFranquia.ReadOnly = True
        Me.cMktFranquia.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.dtgAjusteFinanceiro)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 255)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(1054, 57)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ajuste Financeiro:"
        '
        'dtgAjusteFinanceiro
        '
        Me.dtgAjusteFinanceiro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgAjusteFinanceiro.BackgroundColor = System.Drawing.Color.White
        Me.dtgAjusteFinanceiro.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAjusteFinanceiro.ColumnHeadersVisible = False
        Me.dtgAjusteFinanceiro.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cabecalhoDesc, Me.descontoFinanceiro, Me.incluirDesconto, Me.cabecalhoAcrescimo, Me.acrescimoFinanceiro, Me.incluirAcrescimo, Me.cMktDesc, Me.cMktDescValor, Me.cMktDescInclui, Me.cMktAcrescimo, Me.cMktAcrescimoValor, Me.cMktAcrescimoInlclui})
        Me.dtgAjusteFinanceiro.Location = New System.Drawing.Point(7, 25)
        Me.dtgAjusteFinanceiro.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgAjusteFinanceiro.Name = "dtgAjusteFinanceiro"
        Me.dtgAjusteFinanceiro.RowHeadersVisible = False
        Me.dtgAjusteFinanceiro.Size = New System.Drawing.Size(1041, 25)
        Me.dtgAjusteFinanceiro.TabIndex = 0
        '
        'cabecalhoDesc
        '
        Me.cabecalhoDesc.HeaderText = ""
        Me.cabecalhoDesc.Name = "cabecalhoDesc"
        Me.cabecalhoDesc.ReadOnly = True
        Me.cabecalhoDesc.Width = 70
        '
        'descontoFinanceiro
        '
        Me.descontoFinanceiro.HeaderText = ""
        Me.descontoFinanceiro.Name = "descontoFinanceiro"
        Me.descontoFinanceiro.ReadOnly = True
        Me.descontoFinanceiro.Width = 70
        '
        'incluirDesconto
        '
        Me.incluirDesconto.HeaderText = ""
        Me.incluirDesconto.Image = My.Resources.Resources.icons8_add_16
        Me.incluirDesconto.Name = "incluirDesconto"
        Me.incluirDesconto.ReadOnly = True
        Me.incluirDesconto.Width = 40
        '
        'cabecalhoAcrescimo
        '
        Me.cabecalhoAcrescimo.HeaderText = ""
        Me.cabecalhoAcrescimo.Name = "cabecalhoAcrescimo"
        Me.cabecalhoAcrescimo.ReadOnly = True
        Me.cabecalhoAcrescimo.Width = 70
        '
        'acrescimoFinanceiro
        '
        Me.acrescimoFinanceiro.HeaderText = ""
        Me.acrescimoFinanceiro.Name = "acrescimoFinanceiro"
        Me.acrescimoFinanceiro.ReadOnly = True
        Me.acrescimoFinanceiro.Width = 70
        '
        'incluirAcrescimo
        '
        Me.incluirAcrescimo.HeaderText = ""
        Me.incluirAcrescimo.Image = My.Resources.Resources.icons8_add_16
        Me.incluirAcrescimo.Name = "incluirAcrescimo"
        Me.incluirAcrescimo.ReadOnly = True
        Me.incluirAcrescimo.Width = 40
        '
        'cMktDesc
        '
        Me.cMktDesc.HeaderText = ""
        Me.cMktDesc.Name = "cMktDesc"
        Me.cMktDesc.ReadOnly = True
        Me.cMktDesc.Width = 70
        '
        'cMktDescValor
        '
        Me.cMktDescValor.HeaderText = ""
        Me.cMktDescValor.Name = "cMktDescValor"
        Me.cMktDescValor.ReadOnly = True
        Me.cMktDescValor.Width = 70
        '
        'cMktDescInclui
        '
        Me.cMktDescInclui.HeaderText = ""
        Me.cMktDescInclui.Image = My.Resources.Resources.icons8_add_16
        Me.cMktDescInclui.Name = "cMktDescInclui"
        Me.cMktDescInclui.ReadOnly = True
        Me.cMktDescInclui.Width = 40
        '
        'cMktAcrescimo
        '
        Me.cMktAcrescimo.HeaderText = ""
        Me.cMktAcrescimo.Name = "cMktAcrescimo"
        Me.cMktAcrescimo.ReadOnly = True
        Me.cMktAcrescimo.Width = 70
        '
        'cMktAcrescimoValor
        '
        Me.cMktAcrescimoValor.HeaderText = ""
        Me.cMktAcrescimoValor.Name = "cMktAcrescimoValor"
        Me.cMktAcrescimoValor.ReadOnly = True
        Me.cMktAcrescimoValor.Width = 70
        '
        'cMktAcrescimoInlclui
        '
        Me.cMktAcrescimoInlclui.HeaderText = ""
        Me.cMktAcrescimoInlclui.Image = My.Resources.Resources.icons8_add_16
        Me.cMktAcrescimoInlclui.Name = "cMktAcrescimoInlclui"
        Me.cMktAcrescimoInlclui.ReadOnly = True
        Me.cMktAcrescimoInlclui.Width = 40
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox6, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox5, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 319)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1054, 487)
        Me.TableLayoutPanel1.TabIndex = 12
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.pbxAdicionarNota)
        Me.GroupBox6.Controls.Add(Me.dtgDevolucao)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 246)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1048, 238)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Notas de Devolução:"
        '
        'pbxAdicionarNota
        '
        Me.pbxAdicionarNota.BackColor = System.Drawing.Color.Transparent
        Me.pbxAdicionarNota.Image = CType(resources.GetObject("pbxAdicionarNota.Image"), System.Drawing.Image)
        Me.pbxAdicionarNota.Location = New System.Drawing.Point(9, 21)
        Me.pbxAdicionarNota.Name = "pbxAdicionarNota"
        Me.pbxAdicionarNota.Size = New System.Drawing.Size(16, 16)
        Me.pbxAdicionarNota.TabIndex = 2
        Me.pbxAdicionarNota.TabStop = False
        '
        'dtgDevolucao
        '
        Me.dtgDevolucao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDevolucao.BackgroundColor = System.Drawing.Color.White
        Me.dtgDevolucao.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDevolucao.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dValido, Me.dRemover, Me.dNota, Me.dSerie, Me.dData, Me.dCnpj, Me.dCliente, Me.dQtde, Me.dFaturado, Me.dBase, Me.dRoyaltiesNota, Me.dRoyalties, Me.dRoyalties_Isentado, Me.dMarketing, Me.dRoyCob, Me.dMedia, Me.dNotaOrigem, Me.dDataOrigem, Me.dDiasCorridos, Me.dObs, Me.dRegraRoy, Me.dClassificacao, Me.dMktTrade, Me.dMktMidia, Me.dMktFranquia})
        Me.dtgDevolucao.Location = New System.Drawing.Point(7, 19)
        Me.dtgDevolucao.Name = "dtgDevolucao"
        Me.dtgDevolucao.RowHeadersVisible = False
        Me.dtgDevolucao.Size = New System.Drawing.Size(1035, 213)
        Me.dtgDevolucao.TabIndex = 1
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.pbxAdicionarSaida)
        Me.GroupBox5.Controls.Add(Me.dtgVendas)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1048, 237)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Notas de Vendas:"
        '
        'pbxAdicionarSaida
        '
        Me.pbxAdicionarSaida.BackColor = System.Drawing.Color.Transparent
        Me.pbxAdicionarSaida.Image = CType(resources.GetObject("pbxAdicionarSaida.Image"), System.Drawing.Image)
        Me.pbxAdicionarSaida.Location = New System.Drawing.Point(9, 20)
        Me.pbxAdicionarSaida.Name = "pbxAdicionarSaida"
        Me.pbxAdicionarSaida.Size = New System.Drawing.Size(16, 16)
        Me.pbxAdicionarSaida.TabIndex = 3
        Me.pbxAdicionarSaida.TabStop = False
        '
        'dtgVendas
        '
        Me.dtgVendas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgVendas.BackgroundColor = System.Drawing.Color.White
        Me.dtgVendas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgVendas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.vValido, Me.vRemover, Me.vNota, Me.vSerie, Me.vData, Me.vCnpj, Me.vCliente, Me.vQtde, Me.vFaturado, Me.vBase, Me.vRoyalties, Me.vRoyaltiesCobrado, Me.vRoyalties_Isentado, Me.vMedia, Me.vMarketing, Me.vRegraMkt, Me.vRoyaltiesCob, Me.vRegraAdc, Me.vObs, Me.vClassificacao, Me.vDesconto, Me.vCofins, Me.vSt, Me.vIcms, Me.vIpi, Me.vPis, Me.vFrete, Me.vMktTrade, Me.vMktMidia, Me.vMktFranquia})
        Me.dtgVendas.Location = New System.Drawing.Point(7, 20)
        Me.dtgVendas.Name = "dtgVendas"
        Me.dtgVendas.RowHeadersVisible = False
        Me.dtgVendas.Size = New System.Drawing.Size(1035, 211)
        Me.dtgVendas.TabIndex = 0
        '
        'vValido
        '
        Me.vValido.HeaderText = "Situação"
        Me.vValido.Name = "vValido"
        Me.vValido.Width = 60
        '
        'vRemover
        '
        Me.vRemover.HeaderText = "Remover"
        Me.vRemover.Image = My.Resources.Resources.erase16
        Me.vRemover.Name = "vRemover"
        Me.vRemover.ReadOnly = True
        Me.vRemover.Width = 60
        '
        'vNota
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.vNota.DefaultCellStyle = DataGridViewCellStyle23
        Me.vNota.HeaderText = "Nota"
        Me.vNota.Name = "vNota"
        Me.vNota.ReadOnly = True
        Me.vNota.Width = 80
        '
        'vSerie
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.vSerie.DefaultCellStyle = DataGridViewCellStyle24
        Me.vSerie.HeaderText = "Série"
        Me.vSerie.Name = "vSerie"
        Me.vSerie.ReadOnly = True
        Me.vSerie.Visible = False
        Me.vSerie.Width = 60
        '
        'vData
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.Format = "dd/MM/yyyy"
        Me.vData.DefaultCellStyle = DataGridViewCellStyle25
        Me.vData.HeaderText = "Data"
        Me.vData.Name = "vData"
        Me.vData.ReadOnly = True
        Me.vData.Width = 80
        '
        'vCnpj
        '
        Me.vCnpj.HeaderText = "Cnpj/Cpf"
        Me.vCnpj.Name = "vCnpj"
        Me.vCnpj.ReadOnly = True
        '
        'vCliente
        '
        Me.vCliente.HeaderText = "Cliente"
        Me.vCliente.Name = "vCliente"
        Me.vCliente.ReadOnly = True
        Me.vCliente.Width = 150
        '
        'vQtde
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "N0"
        Me.vQtde.DefaultCellStyle = DataGridViewCellStyle26
        Me.vQtde.HeaderText = "Qtde"
        Me.vQtde.Name = "vQtde"
        Me.vQtde.ReadOnly = True
        Me.vQtde.Width = 60
        '
        'vFaturado
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N2"
        Me.vFaturado.DefaultCellStyle = DataGridViewCellStyle27
        Me.vFaturado.HeaderText = "Faturado R$"
        Me.vFaturado.Name = "vFaturado"
        Me.vFaturado.ReadOnly = True
        Me.vFaturado.Width = 80
        '
        'vBase
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "N2"
        Me.vBase.DefaultCellStyle = DataGridViewCellStyle28
        Me.vBase.HeaderText = "Base Cálculo R$"
        Me.vBase.Name = "vBase"
        Me.vBase.ReadOnly = True
        Me.vBase.Width = 80
        '
        'vRoyalties
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        Me.vRoyalties.DefaultCellStyle = DataGridViewCellStyle29
        Me.vRoyalties.HeaderText = "Royalties R$"
        Me.vRoyalties.Name = "vRoyalties"
        Me.vRoyalties.ReadOnly = True
        Me.vRoyalties.Width = 80
        '
        'vRoyaltiesCobrado
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        Me.vRoyaltiesCobrado.DefaultCellStyle = DataGridViewCellStyle30
        Me.vRoyaltiesCobrado.HeaderText = "Cobrado R$"
        Me.vRoyaltiesCobrado.Name = "vRoyaltiesCobrado"
        Me.vRoyaltiesCobrado.ReadOnly = True
        Me.vRoyaltiesCobrado.Width = 80
        '
        'vRoyalties_Isentado
        '
        Me.vRoyalties_Isentado.HeaderText = "Isentado"
        Me.vRoyalties_Isentado.Name = "vRoyalties_Isentado"
        Me.vRoyalties_Isentado.Visible = False
        '
        'vMedia
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        Me.vMedia.DefaultCellStyle = DataGridViewCellStyle31
        Me.vMedia.HeaderText = "Média de Royalties (%)"
        Me.vMedia.Name = "vMedia"
        Me.vMedia.Width = 60
        '
        'vMarketing
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "N2"
        Me.vMarketing.DefaultCellStyle = DataGridViewCellStyle32
        Me.vMarketing.HeaderText = "Marketing R$"
        Me.vMarketing.Name = "vMarketing"
        Me.vMarketing.ReadOnly = True
        Me.vMarketing.Width = 80
        '
        'vRegraMkt
        '
        Me.vRegraMkt.HeaderText = "Regra Mkt"
        Me.vRegraMkt.Name = "vRegraMkt"
        Me.vRegraMkt.ReadOnly = True
        '
        'vRoyaltiesCob
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "N2"
        Me.vRoyaltiesCob.DefaultCellStyle = DataGridViewCellStyle33
        Me.vRoyaltiesCob.HeaderText = "Roy Cob R$"
        Me.vRoyaltiesCob.Name = "vRoyaltiesCob"
        Me.vRoyaltiesCob.ReadOnly = True
        '
        'vRegraAdc
        '
        Me.vRegraAdc.HeaderText = "Regra Adicional"
        Me.vRegraAdc.Name = "vRegraAdc"
        Me.vRegraAdc.ReadOnly = True
        '
        'vObs
        '
        Me.vObs.HeaderText = "Obs. Venda"
        Me.vObs.Name = "vObs"
        Me.vObs.ReadOnly = True
        Me.vObs.Width = 140
        '
        'vClassificacao
        '
        Me.vClassificacao.HeaderText = "Classificação"
        Me.vClassificacao.Name = "vClassificacao"
        Me.vClassificacao.ReadOnly = True
        Me.vClassificacao.Visible = False
        '
        'vDesconto
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "N2"
        Me.vDesconto.DefaultCellStyle = DataGridViewCellStyle34
        Me.vDesconto.HeaderText = "Desconto"
        Me.vDesconto.Name = "vDesconto"
        Me.vDesconto.ReadOnly = True
        Me.vDesconto.Visible = False
        '
        'vCofins
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "N2"
        Me.vCofins.DefaultCellStyle = DataGridViewCellStyle35
        Me.vCofins.HeaderText = "Cofins"
        Me.vCofins.Name = "vCofins"
        Me.vCofins.ReadOnly = True
        Me.vCofins.Visible = False
        '
        'vSt
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "N2"
        Me.vSt.DefaultCellStyle = DataGridViewCellStyle36
        Me.vSt.HeaderText = "St"
        Me.vSt.Name = "vSt"
        Me.vSt.ReadOnly = True
        Me.vSt.Visible = False
        '
        'vIcms
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Format = "N2"
        Me.vIcms.DefaultCellStyle = DataGridViewCellStyle37
        Me.vIcms.HeaderText = "Icms"
        Me.vIcms.Name = "vIcms"
        Me.vIcms.ReadOnly = True
        Me.vIcms.Visible = False
        '
        'vIpi
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle38.Format = "N2"
        Me.vIpi.DefaultCellStyle = DataGridViewCellStyle38
        Me.vIpi.HeaderText = "Ipi"
        Me.vIpi.Name = "vIpi"
        Me.vIpi.ReadOnly = True
        Me.vIpi.Visible = False
        '
        'vPis
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle39.Format = "N2"
        Me.vPis.DefaultCellStyle = DataGridViewCellStyle39
        Me.vPis.HeaderText = "Pis"
        Me.vPis.Name = "vPis"
        Me.vPis.ReadOnly = True
        Me.vPis.Visible = False
        '
        'vFrete
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.Format = "N2"
        Me.vFrete.DefaultCellStyle = DataGridViewCellStyle40
        Me.vFrete.HeaderText = "Frete"
        Me.vFrete.Name = "vFrete"
        Me.vFrete.ReadOnly = True
        Me.vFrete.Visible = False
        '
        'vMktTrade
        '
        Me.vMktTrade.HeaderText = "Mkt Trade"
        Me.vMktTrade.Name = "vMktTrade"
        Me.vMktTrade.ReadOnly = True
        Me.vMktTrade.Visible = False
        '
        'vMktMidia
        '
        Me.vMktMidia.HeaderText = "Mkt Midia"
        Me.vMktMidia.Name = "vMktMidia"
        Me.vMktMidia.ReadOnly = True
        Me.vMktMidia.Visible = False
        '
        'vMktFranquia
        '
        Me.vMktFranquia.HeaderText = "Mkt Franquia"
        Me.vMktFranquia.Name = "vMktFranquia"
        Me.vMktFranquia.ReadOnly = True
        Me.vMktFranquia.Visible = False
        '
        'ImageListXML
        '
        Me.ImageListXML.ImageStream = CType(resources.GetObject("ImageListXML.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListXML.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListXML.Images.SetKeyName(0, "bullet-green.png")
        Me.ImageListXML.Images.SetKeyName(1, "bullet-yellow.png")
        Me.ImageListXML.Images.SetKeyName(2, "bullet-red.png")
        Me.ImageListXML.Images.SetKeyName(3, "bullet-black.png")
        Me.ImageListXML.Images.SetKeyName(4, "bullet-grey.png")
        Me.ImageListXML.Images.SetKeyName(5, "bullet-blue.png")
        '
        'txtDiasDevolucao
        '
        Me.txtDiasDevolucao.Location = New System.Drawing.Point(906, 14)
        Me.txtDiasDevolucao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDiasDevolucao.Name = "txtDiasDevolucao"
        Me.txtDiasDevolucao.Size = New System.Drawing.Size(37, 20)
        Me.txtDiasDevolucao.TabIndex = 18
        Me.txtDiasDevolucao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(813, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Dias Devolução:"
        '
        'txtDiasTroca
        '
        Me.txtDiasTroca.Location = New System.Drawing.Point(1018, 14)
        Me.txtDiasTroca.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDiasTroca.Name = "txtDiasTroca"
        Me.txtDiasTroca.Size = New System.Drawing.Size(37, 20)
        Me.txtDiasTroca.TabIndex = 20
        Me.txtDiasTroca.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(948, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 16)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Dias Troca:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dtgRegraDev)
        Me.GroupBox3.Location = New System.Drawing.Point(463, 813)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(436, 143)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Obs. Devoluções:"
        '
        'dtgRegraDev
        '
        Me.dtgRegraDev.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgRegraDev.BackgroundColor = System.Drawing.Color.White
        Me.dtgRegraDev.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgRegraDev.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.regraDevolucao, Me.valorRoyalties})
        Me.dtgRegraDev.Location = New System.Drawing.Point(5, 19)
        Me.dtgRegraDev.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgRegraDev.Name = "dtgRegraDev"
        Me.dtgRegraDev.RowHeadersVisible = False
        Me.dtgRegraDev.Size = New System.Drawing.Size(425, 117)
        Me.dtgRegraDev.TabIndex = 0
        '
        'regraDevolucao
        '
        Me.regraDevolucao.HeaderText = "Observação"
        Me.regraDevolucao.Name = "regraDevolucao"
        Me.regraDevolucao.ReadOnly = True
        Me.regraDevolucao.Width = 340
        '
        'valorRoyalties
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.Format = "N2"
        Me.valorRoyalties.DefaultCellStyle = DataGridViewCellStyle41
        Me.valorRoyalties.HeaderText = "Royalties R$"
        Me.valorRoyalties.Name = "valorRoyalties"
        Me.valorRoyalties.ReadOnly = True
        Me.valorRoyalties.Width = 80
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 226)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Total de Royalties:"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Green
        Me.lblTotal.Location = New System.Drawing.Point(121, 221)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(16, 22)
        Me.lblTotal.TabIndex = 14
        Me.lblTotal.Text = "."
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 40
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Image = CType(resources.GetObject("DataGridViewImageColumn2.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Width = 40
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.HeaderText = "Remover"
        Me.DataGridViewImageColumn3.Image = My.Resources.Resources.erase16
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        Me.DataGridViewImageColumn3.Width = 60
        '
        'DataGridViewImageColumn4
        '
        Me.DataGridViewImageColumn4.HeaderText = "Remover"
        Me.DataGridViewImageColumn4.Image = My.Resources.Resources.erase16
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        Me.DataGridViewImageColumn4.ReadOnly = True
        Me.DataGridViewImageColumn4.Width = 60
        '
        'DataGridViewImageColumn5
        '
        Me.DataGridViewImageColumn5.HeaderText = "Remover"
        Me.DataGridViewImageColumn5.Image = My.Resources.Resources.erase16
        Me.DataGridViewImageColumn5.Name = "DataGridViewImageColumn5"
        Me.DataGridViewImageColumn5.ReadOnly = True
        Me.DataGridViewImageColumn5.Width = 60
        '
        'DataGridViewImageColumn6
        '
        Me.DataGridViewImageColumn6.HeaderText = "Remover"
        Me.DataGridViewImageColumn6.Image = My.Resources.Resources.erase16
        Me.DataGridViewImageColumn6.Name = "DataGridViewImageColumn6"
        Me.DataGridViewImageColumn6.ReadOnly = True
        Me.DataGridViewImageColumn6.Width = 60
        '
        'btnSalvar
        '
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(939, 993)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(124, 48)
        Me.btnSalvar.TabIndex = 26
        Me.btnSalvar.Text = "Confirmar Fechamento"
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'btnAntecipacao
        '
        Me.btnAntecipacao.Image = My.Resources.Resources.edit
        Me.btnAntecipacao.Location = New System.Drawing.Point(680, 994)
        Me.btnAntecipacao.Name = "btnAntecipacao"
        Me.btnAntecipacao.Size = New System.Drawing.Size(124, 48)
        Me.btnAntecipacao.TabIndex = 4
        Me.btnAntecipacao.Text = "Antecipação"
        Me.btnAntecipacao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAntecipacao.UseVisualStyleBackColor = True
        '
        'btnGerarRelatorio
        '
        Me.btnGerarRelatorio.Image = CType(resources.GetObject("btnGerarRelatorio.Image"), System.Drawing.Image)
        Me.btnGerarRelatorio.Location = New System.Drawing.Point(549, 994)
        Me.btnGerarRelatorio.Name = "btnGerarRelatorio"
        Me.btnGerarRelatorio.Size = New System.Drawing.Size(125, 48)
        Me.btnGerarRelatorio.TabIndex = 24
        Me.btnGerarRelatorio.Text = "Imprimir Prévia"
        Me.btnGerarRelatorio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGerarRelatorio.UseVisualStyleBackColor = True
        '
        'btnRegistrarPrevia
        '
        Me.btnRegistrarPrevia.Image = CType(resources.GetObject("btnRegistrarPrevia.Image"), System.Drawing.Image)
        Me.btnRegistrarPrevia.Location = New System.Drawing.Point(810, 993)
        Me.btnRegistrarPrevia.Name = "btnRegistrarPrevia"
        Me.btnRegistrarPrevia.Size = New System.Drawing.Size(124, 48)
        Me.btnRegistrarPrevia.TabIndex = 25
        Me.btnRegistrarPrevia.Text = "Registrar Prévia"
        Me.btnRegistrarPrevia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRegistrarPrevia.UseVisualStyleBackColor = True
        '
        'btnCancelarPrevia
        '
        Me.btnCancelarPrevia.Image = My.Resources.Resources.cancel
        Me.btnCancelarPrevia.Location = New System.Drawing.Point(809, 978)
        Me.btnCancelarPrevia.Name = "btnCancelarPrevia"
        Me.btnCancelarPrevia.Size = New System.Drawing.Size(124, 48)
        Me.btnCancelarPrevia.TabIndex = 27
        Me.btnCancelarPrevia.Text = "Cancelar Previa"
        Me.btnCancelarPrevia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelarPrevia.UseVisualStyleBackColor = True
        '
        'dValido
        '
        Me.dValido.HeaderText = "Situação"
        Me.dValido.Name = "dValido"
        Me.dValido.ReadOnly = True
        Me.dValido.Width = 60
        '
        'dRemover
        '
        Me.dRemover.HeaderText = "Remover"
        Me.dRemover.Image = My.Resources.Resources.erase16
        Me.dRemover.Name = "dRemover"
        Me.dRemover.ReadOnly = True
        Me.dRemover.Width = 60
        '
        'dNota
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dNota.DefaultCellStyle = DataGridViewCellStyle42
        Me.dNota.HeaderText = "Nota"
        Me.dNota.Name = "dNota"
        Me.dNota.ReadOnly = True
        Me.dNota.Width = 80
        '
        'dSerie
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dSerie.DefaultCellStyle = DataGridViewCellStyle43
        Me.dSerie.HeaderText = "Série"
        Me.dSerie.Name = "dSerie"
        Me.dSerie.ReadOnly = True
        Me.dSerie.Visible = False
        Me.dSerie.Width = 60
        '
        'dData
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dData.DefaultCellStyle = DataGridViewCellStyle44
        Me.dData.HeaderText = "Data"
        Me.dData.Name = "dData"
        Me.dData.ReadOnly = True
        Me.dData.Width = 80
        '
        'dCnpj
        '
        Me.dCnpj.HeaderText = "Cnpj/Cpf"
        Me.dCnpj.Name = "dCnpj"
        Me.dCnpj.ReadOnly = True
        '
        'dCliente
        '
        Me.dCliente.HeaderText = "Cliente"
        Me.dCliente.Name = "dCliente"
        Me.dCliente.ReadOnly = True
        Me.dCliente.Width = 150
        '
        'dQtde
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "N0"
        Me.dQtde.DefaultCellStyle = DataGridViewCellStyle45
        Me.dQtde.HeaderText = "Qtde"
        Me.dQtde.Name = "dQtde"
        Me.dQtde.ReadOnly = True
        Me.dQtde.Width = 60
        '
        'dFaturado
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle46.Format = "N2"
        Me.dFaturado.DefaultCellStyle = DataGridViewCellStyle46
        Me.dFaturado.HeaderText = "Devolvido R$"
        Me.dFaturado.Name = "dFaturado"
        Me.dFaturado.ReadOnly = True
        Me.dFaturado.Width = 80
        '
        'dBase
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.Format = "N2"
        Me.dBase.DefaultCellStyle = DataGridViewCellStyle47
        Me.dBase.HeaderText = "Base Cálculo R$"
        Me.dBase.Name = "dBase"
        Me.dBase.ReadOnly = True
        Me.dBase.Width = 80
        '
        'dRoyaltiesNota
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle48.Format = "N2"
        Me.dRoyaltiesNota.DefaultCellStyle = DataGridViewCellStyle48
        Me.dRoyaltiesNota.HeaderText = "Royalties Nota R$"
        Me.dRoyaltiesNota.Name = "dRoyaltiesNota"
        Me.dRoyaltiesNota.ReadOnly = True
        Me.dRoyaltiesNota.Width = 80
        '
        'dRoyalties
        '
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle49.Format = "N2"
        Me.dRoyalties.DefaultCellStyle = DataGridViewCellStyle49
        Me.dRoyalties.HeaderText = "Royalties Devolução R$"
        Me.dRoyalties.Name = "dRoyalties"
        Me.dRoyalties.ReadOnly = True
        Me.dRoyalties.Width = 80
        '
        'dRoyalties_Isentado
        '
        Me.dRoyalties_Isentado.HeaderText = "Isentado"
        Me.dRoyalties_Isentado.Name = "dRoyalties_Isentado"
        Me.dRoyalties_Isentado.Visible = False
        '
        'dMarketing
        '
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle50.Format = "N2"
        Me.dMarketing.DefaultCellStyle = DataGridViewCellStyle50
        Me.dMarketing.HeaderText = "Marketing R$"
        Me.dMarketing.Name = "dMarketing"
        Me.dMarketing.ReadOnly = True
        Me.dMarketing.Width = 80
        '
        'dRoyCob
        '
        Me.dRoyCob.HeaderText = "Roy COB"
        Me.dRoyCob.Name = "dRoyCOB"
        Me.dRoyCob.ReadOnly = True
        '
        'dMedia
        '
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle51.Format = "N2"
        Me.dMedia.DefaultCellStyle = DataGridViewCellStyle51
        Me.dMedia.HeaderText = "Média de Royalties (%)"
        Me.dMedia.Name = "dMedia"
        Me.dMedia.ReadOnly = True
        Me.dMedia.Visible = False
        Me.dMedia.Width = 60
        '
        'dNotaOrigem
        '
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dNotaOrigem.DefaultCellStyle = DataGridViewCellStyle52
        Me.dNotaOrigem.HeaderText = "Nota Origem"
        Me.dNotaOrigem.Name = "dNotaOrigem"
        Me.dNotaOrigem.ReadOnly = True
        Me.dNotaOrigem.Width = 80
        '
        'dDataOrigem
        '
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dDataOrigem.DefaultCellStyle = DataGridViewCellStyle53
        Me.dDataOrigem.HeaderText = "Data Origem"
        Me.dDataOrigem.Name = "dDataOrigem"
        Me.dDataOrigem.ReadOnly = True
        Me.dDataOrigem.Width = 80
        '
        'dDiasCorridos
        '
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dDiasCorridos.DefaultCellStyle = DataGridViewCellStyle54
        Me.dDiasCorridos.HeaderText = "Dias Corridos"
        Me.dDiasCorridos.Name = "dDiasCorridos"
        Me.dDiasCorridos.ReadOnly = True
        Me.dDiasCorridos.Width = 60
        '
        'dObs
        '
        Me.dObs.HeaderText = "Obs. Devolução"
        Me.dObs.Name = "dObs"
        Me.dObs.ReadOnly = True
        Me.dObs.Width = 140
        '
        'dRegraRoy
        '
        Me.dRegraRoy.HeaderText = "RegraRoy"
        Me.dRegraRoy.Name = "dRegraRoy"
        Me.dRegraRoy.ReadOnly = True
        Me.dRegraRoy.Visible = False
        '
        'dClassificacao
        '
        Me.dClassificacao.HeaderText = "Classificação"
        Me.dClassificacao.Name = "dClassificacao"
        Me.dClassificacao.ReadOnly = True
        Me.dClassificacao.Visible = False
        '
        'dMktTrade
        '
        Me.dMktTrade.HeaderText = "Mkt Trade"
        Me.dMktTrade.Name = "dMktTrade"
        Me.dMktTrade.ReadOnly = True
        Me.dMktTrade.Visible = False
        '
        'dMktMidia
        '
        Me.dMktMidia.HeaderText = "Mkt Midia"
        Me.dMktMidia.Name = "dMktMidia"
        Me.dMktMidia.ReadOnly = True
        Me.dMktMidia.Visible = False
        '
        'dMktFranquia
        '
        Me.dMktFranquia.HeaderText = "Mkt Franquia"
        Me.dMktFranquia.Name = "dMktFranquia"
        Me.dMktFranquia.ReadOnly = True
        Me.dMktFranquia.Visible = False
        '
        'frmFechamentoLicenciado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1075, 1061)
        Me.Controls.Add(Me.btnCancelarPrevia)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnAntecipacao)
        Me.Controls.Add(Me.btnGerarRelatorio)
        Me.Controls.Add(Me.txtDiasTroca)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDiasDevolucao)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtRoyaltiesPadrao)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAnoMes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLicenciado)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnRegistrarPrevia)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmFechamentoLicenciado"
        Me.Text = "Fechamento Licenciado"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgRegraVenda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dtgResumo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dtgAjusteFinanceiro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.pbxAdicionarNota, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgDevolucao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.pbxAdicionarSaida, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgVendas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dtgRegraDev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
