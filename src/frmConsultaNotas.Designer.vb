Partial Class frmConsultaNotas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsultaNotas))
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.gbxNotas = New System.Windows.Forms.GroupBox()
        Me.btnDescancelar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnRevalidarAsync = New System.Windows.Forms.Button()
        Me.btnMensagens = New System.Windows.Forms.Button()
        Me.btnReprocessarXML = New System.Windows.Forms.Button()
        Me.btnReavaliar = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.anexoComparer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conferenciaXMLComparer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.moeda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkDeletarNotaInvalida = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDataIntegracao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conf_aux = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tiponota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.serie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.licensed_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.licenciado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFilial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chaveEletronica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clientinscriptiononclient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.complementarinfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aditionalinfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cancellationreason = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.forceorderautocreation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoMovimento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalProdutos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorTotalNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.baseCalculo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.royalties = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRoyMkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFechada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anexo = New System.Windows.Forms.DataGridViewImageColumn()
        Me.validado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.obs = New System.Windows.Forms.DataGridViewImageColumn()
        Me.condPgto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdTipoNova = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conferido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.conferenciaXML = New System.Windows.Forms.DataGridViewImageColumn()
        Me.information = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValorFrete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.desconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ipi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.suframa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idinvoice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechamentoid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cBonificacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cBonificacaoAprovador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnExcluirCarregarInvalidos = New System.Windows.Forms.Button()
        Me.btnExcluirInvalidos = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtgResumo = New System.Windows.Forms.DataGridView()
        Me.titulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtReferencia = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbxTipoMovimento = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkTiposDeNotas = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbCNPJ = New System.Windows.Forms.Label()
        Me.cbxValidado = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCNPJ = New System.Windows.Forms.TextBox()
        Me.lbConferido = New System.Windows.Forms.Label()
        Me.cbxConferido = New System.Windows.Forms.ComboBox()
        Me.lbCFOP = New System.Windows.Forms.Label()
        Me.txtCFOP = New System.Windows.Forms.TextBox()
        Me.btnPDF = New System.Windows.Forms.Button()
        Me.cbxCancelado = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPedido = New System.Windows.Forms.TextBox()
        Me.lblPedido = New System.Windows.Forms.Label()
        Me.ImageListXML = New System.Windows.Forms.ImageList(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtChave = New System.Windows.Forms.TextBox()
        Me.cbxConferenciaXML = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbxOficial = New System.Windows.Forms.ComboBox()
        Me.chkDataIntegracao = New System.Windows.Forms.CheckBox()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.chkBonificacao = New System.Windows.Forms.CheckBox()
        Me.cbxOrigem = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEan = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkFiliais = New System.Windows.Forms.CheckBox()
        Me.cbxFilial = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cbxPais = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cbxBonificacao = New System.Windows.Forms.ComboBox()
        Me.cbxClassificacao = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.gbxNotas.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgResumo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(112, 8)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(393, 24)
        Me.cbxLicenciado.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Licenciado:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Data Inicial:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(262, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Data Final:"
        '
        'dtpInicial
        '
        Me.dtpInicial.CustomFormat = "dd/MM/yyyy"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(112, 87)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(139, 20)
        Me.dtpInicial.TabIndex = 5
        '
        'dtpFinal
        '
        Me.dtpFinal.CustomFormat = "dd/MM/yyyy"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(366, 87)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(139, 20)
        Me.dtpFinal.TabIndex = 7
        '
        'gbxNotas
        '
        Me.gbxNotas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbxNotas.Controls.Add(Me.btnDescancelar)
        Me.gbxNotas.Controls.Add(Me.btnCancelar)
        Me.gbxNotas.Controls.Add(Me.btnRevalidarAsync)
        Me.gbxNotas.Controls.Add(Me.btnMensagens)
        Me.gbxNotas.Controls.Add(Me.btnReprocessarXML)
        Me.gbxNotas.Controls.Add(Me.btnReavaliar)
        Me.gbxNotas.Controls.Add(Me.dtgDados)
        Me.gbxNotas.Controls.Add(Me.btnExcluirCarregarInvalidos)
        Me.gbxNotas.Controls.Add(Me.btnExcluirInvalidos)
        Me.gbxNotas.Location = New System.Drawing.Point(12, 255)
        Me.gbxNotas.Name = "gbxNotas"
        Me.gbxNotas.Size = New System.Drawing.Size(1281, 424)
        Me.gbxNotas.TabIndex = 18
        Me.gbxNotas.TabStop = False
        Me.gbxNotas.Text = "Notas"
        '
        'btnDescancelar
        '
        Me.btnDescancelar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDescancelar.Location = New System.Drawing.Point(318, 396)
        Me.btnDescancelar.Name = "btnDescancelar"
        Me.btnDescancelar.Size = New System.Drawing.Size(117, 23)
        Me.btnDescancelar.TabIndex = 57
        Me.btnDescancelar.Text = "Descancelar Notas"
        Me.btnDescancelar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancelar.Location = New System.Drawing.Point(441, 396)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(117, 23)
        Me.btnCancelar.TabIndex = 56
        Me.btnCancelar.Text = "Cancelar Notas"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnRevalidarAsync
        '
        Me.btnRevalidarAsync.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRevalidarAsync.Enabled = False
        Me.btnRevalidarAsync.Location = New System.Drawing.Point(683, 396)
        Me.btnRevalidarAsync.Name = "btnRevalidarAsync"
        Me.btnRevalidarAsync.Size = New System.Drawing.Size(117, 23)
        Me.btnRevalidarAsync.TabIndex = 55
        Me.btnRevalidarAsync.Text = "Revalidar Async"
        Me.btnRevalidarAsync.UseVisualStyleBackColor = True
        Me.btnRevalidarAsync.Visible = False
        '
        'btnMensagens
        '
        Me.btnMensagens.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMensagens.Location = New System.Drawing.Point(10, 396)
        Me.btnMensagens.Name = "btnMensagens"
        Me.btnMensagens.Size = New System.Drawing.Size(127, 23)
        Me.btnMensagens.TabIndex = 54
        Me.btnMensagens.Text = "Mensagens Validação"
        Me.btnMensagens.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMensagens.UseVisualStyleBackColor = True
        '
        'btnReprocessarXML
        '
        Me.btnReprocessarXML.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnReprocessarXML.Enabled = False
        Me.btnReprocessarXML.Location = New System.Drawing.Point(560, 396)
        Me.btnReprocessarXML.Name = "btnReprocessarXML"
        Me.btnReprocessarXML.Size = New System.Drawing.Size(117, 23)
        Me.btnReprocessarXML.TabIndex = 47
        Me.btnReprocessarXML.Text = "Reprocessar XML"
        Me.btnReprocessarXML.UseVisualStyleBackColor = True
        Me.btnReprocessarXML.Visible = False
        '
        'btnReavaliar
        '
        Me.btnReavaliar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnReavaliar.Enabled = False
        Me.btnReavaliar.Location = New System.Drawing.Point(806, 396)
        Me.btnReavaliar.Name = "btnReavaliar"
        Me.btnReavaliar.Size = New System.Drawing.Size(117, 23)
        Me.btnReavaliar.TabIndex = 46
        Me.btnReavaliar.Text = "Reavaliar"
        Me.btnReavaliar.UseVisualStyleBackColor = True
        Me.btnReavaliar.Visible = False
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.anexoComparer, Me.conferenciaXMLComparer, Me.moeda, Me.chkDeletarNotaInvalida, Me.data, Me.cDataIntegracao, Me.conf_aux, Me.tiponota, Me.numero, Me.serie, Me.licensed_id, Me.licenciado, Me.cFilial, Me.chaveEletronica, Me.cliente, Me.clientinscriptiononclient, Me.complementarinfo, Me.aditionalinfo, Me.cancellationreason, Me.forceorderautocreation, Me.tipoMovimento, Me.totalProdutos, Me.valorTotalNota, Me.baseCalculo, Me.royalties, Me.cRoyMkt, Me.cFechada, Me.anexo, Me.validado, Me.obs, Me.condPgto, Me.IdTipoNova, Me.conferido, Me.conferenciaXML, Me.information, Me.ValorFrete, Me.desconto, Me.ipi, Me.suframa, Me.idinvoice, Me.fechamentoid, Me.cBonificacao, Me.cBonificacaoAprovador})
        Me.dtgDados.Location = New System.Drawing.Point(7, 20)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(1268, 370)
        Me.dtgDados.TabIndex = 0
        '
        'anexoComparer
        '
        Me.anexoComparer.HeaderText = "anexoComparer"
        Me.anexoComparer.Name = "anexoComparer"
        Me.anexoComparer.Visible = False
        '
        'conferenciaXMLComparer
        '
        Me.conferenciaXMLComparer.HeaderText = "conferenciaXMLComparer"
        Me.conferenciaXMLComparer.Name = "conferenciaXMLComparer"
        Me.conferenciaXMLComparer.Visible = False
        '
        'moeda
        '
        Me.moeda.HeaderText = "*moeda"
        Me.moeda.Name = "moeda"
        Me.moeda.Visible = False
        '
        'chkDeletarNotaInvalida
        '
        Me.chkDeletarNotaInvalida.HeaderText = ""
        Me.chkDeletarNotaInvalida.Name = "chkDeletarNotaInvalida"
        Me.chkDeletarNotaInvalida.ToolTipText = "Exlui nota Inválida"
        Me.chkDeletarNotaInvalida.Visible = False
        Me.chkDeletarNotaInvalida.Width = 20
        '
        'data
        '
        Me.data.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle1.Format = "dd/MM/yyyy"
        Me.data.DefaultCellStyle = DataGridViewCellStyle1
        Me.data.FillWeight = 70.0!
        Me.data.HeaderText = "Data"
        Me.data.Name = "data"
        Me.data.Width = 70
        '
        'cDataIntegracao
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Lavender
        DataGridViewCellStyle2.Format = "dd/MM/yyyy"
        Me.cDataIntegracao.DefaultCellStyle = DataGridViewCellStyle2
        Me.cDataIntegracao.FillWeight = 70.0!
        Me.cDataIntegracao.HeaderText = "Data Integração"
        Me.cDataIntegracao.Name = "cDataIntegracao"
        Me.cDataIntegracao.ReadOnly = True
        Me.cDataIntegracao.Width = 70
        '
        'conf_aux
        '
        Me.conf_aux.HeaderText = "*conf_aux"
        Me.conf_aux.Name = "conf_aux"
        Me.conf_aux.Visible = False
        '
        'tiponota
        '
        Me.tiponota.HeaderText = "tiponota"
        Me.tiponota.Name = "tiponota"
        Me.tiponota.Visible = False
        '
        'numero
        '
        Me.numero.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Lavender
        Me.numero.DefaultCellStyle = DataGridViewCellStyle3
        Me.numero.FillWeight = 50.0!
        Me.numero.HeaderText = "Número"
        Me.numero.Name = "numero"
        Me.numero.Width = 50
        '
        'serie
        '
        Me.serie.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.serie.HeaderText = "Série"
        Me.serie.Name = "serie"
        Me.serie.Width = 35
        '
        'licensed_id
        '
        Me.licensed_id.HeaderText = "licensed_id"
        Me.licensed_id.Name = "licensed_id"
        Me.licensed_id.Visible = False
        '
        'licenciado
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Lavender
        Me.licenciado.DefaultCellStyle = DataGridViewCellStyle4
        Me.licenciado.FillWeight = 230.0!
        Me.licenciado.HeaderText = "Licenciado"
        Me.licenciado.Name = "licenciado"
        Me.licenciado.Width = 200
        '
        'cFilial
        '
        Me.cFilial.HeaderText = "Filial"
        Me.cFilial.Name = "cFilial"
        Me.cFilial.ReadOnly = True
        Me.cFilial.Width = 200
        '
        'chaveEletronica
        '
        Me.chaveEletronica.FillWeight = 280.0!
        Me.chaveEletronica.HeaderText = "Chave Eletrônica"
        Me.chaveEletronica.Name = "chaveEletronica"
        Me.chaveEletronica.Width = 280
        '
        'cliente
        '
        Me.cliente.FillWeight = 230.0!
        Me.cliente.HeaderText = "Cliente"
        Me.cliente.Name = "cliente"
        Me.cliente.Width = 230
        '
        'clientinscriptiononclient
        '
        Me.clientinscriptiononclient.HeaderText = "*clientinscriptiononclient"
        Me.clientinscriptiononclient.Name = "clientinscriptiononclient"
        Me.clientinscriptiononclient.ReadOnly = True
        Me.clientinscriptiononclient.Visible = False
        '
        'complementarinfo
        '
        Me.complementarinfo.HeaderText = "*complementarinfo"
        Me.complementarinfo.Name = "complementarinfo"
        Me.complementarinfo.ReadOnly = True
        Me.complementarinfo.Visible = False
        '
        'aditionalinfo
        '
        Me.aditionalinfo.HeaderText = "*aditionalinfo"
        Me.aditionalinfo.Name = "aditionalinfo"
        Me.aditionalinfo.ReadOnly = True
        Me.aditionalinfo.Visible = False
        '
        'cancellationreason
        '
        Me.cancellationreason.HeaderText = "*cancellationreason"
        Me.cancellationreason.Name = "cancellationreason"
        Me.cancellationreason.ReadOnly = True
        Me.cancellationreason.Visible = False
        '
        'forceorderautocreation
        '
        Me.forceorderautocreation.HeaderText = "*forceorderautocreation"
        Me.forceorderautocreation.Name = "forceorderautocreation"
        Me.forceorderautocreation.Visible = False
        '
        'tipoMovimento
        '
        Me.tipoMovimento.FillWeight = 60.0!
        Me.tipoMovimento.HeaderText = "Tipo Movimento"
        Me.tipoMovimento.Name = "tipoMovimento"
        Me.tipoMovimento.Width = 70
        '
        'totalProdutos
        '
        Me.totalProdutos.FillWeight = 70.0!
        Me.totalProdutos.HeaderText = "Total Produtos"
        Me.totalProdutos.Name = "totalProdutos"
        Me.totalProdutos.Width = 70
        '
        'valorTotalNota
        '
        Me.valorTotalNota.HeaderText = "Total Nota"
        Me.valorTotalNota.Name = "valorTotalNota"
        Me.valorTotalNota.ReadOnly = True
        Me.valorTotalNota.Width = 70
        '
        'baseCalculo
        '
        Me.baseCalculo.HeaderText = "Valor Base"
        Me.baseCalculo.Name = "baseCalculo"
        Me.baseCalculo.ReadOnly = True
        Me.baseCalculo.Width = 70
        '
        'royalties
        '
        Me.royalties.FillWeight = 70.0!
        Me.royalties.HeaderText = "Royalties Total"
        Me.royalties.Name = "royalties"
        Me.royalties.Width = 70
        '
        'cRoyMkt
        '
        Me.cRoyMkt.HeaderText = "Verba Mkt"
        Me.cRoyMkt.Name = "cRoyMkt"
        Me.cRoyMkt.ReadOnly = True
        '
        'cFechada
        '
        Me.cFechada.HeaderText = "Fechada"
        Me.cFechada.Name = "cFechada"
        Me.cFechada.ReadOnly = True
        '
        'anexo
        '
        Me.anexo.HeaderText = "Anexo"
        Me.anexo.Name = "anexo"
        Me.anexo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.anexo.Width = 40
        '
        'validado
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Green
        Me.validado.DefaultCellStyle = DataGridViewCellStyle5
        Me.validado.HeaderText = "Validado"
        Me.validado.Name = "validado"
        Me.validado.ReadOnly = True
        Me.validado.Width = 50
        '
        'obs
        '
        Me.obs.HeaderText = "Obs"
        Me.obs.Name = "obs"
        Me.obs.ReadOnly = True
        Me.obs.Width = 40
        '
        'condPgto
        '
        Me.condPgto.HeaderText = "*Condição de Pagamento"
        Me.condPgto.Name = "condPgto"
        Me.condPgto.Visible = False
        '
        'IdTipoNova
        '
        Me.IdTipoNova.HeaderText = "IdTipoNova"
        Me.IdTipoNova.Name = "IdTipoNova"
        Me.IdTipoNova.ReadOnly = True
        Me.IdTipoNova.Visible = False
        '
        'conferido
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Green
        Me.conferido.DefaultCellStyle = DataGridViewCellStyle6
        Me.conferido.HeaderText = "Conferido"
        Me.conferido.Name = "conferido"
        Me.conferido.Width = 60
        '
        'conferenciaXML
        '
        Me.conferenciaXML.HeaderText = "Conferência XML"
        Me.conferenciaXML.Name = "conferenciaXML"
        Me.conferenciaXML.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.conferenciaXML.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.conferenciaXML.Width = 60
        '
        'information
        '
        Me.information.HeaderText = "*information"
        Me.information.Name = "information"
        Me.information.Visible = False
        '
        'ValorFrete
        '
        Me.ValorFrete.HeaderText = "*Valor Frete"
        Me.ValorFrete.Name = "ValorFrete"
        Me.ValorFrete.Visible = False
        '
        'desconto
        '
        Me.desconto.HeaderText = "*Desconto"
        Me.desconto.Name = "desconto"
        Me.desconto.ReadOnly = True
        Me.desconto.Visible = False
        '
        'ipi
        '
        Me.ipi.HeaderText = "*IPI"
        Me.ipi.Name = "ipi"
        Me.ipi.ReadOnly = True
        Me.ipi.Visible = False
        '
        'suframa
        '
        Me.suframa.HeaderText = "*Suframa"
        Me.suframa.Name = "suframa"
        Me.suframa.ReadOnly = True
        Me.suframa.Visible = False
        '
        'idinvoice
        '
        Me.idinvoice.HeaderText = "idinvoice"
        Me.idinvoice.Name = "idinvoice"
        Me.idinvoice.Visible = False
        '
        'fechamentoid
        '
        Me.fechamentoid.HeaderText = "Fechamento ID"
        Me.fechamentoid.Name = "fechamentoid"
        Me.fechamentoid.ReadOnly = True
        Me.fechamentoid.Visible = False
        '
        'cBonificacao
        '
        Me.cBonificacao.HeaderText = "Bonificação Autorizada"
        Me.cBonificacao.Name = "cBonificacao"
        Me.cBonificacao.ReadOnly = True
        Me.cBonificacao.Visible = False
        '
        'cBonificacaoAprovador
        '
        Me.cBonificacaoAprovador.HeaderText = "Bonificacao Aprovador"
        Me.cBonificacaoAprovador.Name = "cBonificacaoAprovador"
        Me.cBonificacaoAprovador.ReadOnly = True
        Me.cBonificacaoAprovador.Visible = False
        '
        'btnExcluirCarregarInvalidos
        '
        Me.btnExcluirCarregarInvalidos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcluirCarregarInvalidos.Enabled = False
        Me.btnExcluirCarregarInvalidos.Location = New System.Drawing.Point(1144, 396)
        Me.btnExcluirCarregarInvalidos.Name = "btnExcluirCarregarInvalidos"
        Me.btnExcluirCarregarInvalidos.Size = New System.Drawing.Size(131, 23)
        Me.btnExcluirCarregarInvalidos.TabIndex = 45
        Me.btnExcluirCarregarInvalidos.Text = "Excluir e Recarregar"
        Me.btnExcluirCarregarInvalidos.UseVisualStyleBackColor = True
        Me.btnExcluirCarregarInvalidos.Visible = False
        '
        'btnExcluirInvalidos
        '
        Me.btnExcluirInvalidos.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnExcluirInvalidos.Enabled = False
        Me.btnExcluirInvalidos.Location = New System.Drawing.Point(1009, 396)
        Me.btnExcluirInvalidos.Name = "btnExcluirInvalidos"
        Me.btnExcluirInvalidos.Size = New System.Drawing.Size(117, 23)
        Me.btnExcluirInvalidos.TabIndex = 44
        Me.btnExcluirInvalidos.Text = "Excluir"
        Me.btnExcluirInvalidos.UseVisualStyleBackColor = True
        Me.btnExcluirInvalidos.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Número:"
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(112, 170)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(139, 20)
        Me.txtNumero.TabIndex = 11
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dtgResumo)
        Me.GroupBox1.Location = New System.Drawing.Point(965, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(274, 237)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Resumo"
        '
        'dtgResumo
        '
        Me.dtgResumo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgResumo.BackgroundColor = System.Drawing.Color.White
        Me.dtgResumo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dtgResumo.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dtgResumo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgResumo.ColumnHeadersVisible = False
        Me.dtgResumo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.titulo, Me.valor})
        Me.dtgResumo.Location = New System.Drawing.Point(6, 19)
        Me.dtgResumo.Name = "dtgResumo"
        Me.dtgResumo.RowHeadersVisible = False
        Me.dtgResumo.RowTemplate.Height = 19
        Me.dtgResumo.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dtgResumo.Size = New System.Drawing.Size(262, 212)
        Me.dtgResumo.TabIndex = 0
        '
        'titulo
        '
        Me.titulo.HeaderText = ""
        Me.titulo.Name = "titulo"
        Me.titulo.ReadOnly = True
        Me.titulo.Width = 145
        '
        'valor
        '
        Me.valor.HeaderText = ""
        Me.valor.Name = "valor"
        Me.valor.ReadOnly = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "attach.png")
        Me.ImageList1.Images.SetKeyName(1, "page.png")
        Me.ImageList1.Images.SetKeyName(2, "exclamacao_16.jpg")
        '
        'txtReferencia
        '
        Me.txtReferencia.Location = New System.Drawing.Point(366, 36)
        Me.txtReferencia.Name = "txtReferencia"
        Me.txtReferencia.Size = New System.Drawing.Size(139, 20)
        Me.txtReferencia.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(262, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Referência:"
        '
        'cbxTipoMovimento
        '
        Me.cbxTipoMovimento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipoMovimento.FormattingEnabled = True
        Me.cbxTipoMovimento.Location = New System.Drawing.Point(112, 141)
        Me.cbxTipoMovimento.Name = "cbxTipoMovimento"
        Me.cbxTipoMovimento.Size = New System.Drawing.Size(139, 24)
        Me.cbxTipoMovimento.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Tipo Movimento:"
        '
        'chkTiposDeNotas
        '
        Me.chkTiposDeNotas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTiposDeNotas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chkTiposDeNotas.FormattingEnabled = True
        Me.chkTiposDeNotas.Location = New System.Drawing.Point(6, 19)
        Me.chkTiposDeNotas.Name = "chkTiposDeNotas"
        Me.chkTiposDeNotas.Size = New System.Drawing.Size(216, 210)
        Me.chkTiposDeNotas.TabIndex = 19
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkTiposDeNotas)
        Me.GroupBox2.Location = New System.Drawing.Point(731, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(228, 237)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipos de Notas"
        '
        'lbCNPJ
        '
        Me.lbCNPJ.AutoSize = True
        Me.lbCNPJ.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCNPJ.Location = New System.Drawing.Point(11, 62)
        Me.lbCNPJ.Name = "lbCNPJ"
        Me.lbCNPJ.Size = New System.Drawing.Size(36, 16)
        Me.lbCNPJ.TabIndex = 2
        Me.lbCNPJ.Text = "CNPJ:"
        '
        'cbxValidado
        '
        Me.cbxValidado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxValidado.FormattingEnabled = True
        Me.cbxValidado.Location = New System.Drawing.Point(112, 195)
        Me.cbxValidado.Name = "cbxValidado"
        Me.cbxValidado.Size = New System.Drawing.Size(139, 24)
        Me.cbxValidado.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 199)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 16)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Validado:"
        '
        'txtCNPJ
        '
        Me.txtCNPJ.Location = New System.Drawing.Point(112, 62)
        Me.txtCNPJ.Name = "txtCNPJ"
        Me.txtCNPJ.Size = New System.Drawing.Size(139, 20)
        Me.txtCNPJ.TabIndex = 24
        '
        'lbConferido
        '
        Me.lbConferido.AutoSize = True
        Me.lbConferido.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbConferido.Location = New System.Drawing.Point(262, 62)
        Me.lbConferido.Name = "lbConferido"
        Me.lbConferido.Size = New System.Drawing.Size(60, 16)
        Me.lbConferido.TabIndex = 29
        Me.lbConferido.Text = "Conferido:"
        '
        'cbxConferido
        '
        Me.cbxConferido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxConferido.FormattingEnabled = True
        Me.cbxConferido.Items.AddRange(New Object() {"Conferido", "Não Conferido", "Todos"})
        Me.cbxConferido.Location = New System.Drawing.Point(366, 59)
        Me.cbxConferido.Name = "cbxConferido"
        Me.cbxConferido.Size = New System.Drawing.Size(139, 24)
        Me.cbxConferido.TabIndex = 30
        '
        'lbCFOP
        '
        Me.lbCFOP.AutoSize = True
        Me.lbCFOP.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCFOP.Location = New System.Drawing.Point(531, 93)
        Me.lbCFOP.Name = "lbCFOP"
        Me.lbCFOP.Size = New System.Drawing.Size(38, 16)
        Me.lbCFOP.TabIndex = 31
        Me.lbCFOP.Text = "CFOP:"
        '
        'txtCFOP
        '
        Me.txtCFOP.Location = New System.Drawing.Point(620, 90)
        Me.txtCFOP.Name = "txtCFOP"
        Me.txtCFOP.Size = New System.Drawing.Size(105, 20)
        Me.txtCFOP.TabIndex = 32
        '
        'btnPDF
        '
        Me.btnPDF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPDF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPDF.Location = New System.Drawing.Point(1246, 119)
        Me.btnPDF.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Size = New System.Drawing.Size(48, 46)
        Me.btnPDF.TabIndex = 33
        Me.btnPDF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPDF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPDF.UseVisualStyleBackColor = True
        Me.btnPDF.Visible = False
        '
        'cbxCancelado
        '
        Me.cbxCancelado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCancelado.FormattingEnabled = True
        Me.cbxCancelado.Location = New System.Drawing.Point(366, 115)
        Me.cbxCancelado.Name = "cbxCancelado"
        Me.cbxCancelado.Size = New System.Drawing.Size(139, 24)
        Me.cbxCancelado.TabIndex = 34
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(262, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Notas:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(112, 37)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(139, 20)
        Me.txtNome.TabIndex = 37
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 16)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Nome:"
        '
        'txtPedido
        '
        Me.txtPedido.Location = New System.Drawing.Point(620, 116)
        Me.txtPedido.Name = "txtPedido"
        Me.txtPedido.Size = New System.Drawing.Size(105, 20)
        Me.txtPedido.TabIndex = 39
        '
        'lblPedido
        '
        Me.lblPedido.AutoSize = True
        Me.lblPedido.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPedido.Location = New System.Drawing.Point(531, 119)
        Me.lblPedido.Name = "lblPedido"
        Me.lblPedido.Size = New System.Drawing.Size(43, 16)
        Me.lblPedido.TabIndex = 38
        Me.lblPedido.Text = "Pedido:"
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
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(262, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 16)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Conferência XML:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(262, 177)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 16)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "Chave:"
        '
        'txtChave
        '
        Me.txtChave.Location = New System.Drawing.Point(366, 174)
        Me.txtChave.Name = "txtChave"
        Me.txtChave.Size = New System.Drawing.Size(139, 20)
        Me.txtChave.TabIndex = 42
        '
        'cbxConferenciaXML
        '
        Me.cbxConferenciaXML.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxConferenciaXML.FormattingEnabled = True
        Me.cbxConferenciaXML.Location = New System.Drawing.Point(366, 144)
        Me.cbxConferenciaXML.Name = "cbxConferenciaXML"
        Me.cbxConferenciaXML.Size = New System.Drawing.Size(139, 24)
        Me.cbxConferenciaXML.TabIndex = 43
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(531, 149)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 16)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "Oficial:"
        '
        'cbxOficial
        '
        Me.cbxOficial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxOficial.FormattingEnabled = True
        Me.cbxOficial.Items.AddRange(New Object() {"Oficial", "Homologação", "Todos"})
        Me.cbxOficial.Location = New System.Drawing.Point(620, 142)
        Me.cbxOficial.Name = "cbxOficial"
        Me.cbxOficial.Size = New System.Drawing.Size(105, 24)
        Me.cbxOficial.TabIndex = 45
        '
        'chkDataIntegracao
        '
        Me.chkDataIntegracao.AutoSize = True
        Me.chkDataIntegracao.Location = New System.Drawing.Point(112, 114)
        Me.chkDataIntegracao.Name = "chkDataIntegracao"
        Me.chkDataIntegracao.Size = New System.Drawing.Size(135, 20)
        Me.chkDataIntegracao.TabIndex = 46
        Me.chkDataIntegracao.Text = "Usar Data Integração"
        Me.chkDataIntegracao.UseVisualStyleBackColor = True
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportarExcel.Image = My.Resources.Resources.microsoft_excel1
        Me.btnExportarExcel.Location = New System.Drawing.Point(1270, 16)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(23, 27)
        Me.btnExportarExcel.TabIndex = 19
        Me.btnExportarExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsultar.Image = My.Resources.Resources.search
        Me.btnConsultar.Location = New System.Drawing.Point(1246, 202)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(47, 47)
        Me.btnConsultar.TabIndex = 17
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'chkBonificacao
        '
        Me.chkBonificacao.AutoSize = True
        Me.chkBonificacao.Location = New System.Drawing.Point(527, 201)
        Me.chkBonificacao.Name = "chkBonificacao"
        Me.chkBonificacao.Size = New System.Drawing.Size(96, 20)
        Me.chkBonificacao.TabIndex = 47
        Me.chkBonificacao.Text = "Bonif. Reprov."
        Me.chkBonificacao.UseVisualStyleBackColor = True
        Me.chkBonificacao.Visible = False
        '
        'cbxOrigem
        '
        Me.cbxOrigem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxOrigem.FormattingEnabled = True
        Me.cbxOrigem.Items.AddRange(New Object() {"Oficial", "Homologação", "Todos"})
        Me.cbxOrigem.Location = New System.Drawing.Point(620, 62)
        Me.cbxOrigem.Name = "cbxOrigem"
        Me.cbxOrigem.Size = New System.Drawing.Size(105, 24)
        Me.cbxOrigem.TabIndex = 51
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(531, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 16)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "Origem Prod.:"
        '
        'txtEan
        '
        Me.txtEan.Location = New System.Drawing.Point(620, 38)
        Me.txtEan.Name = "txtEan"
        Me.txtEan.Size = New System.Drawing.Size(105, 20)
        Me.txtEan.TabIndex = 53
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(531, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 16)
        Me.Label14.TabIndex = 52
        Me.Label14.Text = "Ean:"
        '
        'chkFiliais
        '
        Me.chkFiliais.AutoSize = True
        Me.chkFiliais.Location = New System.Drawing.Point(627, 200)
        Me.chkFiliais.Name = "chkFiliais"
        Me.chkFiliais.Size = New System.Drawing.Size(97, 20)
        Me.chkFiliais.TabIndex = 54
        Me.chkFiliais.Text = "Mostrar Filiais"
        Me.chkFiliais.UseVisualStyleBackColor = True
        '
        'cbxFilial
        '
        Me.cbxFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFilial.FormattingEnabled = True
        Me.cbxFilial.Location = New System.Drawing.Point(620, 172)
        Me.cbxFilial.Name = "cbxFilial"
        Me.cbxFilial.Size = New System.Drawing.Size(105, 24)
        Me.cbxFilial.TabIndex = 56
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(531, 179)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 16)
        Me.Label15.TabIndex = 55
        Me.Label15.Text = "Filial:"
        '
        'cbxPais
        '
        Me.cbxPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPais.FormattingEnabled = True
        Me.cbxPais.Location = New System.Drawing.Point(366, 197)
        Me.cbxPais.Name = "cbxPais"
        Me.cbxPais.Size = New System.Drawing.Size(139, 24)
        Me.cbxPais.TabIndex = 58
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(262, 200)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 16)
        Me.Label16.TabIndex = 57
        Me.Label16.Text = "País:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(531, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(69, 16)
        Me.Label17.TabIndex = 59
        Me.Label17.Text = "Bonificação:"
        '
        'cbxBonificacao
        '
        Me.cbxBonificacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxBonificacao.FormattingEnabled = True
        Me.cbxBonificacao.Location = New System.Drawing.Point(620, 9)
        Me.cbxBonificacao.Name = "cbxBonificacao"
        Me.cbxBonificacao.Size = New System.Drawing.Size(105, 24)
        Me.cbxBonificacao.TabIndex = 60
        '
        'cbxClassificacao
        '
        Me.cbxClassificacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClassificacao.FormattingEnabled = True
        Me.cbxClassificacao.Location = New System.Drawing.Point(112, 225)
        Me.cbxClassificacao.Name = "cbxClassificacao"
        Me.cbxClassificacao.Size = New System.Drawing.Size(139, 24)
        Me.cbxClassificacao.TabIndex = 62
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 227)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(78, 16)
        Me.Label18.TabIndex = 61
        Me.Label18.Text = "Class. Cliente:"
        '
        'frmConsultaNotas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1299, 691)
        Me.Controls.Add(Me.cbxClassificacao)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.cbxBonificacao)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.cbxPais)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cbxFilial)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.chkFiliais)
        Me.Controls.Add(Me.txtEan)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cbxOrigem)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.chkBonificacao)
        Me.Controls.Add(Me.chkDataIntegracao)
        Me.Controls.Add(Me.cbxOficial)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cbxConferenciaXML)
        Me.Controls.Add(Me.txtChave)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtPedido)
        Me.Controls.Add(Me.lblPedido)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbxCancelado)
        Me.Controls.Add(Me.btnPDF)
        Me.Controls.Add(Me.txtCFOP)
        Me.Controls.Add(Me.lbCFOP)
        Me.Controls.Add(Me.cbxConferido)
        Me.Controls.Add(Me.lbConferido)
        Me.Controls.Add(Me.txtCNPJ)
        Me.Controls.Add(Me.cbxValidado)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbCNPJ)
        Me.Controls.Add(Me.cbxTipoMovimento)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.txtReferencia)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.txtNumero)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.gbxNotas)
        Me.Controls.Add(Me.dtpFinal)
        Me.Controls.Add(Me.dtpInicial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmConsultaNotas"
        Me.Text = "Consulta de Notas Fiscais"
        Me.gbxNotas.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgResumo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
