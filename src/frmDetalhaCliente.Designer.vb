Partial Class frmDetalhaCliente
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetalhaCliente))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbxAtual = New System.Windows.Forms.GroupBox()
        Me.txtDataSitReceita = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtMotivoSituacaoEspecial = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtSituacaoEspecial = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtUltimaConsulta = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtSituacaoReceita = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cbxPais = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkBloqueioCanadaEPI = New System.Windows.Forms.CheckBox()
        Me.btnObservacoes = New System.Windows.Forms.Button()
        Me.chkGrandeMercado = New System.Windows.Forms.CheckBox()
        Me.chkSellOut = New System.Windows.Forms.CheckBox()
        Me.txtValorServidor = New System.Windows.Forms.TextBox()
        Me.lblServidor = New System.Windows.Forms.Label()
        Me.txtPercMkt = New System.Windows.Forms.TextBox()
        Me.lblMkt = New System.Windows.Forms.Label()
        Me.txtPercRoy = New System.Windows.Forms.TextBox()
        Me.lblPercRoy = New System.Windows.Forms.Label()
        Me.txtDataReceita = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.chkConsultarReceita = New System.Windows.Forms.CheckBox()
        Me.txtAtividadesSecundarias = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtAtividadePrimaria = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ckAtivo = New System.Windows.Forms.CheckBox()
        Me.txtNomeFantasia = New System.Windows.Forms.TextBox()
        Me.lbNomeFantasia = New System.Windows.Forms.Label()
        Me.btnExportarPDF = New System.Windows.Forms.Button()
        Me.txtRua = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnConsultarReceita = New System.Windows.Forms.Button()
        Me.txtTelefone = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.cbxParceiro = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxClassificacao = New System.Windows.Forms.ComboBox()
        Me.txtCEP = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDataAlteracao = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDataSitEspecial = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCnpjCpf = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRazaoSocial = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbxRevisao1 = New System.Windows.Forms.GroupBox()
        Me.cbxClassificacaoAux = New System.Windows.Forms.ComboBox()
        Me.txtRua2 = New System.Windows.Forms.TextBox()
        Me.txtRua1 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtRua3 = New System.Windows.Forms.TextBox()
        Me.txtTelefone2 = New System.Windows.Forms.TextBox()
        Me.txtTelefone3 = New System.Windows.Forms.TextBox()
        Me.txtTelefone1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtEmail2 = New System.Windows.Forms.TextBox()
        Me.txtEmail3 = New System.Windows.Forms.TextBox()
        Me.txtEmail1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbxRevisao3 = New System.Windows.Forms.ComboBox()
        Me.cbxRevisao2 = New System.Windows.Forms.ComboBox()
        Me.cbxRevisao1 = New System.Windows.Forms.ComboBox()
        Me.txtData2 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtData3 = New System.Windows.Forms.TextBox()
        Me.txtData1 = New System.Windows.Forms.TextBox()
        Me.txtCEP2 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtBairro2 = New System.Windows.Forms.TextBox()
        Me.txtCEP1 = New System.Windows.Forms.TextBox()
        Me.txtCidade2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtCEP3 = New System.Windows.Forms.TextBox()
        Me.txtBairro1 = New System.Windows.Forms.TextBox()
        Me.txtEstado2 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtBairro3 = New System.Windows.Forms.TextBox()
        Me.txtCidade1 = New System.Windows.Forms.TextBox()
        Me.txtParceiro2 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtClassificacao2 = New System.Windows.Forms.TextBox()
        Me.txtEstado1 = New System.Windows.Forms.TextBox()
        Me.txtCidade3 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtParceiro1 = New System.Windows.Forms.TextBox()
        Me.txtCnpj2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtEstado3 = New System.Windows.Forms.TextBox()
        Me.txtClassificacao1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtRazaoSocial2 = New System.Windows.Forms.TextBox()
        Me.txtParceiro3 = New System.Windows.Forms.TextBox()
        Me.txtCnpj1 = New System.Windows.Forms.TextBox()
        Me.txtClassificacao3 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtRazaoSocial1 = New System.Windows.Forms.TextBox()
        Me.txtCnpj3 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtRazaoSocial3 = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpgDados = New System.Windows.Forms.TabPage()
        Me.tpgRevisoes = New System.Windows.Forms.TabPage()
        Me.gbxLicenciados = New System.Windows.Forms.GroupBox()
        Me.dtgLicenciados = New System.Windows.Forms.DataGridView()
        Me.cLicenciado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPrimeiraCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUltimaCompra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPrimeiroPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUltimoPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAnexos = New System.Windows.Forms.Button()
        Me.gbxAtual.SuspendLayout()
        Me.gbxRevisao1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpgDados.SuspendLayout()
        Me.tpgRevisoes.SuspendLayout()
        Me.gbxLicenciados.SuspendLayout()
        CType(Me.dtgLicenciados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxAtual
        '
        Me.gbxAtual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxAtual.Controls.Add(Me.btnAnexos)
        Me.gbxAtual.Controls.Add(Me.txtDataSitReceita)
        Me.gbxAtual.Controls.Add(Me.Label34)
        Me.gbxAtual.Controls.Add(Me.txtMotivoSituacaoEspecial)
        Me.gbxAtual.Controls.Add(Me.Label33)
        Me.gbxAtual.Controls.Add(Me.txtSituacaoEspecial)
        Me.gbxAtual.Controls.Add(Me.Label32)
        Me.gbxAtual.Controls.Add(Me.txtUltimaConsulta)
        Me.gbxAtual.Controls.Add(Me.Label31)
        Me.gbxAtual.Controls.Add(Me.txtSituacaoReceita)
        Me.gbxAtual.Controls.Add(Me.Label30)
        Me.gbxAtual.Controls.Add(Me.cbxPais)
        Me.gbxAtual.Controls.Add(Me.Label29)
        Me.gbxAtual.Controls.Add(Me.chkBloqueioCanadaEPI)
        Me.gbxAtual.Controls.Add(Me.btnObservacoes)
        Me.gbxAtual.Controls.Add(Me.chkGrandeMercado)
        Me.gbxAtual.Controls.Add(Me.chkSellOut)
        Me.gbxAtual.Controls.Add(Me.txtValorServidor)
        Me.gbxAtual.Controls.Add(Me.lblServidor)
        Me.gbxAtual.Controls.Add(Me.txtPercMkt)
        Me.gbxAtual.Controls.Add(Me.lblMkt)
        Me.gbxAtual.Controls.Add(Me.txtPercRoy)
        Me.gbxAtual.Controls.Add(Me.lblPercRoy)
        Me.gbxAtual.Controls.Add(Me.txtDataReceita)
        Me.gbxAtual.Controls.Add(Me.Label28)
        Me.gbxAtual.Controls.Add(Me.chkConsultarReceita)
        Me.gbxAtual.Controls.Add(Me.txtAtividadesSecundarias)
        Me.gbxAtual.Controls.Add(Me.Label27)
        Me.gbxAtual.Controls.Add(Me.txtAtividadePrimaria)
        Me.gbxAtual.Controls.Add(Me.Label6)
        Me.gbxAtual.Controls.Add(Me.ckAtivo)
        Me.gbxAtual.Controls.Add(Me.txtNomeFantasia)
        Me.gbxAtual.Controls.Add(Me.lbNomeFantasia)
        Me.gbxAtual.Controls.Add(Me.btnExportarPDF)
        Me.gbxAtual.Controls.Add(Me.txtRua)
        Me.gbxAtual.Controls.Add(Me.Label25)
        Me.gbxAtual.Controls.Add(Me.btnConsultarReceita)
        Me.gbxAtual.Controls.Add(Me.txtTelefone)
        Me.gbxAtual.Controls.Add(Me.Label4)
        Me.gbxAtual.Controls.Add(Me.txtEmail)
        Me.gbxAtual.Controls.Add(Me.Label9)
        Me.gbxAtual.Controls.Add(Me.btnSalvar)
        Me.gbxAtual.Controls.Add(Me.cbxParceiro)
        Me.gbxAtual.Controls.Add(Me.Label2)
        Me.gbxAtual.Controls.Add(Me.cbxClassificacao)
        Me.gbxAtual.Controls.Add(Me.txtCEP)
        Me.gbxAtual.Controls.Add(Me.Label13)
        Me.gbxAtual.Controls.Add(Me.txtBairro)
        Me.gbxAtual.Controls.Add(Me.Label12)
        Me.gbxAtual.Controls.Add(Me.txtCidade)
        Me.gbxAtual.Controls.Add(Me.Label11)
        Me.gbxAtual.Controls.Add(Me.txtEstado)
        Me.gbxAtual.Controls.Add(Me.Label10)
        Me.gbxAtual.Controls.Add(Me.txtDataAlteracao)
        Me.gbxAtual.Controls.Add(Me.Label8)
        Me.gbxAtual.Controls.Add(Me.txtDataSitEspecial)
        Me.gbxAtual.Controls.Add(Me.Label7)
        Me.gbxAtual.Controls.Add(Me.Label5)
        Me.gbxAtual.Controls.Add(Me.txtCnpjCpf)
        Me.gbxAtual.Controls.Add(Me.Label3)
        Me.gbxAtual.Controls.Add(Me.txtRazaoSocial)
        Me.gbxAtual.Controls.Add(Me.Label1)
        Me.gbxAtual.Location = New System.Drawing.Point(9, 7)
        Me.gbxAtual.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxAtual.Name = "gbxAtual"
        Me.gbxAtual.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxAtual.Size = New System.Drawing.Size(997, 546)
        Me.gbxAtual.TabIndex = 0
        Me.gbxAtual.TabStop = False
        Me.gbxAtual.Text = "Dados Atuais"
        '
        'txtDataSitReceita
        '
        Me.txtDataSitReceita.BackColor = System.Drawing.Color.White
        Me.txtDataSitReceita.Location = New System.Drawing.Point(424, 254)
        Me.txtDataSitReceita.Name = "txtDataSitReceita"
        Me.txtDataSitReceita.ReadOnly = True
        Me.txtDataSitReceita.Size = New System.Drawing.Size(258, 20)
        Me.txtDataSitReceita.TabIndex = 85
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(316, 258)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(92, 16)
        Me.Label34.TabIndex = 86
        Me.Label34.Text = "Data Sit Receita:"
        '
        'txtMotivoSituacaoEspecial
        '
        Me.txtMotivoSituacaoEspecial.BackColor = System.Drawing.Color.White
        Me.txtMotivoSituacaoEspecial.Location = New System.Drawing.Point(806, 253)
        Me.txtMotivoSituacaoEspecial.Name = "txtMotivoSituacaoEspecial"
        Me.txtMotivoSituacaoEspecial.ReadOnly = True
        Me.txtMotivoSituacaoEspecial.Size = New System.Drawing.Size(184, 20)
        Me.txtMotivoSituacaoEspecial.TabIndex = 83
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(712, 256)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 16)
        Me.Label33.TabIndex = 84
        Me.Label33.Text = "Motivo:"
        '
        'txtSituacaoEspecial
        '
        Me.txtSituacaoEspecial.BackColor = System.Drawing.Color.White
        Me.txtSituacaoEspecial.Location = New System.Drawing.Point(111, 280)
        Me.txtSituacaoEspecial.Name = "txtSituacaoEspecial"
        Me.txtSituacaoEspecial.ReadOnly = True
        Me.txtSituacaoEspecial.Size = New System.Drawing.Size(184, 20)
        Me.txtSituacaoEspecial.TabIndex = 81
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(8, 283)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(97, 16)
        Me.Label32.TabIndex = 82
        Me.Label32.Text = "Situação Especial:"
        '
        'txtUltimaConsulta
        '
        Me.txtUltimaConsulta.BackColor = System.Drawing.Color.White
        Me.txtUltimaConsulta.Location = New System.Drawing.Point(111, 228)
        Me.txtUltimaConsulta.Name = "txtUltimaConsulta"
        Me.txtUltimaConsulta.ReadOnly = True
        Me.txtUltimaConsulta.Size = New System.Drawing.Size(184, 20)
        Me.txtUltimaConsulta.TabIndex = 79
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 231)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(88, 16)
        Me.Label31.TabIndex = 80
        Me.Label31.Text = "Ultima Consulta:"
        '
        'txtSituacaoReceita
        '
        Me.txtSituacaoReceita.BackColor = System.Drawing.Color.White
        Me.txtSituacaoReceita.Location = New System.Drawing.Point(111, 254)
        Me.txtSituacaoReceita.Name = "txtSituacaoReceita"
        Me.txtSituacaoReceita.ReadOnly = True
        Me.txtSituacaoReceita.Size = New System.Drawing.Size(184, 20)
        Me.txtSituacaoReceita.TabIndex = 77
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 257)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(95, 16)
        Me.Label30.TabIndex = 78
        Me.Label30.Text = "Situação Receita:"
        '
        'cbxPais
        '
        Me.cbxPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPais.FormattingEnabled = True
        Me.cbxPais.Items.AddRange(New Object() {"", "Sim", "Não"})
        Me.cbxPais.Location = New System.Drawing.Point(111, 128)
        Me.cbxPais.Name = "cbxPais"
        Me.cbxPais.Size = New System.Drawing.Size(194, 24)
        Me.cbxPais.TabIndex = 75
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 136)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(30, 16)
        Me.Label29.TabIndex = 76
        Me.Label29.Text = "País:"
        '
        'chkBloqueioCanadaEPI
        '
        Me.chkBloqueioCanadaEPI.AutoSize = True
        Me.chkBloqueioCanadaEPI.Location = New System.Drawing.Point(11, 451)
        Me.chkBloqueioCanadaEPI.Name = "chkBloqueioCanadaEPI"
        Me.chkBloqueioCanadaEPI.Size = New System.Drawing.Size(126, 20)
        Me.chkBloqueioCanadaEPI.TabIndex = 74
        Me.chkBloqueioCanadaEPI.Text = "Bloqueio Canadá EPI"
        Me.chkBloqueioCanadaEPI.UseVisualStyleBackColor = True
        '
        'btnObservacoes
        '
        Me.btnObservacoes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnObservacoes.Image = My.Resources.Resources.observacao16
        Me.btnObservacoes.Location = New System.Drawing.Point(891, 405)
        Me.btnObservacoes.Name = "btnObservacoes"
        Me.btnObservacoes.Size = New System.Drawing.Size(100, 40)
        Me.btnObservacoes.TabIndex = 73
        Me.btnObservacoes.Text = "Observações"
        Me.btnObservacoes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnObservacoes.UseVisualStyleBackColor = True
        '
        'chkGrandeMercado
        '
        Me.chkGrandeMercado.AutoSize = True
        Me.chkGrandeMercado.Location = New System.Drawing.Point(11, 425)
        Me.chkGrandeMercado.Name = "chkGrandeMercado"
        Me.chkGrandeMercado.Size = New System.Drawing.Size(293, 20)
        Me.chkGrandeMercado.TabIndex = 54
        Me.chkGrandeMercado.Text = "Bloqueio p/ licenciados exclusivos do grande mercado"
        Me.chkGrandeMercado.UseVisualStyleBackColor = True
        '
        'chkSellOut
        '
        Me.chkSellOut.AutoSize = True
        Me.chkSellOut.Location = New System.Drawing.Point(11, 399)
        Me.chkSellOut.Name = "chkSellOut"
        Me.chkSellOut.Size = New System.Drawing.Size(116, 20)
        Me.chkSellOut.TabIndex = 53
        Me.chkSellOut.Text = "Cobrar no Sell Out"
        Me.chkSellOut.UseVisualStyleBackColor = True
        '
        'txtValorServidor
        '
        Me.txtValorServidor.BackColor = System.Drawing.Color.White
        Me.txtValorServidor.Location = New System.Drawing.Point(424, 501)
        Me.txtValorServidor.Name = "txtValorServidor"
        Me.txtValorServidor.Size = New System.Drawing.Size(43, 20)
        Me.txtValorServidor.TabIndex = 51
        '
        'lblServidor
        '
        Me.lblServidor.AutoSize = True
        Me.lblServidor.Location = New System.Drawing.Point(316, 504)
        Me.lblServidor.Name = "lblServidor"
        Me.lblServidor.Size = New System.Drawing.Size(81, 16)
        Me.lblServidor.TabIndex = 52
        Me.lblServidor.Text = "Valor Servidor:"
        '
        'txtPercMkt
        '
        Me.txtPercMkt.BackColor = System.Drawing.Color.White
        Me.txtPercMkt.Location = New System.Drawing.Point(424, 470)
        Me.txtPercMkt.Name = "txtPercMkt"
        Me.txtPercMkt.Size = New System.Drawing.Size(43, 20)
        Me.txtPercMkt.TabIndex = 49
        '
        'lblMkt
        '
        Me.lblMkt.AutoSize = True
        Me.lblMkt.Location = New System.Drawing.Point(316, 474)
        Me.lblMkt.Name = "lblMkt"
        Me.lblMkt.Size = New System.Drawing.Size(87, 16)
        Me.lblMkt.TabIndex = 50
        Me.lblMkt.Text = "Perc Marketing:"
        '
        'txtPercRoy
        '
        Me.txtPercRoy.BackColor = System.Drawing.Color.White
        Me.txtPercRoy.Location = New System.Drawing.Point(424, 440)
        Me.txtPercRoy.Name = "txtPercRoy"
        Me.txtPercRoy.Size = New System.Drawing.Size(43, 20)
        Me.txtPercRoy.TabIndex = 47
        '
        'lblPercRoy
        '
        Me.lblPercRoy.AutoSize = True
        Me.lblPercRoy.Location = New System.Drawing.Point(316, 443)
        Me.lblPercRoy.Name = "lblPercRoy"
        Me.lblPercRoy.Size = New System.Drawing.Size(85, 16)
        Me.lblPercRoy.TabIndex = 48
        Me.lblPercRoy.Text = "Perc. Royalties:"
        '
        'txtDataReceita
        '
        Me.txtDataReceita.BackColor = System.Drawing.Color.White
        Me.txtDataReceita.Location = New System.Drawing.Point(111, 323)
        Me.txtDataReceita.Name = "txtDataReceita"
        Me.txtDataReceita.ReadOnly = True
        Me.txtDataReceita.Size = New System.Drawing.Size(148, 20)
        Me.txtDataReceita.TabIndex = 45
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 325)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(107, 16)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Data Receitas Mas.:"
        '
        'chkConsultarReceita
        '
        Me.chkConsultarReceita.AutoSize = True
        Me.chkConsultarReceita.Location = New System.Drawing.Point(11, 503)
        Me.chkConsultarReceita.Name = "chkConsultarReceita"
        Me.chkConsultarReceita.Size = New System.Drawing.Size(75, 20)
        Me.chkConsultarReceita.TabIndex = 44
        Me.chkConsultarReceita.Text = "Ignore DB"
        Me.chkConsultarReceita.UseVisualStyleBackColor = True
        '
        'txtAtividadesSecundarias
        '
        Me.txtAtividadesSecundarias.Location = New System.Drawing.Point(429, 186)
        Me.txtAtividadesSecundarias.Multiline = True
        Me.txtAtividadesSecundarias.Name = "txtAtividadesSecundarias"
        Me.txtAtividadesSecundarias.Size = New System.Drawing.Size(253, 18)
        Me.txtAtividadesSecundarias.TabIndex = 42
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(316, 188)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(97, 16)
        Me.Label27.TabIndex = 43
        Me.Label27.Text = "Ativ. Secundárias:"
        '
        'txtAtividadePrimaria
        '
        Me.txtAtividadePrimaria.Location = New System.Drawing.Point(111, 186)
        Me.txtAtividadePrimaria.Multiline = True
        Me.txtAtividadePrimaria.Name = "txtAtividadePrimaria"
        Me.txtAtividadePrimaria.Size = New System.Drawing.Size(193, 18)
        Me.txtAtividadePrimaria.TabIndex = 40
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 188)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 16)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Ativ. Principal:"
        '
        'ckAtivo
        '
        Me.ckAtivo.AutoSize = True
        Me.ckAtivo.Location = New System.Drawing.Point(11, 477)
        Me.ckAtivo.Name = "ckAtivo"
        Me.ckAtivo.Size = New System.Drawing.Size(52, 20)
        Me.ckAtivo.TabIndex = 39
        Me.ckAtivo.Text = "Ativo"
        Me.ckAtivo.UseVisualStyleBackColor = True
        '
        'txtNomeFantasia
        '
        Me.txtNomeFantasia.BackColor = System.Drawing.Color.White
        Me.txtNomeFantasia.Location = New System.Drawing.Point(429, 50)
        Me.txtNomeFantasia.Multiline = True
        Me.txtNomeFantasia.Name = "txtNomeFantasia"
        Me.txtNomeFantasia.Size = New System.Drawing.Size(253, 20)
        Me.txtNomeFantasia.TabIndex = 38
        '
        'lbNomeFantasia
        '
        Me.lbNomeFantasia.AutoSize = True
        Me.lbNomeFantasia.Location = New System.Drawing.Point(316, 54)
        Me.lbNomeFantasia.Name = "lbNomeFantasia"
        Me.lbNomeFantasia.Size = New System.Drawing.Size(84, 16)
        Me.lbNomeFantasia.TabIndex = 37
        Me.lbNomeFantasia.Text = "Nome Fantasia:"
        '
        'btnExportarPDF
        '
        Me.btnExportarPDF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarPDF.Image = CType(resources.GetObject("btnExportarPDF.Image"), System.Drawing.Image)
        Me.btnExportarPDF.Location = New System.Drawing.Point(891, 359)
        Me.btnExportarPDF.Name = "btnExportarPDF"
        Me.btnExportarPDF.Size = New System.Drawing.Size(100, 40)
        Me.btnExportarPDF.TabIndex = 36
        Me.btnExportarPDF.Text = "Exportar"
        Me.btnExportarPDF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExportarPDF.UseVisualStyleBackColor = True
        '
        'txtRua
        '
        Me.txtRua.Location = New System.Drawing.Point(111, 76)
        Me.txtRua.Name = "txtRua"
        Me.txtRua.Size = New System.Drawing.Size(880, 20)
        Me.txtRua.TabIndex = 9
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 80)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 16)
        Me.Label25.TabIndex = 33
        Me.Label25.Text = "Rua:"
        '
        'btnConsultarReceita
        '
        Me.btnConsultarReceita.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultarReceita.Image = My.Resources.Resources.search16
        Me.btnConsultarReceita.Location = New System.Drawing.Point(891, 451)
        Me.btnConsultarReceita.Name = "btnConsultarReceita"
        Me.btnConsultarReceita.Size = New System.Drawing.Size(100, 40)
        Me.btnConsultarReceita.TabIndex = 14
        Me.btnConsultarReceita.Text = "Receita"
        Me.btnConsultarReceita.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultarReceita.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultarReceita.UseVisualStyleBackColor = True
        '
        'txtTelefone
        '
        Me.txtTelefone.Location = New System.Drawing.Point(427, 158)
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(255, 20)
        Me.txtTelefone.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(316, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 16)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Telefone:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(111, 160)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(193, 20)
        Me.txtEmail.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 162)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 16)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Email:"
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(891, 497)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(100, 40)
        Me.btnSalvar.TabIndex = 13
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'cbxParceiro
        '
        Me.cbxParceiro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxParceiro.FormattingEnabled = True
        Me.cbxParceiro.Items.AddRange(New Object() {"", "Sim", "Não"})
        Me.cbxParceiro.Location = New System.Drawing.Point(806, 46)
        Me.cbxParceiro.Name = "cbxParceiro"
        Me.cbxParceiro.Size = New System.Drawing.Size(185, 24)
        Me.cbxParceiro.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(716, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 16)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Parceiro:"
        '
        'cbxClassificacao
        '
        Me.cbxClassificacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClassificacao.FormattingEnabled = True
        Me.cbxClassificacao.Location = New System.Drawing.Point(806, 128)
        Me.cbxClassificacao.Name = "cbxClassificacao"
        Me.cbxClassificacao.Size = New System.Drawing.Size(184, 24)
        Me.cbxClassificacao.TabIndex = 5
        '
        'txtCEP
        '
        Me.txtCEP.BackColor = System.Drawing.Color.White
        Me.txtCEP.Location = New System.Drawing.Point(428, 132)
        Me.txtCEP.Name = "txtCEP"
        Me.txtCEP.ReadOnly = True
        Me.txtCEP.Size = New System.Drawing.Size(254, 20)
        Me.txtCEP.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(316, 136)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 16)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "CEP:"
        '
        'txtBairro
        '
        Me.txtBairro.BackColor = System.Drawing.Color.White
        Me.txtBairro.Location = New System.Drawing.Point(111, 102)
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.ReadOnly = True
        Me.txtBairro.Size = New System.Drawing.Size(193, 20)
        Me.txtBairro.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 16)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Bairro:"
        '
        'txtCidade
        '
        Me.txtCidade.BackColor = System.Drawing.Color.White
        Me.txtCidade.Location = New System.Drawing.Point(429, 102)
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.ReadOnly = True
        Me.txtCidade.Size = New System.Drawing.Size(253, 20)
        Me.txtCidade.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(316, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 16)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Cidade:"
        '
        'txtEstado
        '
        Me.txtEstado.BackColor = System.Drawing.Color.White
        Me.txtEstado.Location = New System.Drawing.Point(807, 102)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.ReadOnly = True
        Me.txtEstado.Size = New System.Drawing.Size(184, 20)
        Me.txtEstado.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(716, 106)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 16)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Estado:"
        '
        'txtDataAlteracao
        '
        Me.txtDataAlteracao.BackColor = System.Drawing.Color.White
        Me.txtDataAlteracao.Location = New System.Drawing.Point(424, 321)
        Me.txtDataAlteracao.Name = "txtDataAlteracao"
        Me.txtDataAlteracao.ReadOnly = True
        Me.txtDataAlteracao.Size = New System.Drawing.Size(258, 20)
        Me.txtDataAlteracao.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(316, 323)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 16)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Data Alteração Mas.:"
        '
        'txtDataSitEspecial
        '
        Me.txtDataSitEspecial.BackColor = System.Drawing.Color.White
        Me.txtDataSitEspecial.Location = New System.Drawing.Point(424, 283)
        Me.txtDataSitEspecial.Name = "txtDataSitEspecial"
        Me.txtDataSitEspecial.ReadOnly = True
        Me.txtDataSitEspecial.Size = New System.Drawing.Size(258, 20)
        Me.txtDataSitEspecial.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(321, 285)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Data Sit. Especial:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(715, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Classificação:"
        '
        'txtCnpjCpf
        '
        Me.txtCnpjCpf.BackColor = System.Drawing.Color.White
        Me.txtCnpjCpf.Location = New System.Drawing.Point(111, 50)
        Me.txtCnpjCpf.Name = "txtCnpjCpf"
        Me.txtCnpjCpf.ReadOnly = True
        Me.txtCnpjCpf.Size = New System.Drawing.Size(193, 20)
        Me.txtCnpjCpf.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "CNPJ/CPF:"
        '
        'txtRazaoSocial
        '
        Me.txtRazaoSocial.BackColor = System.Drawing.Color.White
        Me.txtRazaoSocial.Location = New System.Drawing.Point(111, 20)
        Me.txtRazaoSocial.Name = "txtRazaoSocial"
        Me.txtRazaoSocial.ReadOnly = True
        Me.txtRazaoSocial.Size = New System.Drawing.Size(880, 20)
        Me.txtRazaoSocial.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Razão Social:"
        '
        'gbxRevisao1
        '
        Me.gbxRevisao1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxRevisao1.Controls.Add(Me.cbxClassificacaoAux)
        Me.gbxRevisao1.Controls.Add(Me.txtRua2)
        Me.gbxRevisao1.Controls.Add(Me.txtRua1)
        Me.gbxRevisao1.Controls.Add(Me.Label26)
        Me.gbxRevisao1.Controls.Add(Me.txtRua3)
        Me.gbxRevisao1.Controls.Add(Me.txtTelefone2)
        Me.gbxRevisao1.Controls.Add(Me.txtTelefone3)
        Me.gbxRevisao1.Controls.Add(Me.txtTelefone1)
        Me.gbxRevisao1.Controls.Add(Me.Label18)
        Me.gbxRevisao1.Controls.Add(Me.txtEmail2)
        Me.gbxRevisao1.Controls.Add(Me.txtEmail3)
        Me.gbxRevisao1.Controls.Add(Me.txtEmail1)
        Me.gbxRevisao1.Controls.Add(Me.Label16)
        Me.gbxRevisao1.Controls.Add(Me.cbxRevisao3)
        Me.gbxRevisao1.Controls.Add(Me.cbxRevisao2)
        Me.gbxRevisao1.Controls.Add(Me.cbxRevisao1)
        Me.gbxRevisao1.Controls.Add(Me.txtData2)
        Me.gbxRevisao1.Controls.Add(Me.Label47)
        Me.gbxRevisao1.Controls.Add(Me.txtData3)
        Me.gbxRevisao1.Controls.Add(Me.txtData1)
        Me.gbxRevisao1.Controls.Add(Me.txtCEP2)
        Me.gbxRevisao1.Controls.Add(Me.Label24)
        Me.gbxRevisao1.Controls.Add(Me.txtBairro2)
        Me.gbxRevisao1.Controls.Add(Me.txtCEP1)
        Me.gbxRevisao1.Controls.Add(Me.txtCidade2)
        Me.gbxRevisao1.Controls.Add(Me.Label20)
        Me.gbxRevisao1.Controls.Add(Me.txtCEP3)
        Me.gbxRevisao1.Controls.Add(Me.txtBairro1)
        Me.gbxRevisao1.Controls.Add(Me.txtEstado2)
        Me.gbxRevisao1.Controls.Add(Me.Label21)
        Me.gbxRevisao1.Controls.Add(Me.txtBairro3)
        Me.gbxRevisao1.Controls.Add(Me.txtCidade1)
        Me.gbxRevisao1.Controls.Add(Me.txtParceiro2)
        Me.gbxRevisao1.Controls.Add(Me.Label22)
        Me.gbxRevisao1.Controls.Add(Me.txtClassificacao2)
        Me.gbxRevisao1.Controls.Add(Me.txtEstado1)
        Me.gbxRevisao1.Controls.Add(Me.txtCidade3)
        Me.gbxRevisao1.Controls.Add(Me.Label23)
        Me.gbxRevisao1.Controls.Add(Me.txtParceiro1)
        Me.gbxRevisao1.Controls.Add(Me.txtCnpj2)
        Me.gbxRevisao1.Controls.Add(Me.Label14)
        Me.gbxRevisao1.Controls.Add(Me.txtEstado3)
        Me.gbxRevisao1.Controls.Add(Me.txtClassificacao1)
        Me.gbxRevisao1.Controls.Add(Me.Label15)
        Me.gbxRevisao1.Controls.Add(Me.txtRazaoSocial2)
        Me.gbxRevisao1.Controls.Add(Me.txtParceiro3)
        Me.gbxRevisao1.Controls.Add(Me.txtCnpj1)
        Me.gbxRevisao1.Controls.Add(Me.txtClassificacao3)
        Me.gbxRevisao1.Controls.Add(Me.Label17)
        Me.gbxRevisao1.Controls.Add(Me.txtRazaoSocial1)
        Me.gbxRevisao1.Controls.Add(Me.txtCnpj3)
        Me.gbxRevisao1.Controls.Add(Me.Label19)
        Me.gbxRevisao1.Controls.Add(Me.txtRazaoSocial3)
        Me.gbxRevisao1.Location = New System.Drawing.Point(6, 6)
        Me.gbxRevisao1.Name = "gbxRevisao1"
        Me.gbxRevisao1.Size = New System.Drawing.Size(1002, 353)
        Me.gbxRevisao1.TabIndex = 1
        Me.gbxRevisao1.TabStop = False
        Me.gbxRevisao1.Text = "Revisões"
        '
        'cbxClassificacaoAux
        '
        Me.cbxClassificacaoAux.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClassificacaoAux.FormattingEnabled = True
        Me.cbxClassificacaoAux.Location = New System.Drawing.Point(271, 12)
        Me.cbxClassificacaoAux.Name = "cbxClassificacaoAux"
        Me.cbxClassificacaoAux.Size = New System.Drawing.Size(65, 24)
        Me.cbxClassificacaoAux.TabIndex = 96
        Me.cbxClassificacaoAux.Visible = False
        '
        'txtRua2
        '
        Me.txtRua2.BackColor = System.Drawing.Color.White
        Me.txtRua2.Location = New System.Drawing.Point(421, 246)
        Me.txtRua2.Name = "txtRua2"
        Me.txtRua2.ReadOnly = True
        Me.txtRua2.Size = New System.Drawing.Size(259, 20)
        Me.txtRua2.TabIndex = 95
        '
        'txtRua1
        '
        Me.txtRua1.BackColor = System.Drawing.Color.White
        Me.txtRua1.Location = New System.Drawing.Point(156, 246)
        Me.txtRua1.Name = "txtRua1"
        Me.txtRua1.ReadOnly = True
        Me.txtRua1.Size = New System.Drawing.Size(259, 20)
        Me.txtRua1.TabIndex = 93
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(14, 246)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 16)
        Me.Label26.TabIndex = 92
        Me.Label26.Text = "Rua:"
        '
        'txtRua3
        '
        Me.txtRua3.BackColor = System.Drawing.Color.White
        Me.txtRua3.Location = New System.Drawing.Point(686, 246)
        Me.txtRua3.Name = "txtRua3"
        Me.txtRua3.ReadOnly = True
        Me.txtRua3.Size = New System.Drawing.Size(259, 20)
        Me.txtRua3.TabIndex = 94
        '
        'txtTelefone2
        '
        Me.txtTelefone2.BackColor = System.Drawing.Color.White
        Me.txtTelefone2.Location = New System.Drawing.Point(421, 324)
        Me.txtTelefone2.Name = "txtTelefone2"
        Me.txtTelefone2.ReadOnly = True
        Me.txtTelefone2.Size = New System.Drawing.Size(259, 20)
        Me.txtTelefone2.TabIndex = 91
        '
        'txtTelefone3
        '
        Me.txtTelefone3.BackColor = System.Drawing.Color.White
        Me.txtTelefone3.Location = New System.Drawing.Point(686, 324)
        Me.txtTelefone3.Name = "txtTelefone3"
        Me.txtTelefone3.ReadOnly = True
        Me.txtTelefone3.Size = New System.Drawing.Size(259, 20)
        Me.txtTelefone3.TabIndex = 90
        '
        'txtTelefone1
        '
        Me.txtTelefone1.BackColor = System.Drawing.Color.White
        Me.txtTelefone1.Location = New System.Drawing.Point(156, 324)
        Me.txtTelefone1.Name = "txtTelefone1"
        Me.txtTelefone1.ReadOnly = True
        Me.txtTelefone1.Size = New System.Drawing.Size(259, 20)
        Me.txtTelefone1.TabIndex = 89
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(15, 324)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 16)
        Me.Label18.TabIndex = 88
        Me.Label18.Text = "Telefone:"
        '
        'txtEmail2
        '
        Me.txtEmail2.BackColor = System.Drawing.Color.White
        Me.txtEmail2.Location = New System.Drawing.Point(421, 298)
        Me.txtEmail2.Name = "txtEmail2"
        Me.txtEmail2.ReadOnly = True
        Me.txtEmail2.Size = New System.Drawing.Size(259, 20)
        Me.txtEmail2.TabIndex = 87
        '
        'txtEmail3
        '
        Me.txtEmail3.BackColor = System.Drawing.Color.White
        Me.txtEmail3.Location = New System.Drawing.Point(686, 298)
        Me.txtEmail3.Name = "txtEmail3"
        Me.txtEmail3.ReadOnly = True
        Me.txtEmail3.Size = New System.Drawing.Size(259, 20)
        Me.txtEmail3.TabIndex = 86
        '
        'txtEmail1
        '
        Me.txtEmail1.BackColor = System.Drawing.Color.White
        Me.txtEmail1.Location = New System.Drawing.Point(156, 298)
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.ReadOnly = True
        Me.txtEmail1.Size = New System.Drawing.Size(259, 20)
        Me.txtEmail1.TabIndex = 85
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 298)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 16)
        Me.Label16.TabIndex = 84
        Me.Label16.Text = "Email:"
        '
        'cbxRevisao3
        '
        Me.cbxRevisao3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRevisao3.FormattingEnabled = True
        Me.cbxRevisao3.Location = New System.Drawing.Point(686, 12)
        Me.cbxRevisao3.Name = "cbxRevisao3"
        Me.cbxRevisao3.Size = New System.Drawing.Size(109, 24)
        Me.cbxRevisao3.TabIndex = 61
        '
        'cbxRevisao2
        '
        Me.cbxRevisao2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRevisao2.FormattingEnabled = True
        Me.cbxRevisao2.Location = New System.Drawing.Point(421, 12)
        Me.cbxRevisao2.Name = "cbxRevisao2"
        Me.cbxRevisao2.Size = New System.Drawing.Size(109, 24)
        Me.cbxRevisao2.TabIndex = 83
        '
        'cbxRevisao1
        '
        Me.cbxRevisao1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRevisao1.FormattingEnabled = True
        Me.cbxRevisao1.Location = New System.Drawing.Point(156, 12)
        Me.cbxRevisao1.Name = "cbxRevisao1"
        Me.cbxRevisao1.Size = New System.Drawing.Size(109, 24)
        Me.cbxRevisao1.TabIndex = 39
        '
        'txtData2
        '
        Me.txtData2.BackColor = System.Drawing.Color.White
        Me.txtData2.Location = New System.Drawing.Point(421, 272)
        Me.txtData2.Name = "txtData2"
        Me.txtData2.ReadOnly = True
        Me.txtData2.Size = New System.Drawing.Size(259, 20)
        Me.txtData2.TabIndex = 81
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(14, 15)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(77, 16)
        Me.Label47.TabIndex = 38
        Me.Label47.Text = "Num. Revisão:"
        '
        'txtData3
        '
        Me.txtData3.BackColor = System.Drawing.Color.White
        Me.txtData3.Location = New System.Drawing.Point(686, 272)
        Me.txtData3.Name = "txtData3"
        Me.txtData3.ReadOnly = True
        Me.txtData3.Size = New System.Drawing.Size(259, 20)
        Me.txtData3.TabIndex = 57
        '
        'txtData1
        '
        Me.txtData1.BackColor = System.Drawing.Color.White
        Me.txtData1.Location = New System.Drawing.Point(156, 272)
        Me.txtData1.Name = "txtData1"
        Me.txtData1.ReadOnly = True
        Me.txtData1.Size = New System.Drawing.Size(259, 20)
        Me.txtData1.TabIndex = 37
        '
        'txtCEP2
        '
        Me.txtCEP2.BackColor = System.Drawing.Color.White
        Me.txtCEP2.Location = New System.Drawing.Point(421, 220)
        Me.txtCEP2.Name = "txtCEP2"
        Me.txtCEP2.ReadOnly = True
        Me.txtCEP2.Size = New System.Drawing.Size(259, 20)
        Me.txtCEP2.TabIndex = 79
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(15, 272)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(85, 16)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "Data Alteração:"
        '
        'txtBairro2
        '
        Me.txtBairro2.BackColor = System.Drawing.Color.White
        Me.txtBairro2.Location = New System.Drawing.Point(421, 194)
        Me.txtBairro2.Name = "txtBairro2"
        Me.txtBairro2.ReadOnly = True
        Me.txtBairro2.Size = New System.Drawing.Size(259, 20)
        Me.txtBairro2.TabIndex = 78
        '
        'txtCEP1
        '
        Me.txtCEP1.BackColor = System.Drawing.Color.White
        Me.txtCEP1.Location = New System.Drawing.Point(156, 220)
        Me.txtCEP1.Name = "txtCEP1"
        Me.txtCEP1.ReadOnly = True
        Me.txtCEP1.Size = New System.Drawing.Size(259, 20)
        Me.txtCEP1.TabIndex = 35
        '
        'txtCidade2
        '
        Me.txtCidade2.BackColor = System.Drawing.Color.White
        Me.txtCidade2.Location = New System.Drawing.Point(421, 168)
        Me.txtCidade2.Name = "txtCidade2"
        Me.txtCidade2.ReadOnly = True
        Me.txtCidade2.Size = New System.Drawing.Size(259, 20)
        Me.txtCidade2.TabIndex = 76
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(14, 220)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 16)
        Me.Label20.TabIndex = 34
        Me.Label20.Text = "CEP:"
        '
        'txtCEP3
        '
        Me.txtCEP3.BackColor = System.Drawing.Color.White
        Me.txtCEP3.Location = New System.Drawing.Point(686, 220)
        Me.txtCEP3.Name = "txtCEP3"
        Me.txtCEP3.ReadOnly = True
        Me.txtCEP3.Size = New System.Drawing.Size(259, 20)
        Me.txtCEP3.TabIndex = 55
        '
        'txtBairro1
        '
        Me.txtBairro1.BackColor = System.Drawing.Color.White
        Me.txtBairro1.Location = New System.Drawing.Point(156, 194)
        Me.txtBairro1.Name = "txtBairro1"
        Me.txtBairro1.ReadOnly = True
        Me.txtBairro1.Size = New System.Drawing.Size(259, 20)
        Me.txtBairro1.TabIndex = 33
        '
        'txtEstado2
        '
        Me.txtEstado2.BackColor = System.Drawing.Color.White
        Me.txtEstado2.Location = New System.Drawing.Point(421, 142)
        Me.txtEstado2.Name = "txtEstado2"
        Me.txtEstado2.ReadOnly = True
        Me.txtEstado2.Size = New System.Drawing.Size(259, 20)
        Me.txtEstado2.TabIndex = 74
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(14, 194)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 16)
        Me.Label21.TabIndex = 32
        Me.Label21.Text = "Bairro:"
        '
        'txtBairro3
        '
        Me.txtBairro3.BackColor = System.Drawing.Color.White
        Me.txtBairro3.Location = New System.Drawing.Point(686, 194)
        Me.txtBairro3.Name = "txtBairro3"
        Me.txtBairro3.ReadOnly = True
        Me.txtBairro3.Size = New System.Drawing.Size(259, 20)
        Me.txtBairro3.TabIndex = 54
        '
        'txtCidade1
        '
        Me.txtCidade1.BackColor = System.Drawing.Color.White
        Me.txtCidade1.Location = New System.Drawing.Point(156, 168)
        Me.txtCidade1.Name = "txtCidade1"
        Me.txtCidade1.ReadOnly = True
        Me.txtCidade1.Size = New System.Drawing.Size(259, 20)
        Me.txtCidade1.TabIndex = 31
        '
        'txtParceiro2
        '
        Me.txtParceiro2.BackColor = System.Drawing.Color.White
        Me.txtParceiro2.Location = New System.Drawing.Point(421, 116)
        Me.txtParceiro2.Name = "txtParceiro2"
        Me.txtParceiro2.ReadOnly = True
        Me.txtParceiro2.Size = New System.Drawing.Size(259, 20)
        Me.txtParceiro2.TabIndex = 72
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(14, 168)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 16)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "Cidade:"
        '
        'txtClassificacao2
        '
        Me.txtClassificacao2.BackColor = System.Drawing.Color.White
        Me.txtClassificacao2.Location = New System.Drawing.Point(421, 90)
        Me.txtClassificacao2.Name = "txtClassificacao2"
        Me.txtClassificacao2.ReadOnly = True
        Me.txtClassificacao2.Size = New System.Drawing.Size(259, 20)
        Me.txtClassificacao2.TabIndex = 70
        '
        'txtEstado1
        '
        Me.txtEstado1.BackColor = System.Drawing.Color.White
        Me.txtEstado1.Location = New System.Drawing.Point(156, 142)
        Me.txtEstado1.Name = "txtEstado1"
        Me.txtEstado1.ReadOnly = True
        Me.txtEstado1.Size = New System.Drawing.Size(259, 20)
        Me.txtEstado1.TabIndex = 29
        '
        'txtCidade3
        '
        Me.txtCidade3.BackColor = System.Drawing.Color.White
        Me.txtCidade3.Location = New System.Drawing.Point(686, 168)
        Me.txtCidade3.Name = "txtCidade3"
        Me.txtCidade3.ReadOnly = True
        Me.txtCidade3.Size = New System.Drawing.Size(259, 20)
        Me.txtCidade3.TabIndex = 52
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(14, 142)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(45, 16)
        Me.Label23.TabIndex = 28
        Me.Label23.Text = "Estado:"
        '
        'txtParceiro1
        '
        Me.txtParceiro1.BackColor = System.Drawing.Color.White
        Me.txtParceiro1.Location = New System.Drawing.Point(156, 116)
        Me.txtParceiro1.Name = "txtParceiro1"
        Me.txtParceiro1.ReadOnly = True
        Me.txtParceiro1.Size = New System.Drawing.Size(259, 20)
        Me.txtParceiro1.TabIndex = 27
        '
        'txtCnpj2
        '
        Me.txtCnpj2.BackColor = System.Drawing.Color.White
        Me.txtCnpj2.Location = New System.Drawing.Point(421, 64)
        Me.txtCnpj2.Name = "txtCnpj2"
        Me.txtCnpj2.ReadOnly = True
        Me.txtCnpj2.Size = New System.Drawing.Size(259, 20)
        Me.txtCnpj2.TabIndex = 67
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 116)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 16)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Parceiro:"
        '
        'txtEstado3
        '
        Me.txtEstado3.BackColor = System.Drawing.Color.White
        Me.txtEstado3.Location = New System.Drawing.Point(686, 142)
        Me.txtEstado3.Name = "txtEstado3"
        Me.txtEstado3.ReadOnly = True
        Me.txtEstado3.Size = New System.Drawing.Size(259, 20)
        Me.txtEstado3.TabIndex = 50
        '
        'txtClassificacao1
        '
        Me.txtClassificacao1.BackColor = System.Drawing.Color.White
        Me.txtClassificacao1.Location = New System.Drawing.Point(156, 90)
        Me.txtClassificacao1.Name = "txtClassificacao1"
        Me.txtClassificacao1.ReadOnly = True
        Me.txtClassificacao1.Size = New System.Drawing.Size(259, 20)
        Me.txtClassificacao1.TabIndex = 25
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 90)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 16)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Classificação:"
        '
        'txtRazaoSocial2
        '
        Me.txtRazaoSocial2.BackColor = System.Drawing.Color.White
        Me.txtRazaoSocial2.Location = New System.Drawing.Point(421, 38)
        Me.txtRazaoSocial2.Name = "txtRazaoSocial2"
        Me.txtRazaoSocial2.ReadOnly = True
        Me.txtRazaoSocial2.Size = New System.Drawing.Size(259, 20)
        Me.txtRazaoSocial2.TabIndex = 63
        '
        'txtParceiro3
        '
        Me.txtParceiro3.BackColor = System.Drawing.Color.White
        Me.txtParceiro3.Location = New System.Drawing.Point(686, 116)
        Me.txtParceiro3.Name = "txtParceiro3"
        Me.txtParceiro3.ReadOnly = True
        Me.txtParceiro3.Size = New System.Drawing.Size(259, 20)
        Me.txtParceiro3.TabIndex = 48
        '
        'txtCnpj1
        '
        Me.txtCnpj1.BackColor = System.Drawing.Color.White
        Me.txtCnpj1.Location = New System.Drawing.Point(156, 64)
        Me.txtCnpj1.Name = "txtCnpj1"
        Me.txtCnpj1.ReadOnly = True
        Me.txtCnpj1.Size = New System.Drawing.Size(259, 20)
        Me.txtCnpj1.TabIndex = 21
        '
        'txtClassificacao3
        '
        Me.txtClassificacao3.BackColor = System.Drawing.Color.White
        Me.txtClassificacao3.Location = New System.Drawing.Point(686, 90)
        Me.txtClassificacao3.Name = "txtClassificacao3"
        Me.txtClassificacao3.ReadOnly = True
        Me.txtClassificacao3.Size = New System.Drawing.Size(259, 20)
        Me.txtClassificacao3.TabIndex = 46
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(14, 64)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 16)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Cnpj:"
        '
        'txtRazaoSocial1
        '
        Me.txtRazaoSocial1.BackColor = System.Drawing.Color.White
        Me.txtRazaoSocial1.Location = New System.Drawing.Point(156, 38)
        Me.txtRazaoSocial1.Name = "txtRazaoSocial1"
        Me.txtRazaoSocial1.ReadOnly = True
        Me.txtRazaoSocial1.Size = New System.Drawing.Size(259, 20)
        Me.txtRazaoSocial1.TabIndex = 17
        '
        'txtCnpj3
        '
        Me.txtCnpj3.BackColor = System.Drawing.Color.White
        Me.txtCnpj3.Location = New System.Drawing.Point(686, 64)
        Me.txtCnpj3.Name = "txtCnpj3"
        Me.txtCnpj3.ReadOnly = True
        Me.txtCnpj3.Size = New System.Drawing.Size(259, 20)
        Me.txtCnpj3.TabIndex = 43
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(14, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 16)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Razão Social:"
        '
        'txtRazaoSocial3
        '
        Me.txtRazaoSocial3.BackColor = System.Drawing.Color.White
        Me.txtRazaoSocial3.Location = New System.Drawing.Point(686, 38)
        Me.txtRazaoSocial3.Name = "txtRazaoSocial3"
        Me.txtRazaoSocial3.ReadOnly = True
        Me.txtRazaoSocial3.Size = New System.Drawing.Size(259, 20)
        Me.txtRazaoSocial3.TabIndex = 39
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpgDados)
        Me.TabControl1.Controls.Add(Me.tpgRevisoes)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1024, 590)
        Me.TabControl1.TabIndex = 2
        '
        'tpgDados
        '
        Me.tpgDados.BackColor = System.Drawing.Color.White
        Me.tpgDados.Controls.Add(Me.gbxAtual)
        Me.tpgDados.Location = New System.Drawing.Point(4, 25)
        Me.tpgDados.Name = "tpgDados"
        Me.tpgDados.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgDados.Size = New System.Drawing.Size(1016, 561)
        Me.tpgDados.TabIndex = 0
        Me.tpgDados.Text = "Dados"
        '
        'tpgRevisoes
        '
        Me.tpgRevisoes.BackColor = System.Drawing.Color.White
        Me.tpgRevisoes.Controls.Add(Me.gbxLicenciados)
        Me.tpgRevisoes.Controls.Add(Me.gbxRevisao1)
        Me.tpgRevisoes.Location = New System.Drawing.Point(4, 25)
        Me.tpgRevisoes.Name = "tpgRevisoes"
        Me.tpgRevisoes.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgRevisoes.Size = New System.Drawing.Size(1016, 561)
        Me.tpgRevisoes.TabIndex = 1
        Me.tpgRevisoes.Text = "Revisões"
        '
        'gbxLicenciados
        '
        Me.gbxLicenciados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxLicenciados.Controls.Add(Me.dtgLicenciados)
        Me.gbxLicenciados.Location = New System.Drawing.Point(7, 366)
        Me.gbxLicenciados.Name = "gbxLicenciados"
        Me.gbxLicenciados.Size = New System.Drawing.Size(1003, 202)
        Me.gbxLicenciados.TabIndex = 2
        Me.gbxLicenciados.TabStop = False
        Me.gbxLicenciados.Text = "Licenciados Comprados:"
        '
        'dtgLicenciados
        '
        Me.dtgLicenciados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgLicenciados.BackgroundColor = System.Drawing.Color.White
        Me.dtgLicenciados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLicenciados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cLicenciado, Me.cPrimeiraCompra, Me.cUltimaCompra, Me.cPrimeiroPedido, Me.cUltimoPedido})
        Me.dtgLicenciados.Location = New System.Drawing.Point(7, 20)
        Me.dtgLicenciados.Name = "dtgLicenciados"
        Me.dtgLicenciados.Size = New System.Drawing.Size(990, 176)
        Me.dtgLicenciados.TabIndex = 0
        '
        'cLicenciado
        '
        Me.cLicenciado.HeaderText = "Licenciado"
        Me.cLicenciado.Name = "cLicenciado"
        Me.cLicenciado.ReadOnly = True
        '
        'cPrimeiraCompra
        '
        DataGridViewCellStyle1.Format = "dd/MM/yyyy"
        Me.cPrimeiraCompra.DefaultCellStyle = DataGridViewCellStyle1
        Me.cPrimeiraCompra.HeaderText = "Primeira"
        Me.cPrimeiraCompra.Name = "cPrimeiraCompra"
        Me.cPrimeiraCompra.ReadOnly = True
        '
        'cUltimaCompra
        '
        DataGridViewCellStyle2.Format = "dd/MM/yyyy"
        Me.cUltimaCompra.DefaultCellStyle = DataGridViewCellStyle2
        Me.cUltimaCompra.HeaderText = "Última"
        Me.cUltimaCompra.Name = "cUltimaCompra"
        Me.cUltimaCompra.ReadOnly = True
        '
        'cPrimeiroPedido
        '
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.cPrimeiroPedido.DefaultCellStyle = DataGridViewCellStyle3
        Me.cPrimeiroPedido.HeaderText = "Primeiro PED"
        Me.cPrimeiroPedido.Name = "cPrimeiroPedido"
        Me.cPrimeiroPedido.ReadOnly = True
        '
        'cUltimoPedido
        '
        DataGridViewCellStyle4.Format = "dd/MM/yyyy"
        Me.cUltimoPedido.DefaultCellStyle = DataGridViewCellStyle4
        Me.cUltimoPedido.HeaderText = "Ultimo PED"
        Me.cUltimoPedido.Name = "cUltimoPedido"
        Me.cUltimoPedido.ReadOnly = True
        '
        'btnAnexos
        '
        Me.btnAnexos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnexos.Image = My.Resources.Resources.attach16
        Me.btnAnexos.Location = New System.Drawing.Point(891, 314)
        Me.btnAnexos.Name = "btnAnexos"
        Me.btnAnexos.Size = New System.Drawing.Size(100, 40)
        Me.btnAnexos.TabIndex = 87
        Me.btnAnexos.Text = "Anexos"
        Me.btnAnexos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAnexos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAnexos.UseVisualStyleBackColor = True
        '
        'frmDetalhaCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1048, 610)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDetalhaCliente"
        Me.Text = "Dados"
        Me.gbxAtual.ResumeLayout(False)
        Me.gbxAtual.PerformLayout()
        Me.gbxRevisao1.ResumeLayout(False)
        Me.gbxRevisao1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tpgDados.ResumeLayout(False)
        Me.tpgRevisoes.ResumeLayout(False)
        Me.gbxLicenciados.ResumeLayout(False)
        CType(Me.dtgLicenciados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
