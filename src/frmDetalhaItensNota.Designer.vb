<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDetalhaItensNota
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetalhaItensNota))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLicenciado = New System.Windows.Forms.TextBox()
        Me.txtNota = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.referenciaGalrovio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ean = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cOrigemProduto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorUnitario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalProdutos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.desconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.icms = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cofins = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.st = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ipi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.suframa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.baseCalc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.royalties = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.percentual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.regra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cfop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRoyMkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPercMkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRegraMkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoNota = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.origem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.integrationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnMensagens = New System.Windows.Forms.Button()
        Me.txtCnpj = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbxTipoNotaItens = New System.Windows.Forms.ComboBox()
        Me.txtInformacaoAdicional = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtInformacaoComplementar = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMotivoCancelamento = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbNomeCliente = New System.Windows.Forms.Label()
        Me.txtNomeCliente = New System.Windows.Forms.TextBox()
        Me.txtCondPgto = New System.Windows.Forms.TextBox()
        Me.lbCondPagto = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtChaveNFE = New System.Windows.Forms.TextBox()
        Me.ckConferido = New System.Windows.Forms.CheckBox()
        Me.lbObservacao = New System.Windows.Forms.Label()
        Me.lbValorFrete = New System.Windows.Forms.Label()
        Me.txtValorFrete = New System.Windows.Forms.TextBox()
        Me.txtMoeda = New System.Windows.Forms.TextBox()
        Me.lblMoeda = New System.Windows.Forms.Label()
        Me.txtVlrTotalNota = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.btnEAN = New System.Windows.Forms.Button()
        Me.txtFilterEAN = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chxGerarPedido = New System.Windows.Forms.CheckBox()
        Me.btnObservacoes = New System.Windows.Forms.Button()
        Me.chkHabilitarEdicao = New System.Windows.Forms.CheckBox()
        Me.chkPendenciaExterna = New System.Windows.Forms.CheckBox()
        Me.btnAutorizar = New System.Windows.Forms.Button()
        Me.btnAmarrarOrigens = New System.Windows.Forms.Button()
        Me.btnEraseFilter = New System.Windows.Forms.Button()
        Me.btnFilterEAN = New System.Windows.Forms.Button()
        Me.btnExportAnexo = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.chkBonificacao = New System.Windows.Forms.CheckBox()
        Me.btnSalvarTipoNota = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnExportacao = New System.Windows.Forms.Button()
        Me.btnAlterarCliente = New System.Windows.Forms.Button()
        Me.pbxImagem = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxImagem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Licenciado:"
        '
        'txtLicenciado
        '
        Me.txtLicenciado.Location = New System.Drawing.Point(125, 16)
        Me.txtLicenciado.Multiline = True
        Me.txtLicenciado.Name = "txtLicenciado"
        Me.txtLicenciado.ReadOnly = True
        Me.txtLicenciado.Size = New System.Drawing.Size(308, 20)
        Me.txtLicenciado.TabIndex = 1
        '
        'txtNota
        '
        Me.txtNota.Location = New System.Drawing.Point(594, 15)
        Me.txtNota.Multiline = True
        Me.txtNota.Name = "txtNota"
        Me.txtNota.ReadOnly = True
        Me.txtNota.Size = New System.Drawing.Size(97, 20)
        Me.txtNota.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(484, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nota:"
        '
        'txtData
        '
        Me.txtData.Location = New System.Drawing.Point(594, 40)
        Me.txtData.Multiline = True
        Me.txtData.Name = "txtData"
        Me.txtData.ReadOnly = True
        Me.txtData.Size = New System.Drawing.Size(97, 20)
        Me.txtData.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(484, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Data:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.pbxImagem)
        Me.GroupBox1.Controls.Add(Me.dtgDados)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 146)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1344, 351)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Itens"
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.referencia, Me.itemId, Me.referenciaGalrovio, Me.descricao, Me.ean, Me.cOrigemProduto, Me.qtde, Me.valorUnitario, Me.totalProdutos, Me.desconto, Me.icms, Me.cofins, Me.pis, Me.st, Me.ipi, Me.suframa, Me.valorTotal, Me.baseCalc, Me.royalties, Me.percentual, Me.regra, Me.cfop, Me.cRoyMkt, Me.cPercMkt, Me.cRegraMkt, Me.tipoNota, Me.origem, Me.integrationid})
        Me.dtgDados.Location = New System.Drawing.Point(7, 20)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(1331, 325)
        Me.dtgDados.TabIndex = 0
        '
        'referencia
        '
        Me.referencia.HeaderText = "Referencia"
        Me.referencia.Name = "referencia"
        Me.referencia.ReadOnly = True
        Me.referencia.Width = 95
        '
        'itemId
        '
        Me.itemId.HeaderText = "ItemId"
        Me.itemId.Name = "itemId"
        Me.itemId.ReadOnly = True
        Me.itemId.Visible = False
        Me.itemId.Width = 80
        '
        'referenciaGalrovio
        '
        Me.referenciaGalrovio.HeaderText = "Ref. Galrovio"
        Me.referenciaGalrovio.Name = "referenciaGalrovio"
        Me.referenciaGalrovio.ReadOnly = True
        Me.referenciaGalrovio.Width = 95
        '
        'descricao
        '
        Me.descricao.HeaderText = "Descrição"
        Me.descricao.Name = "descricao"
        Me.descricao.ReadOnly = True
        '
        'ean
        '
        Me.ean.HeaderText = "EAN"
        Me.ean.Name = "ean"
        Me.ean.Visible = False
        '
        'cOrigemProduto
        '
        Me.cOrigemProduto.HeaderText = "Origem"
        Me.cOrigemProduto.Name = "cOrigemProduto"
        Me.cOrigemProduto.ReadOnly = True
        Me.cOrigemProduto.Visible = False
        '
        'qtde
        '
        Me.qtde.HeaderText = "Qtde"
        Me.qtde.Name = "qtde"
        Me.qtde.ReadOnly = True
        Me.qtde.Width = 40
        '
        'valorUnitario
        '
        Me.valorUnitario.HeaderText = "Valor Unitário"
        Me.valorUnitario.Name = "valorUnitario"
        Me.valorUnitario.ReadOnly = True
        Me.valorUnitario.Width = 60
        '
        'totalProdutos
        '
        Me.totalProdutos.HeaderText = "Total do Produtos"
        Me.totalProdutos.Name = "totalProdutos"
        Me.totalProdutos.ReadOnly = True
        Me.totalProdutos.Width = 60
        '
        'desconto
        '
        Me.desconto.HeaderText = "Desconto"
        Me.desconto.Name = "desconto"
        Me.desconto.ReadOnly = True
        Me.desconto.Width = 60
        '
        'icms
        '
        Me.icms.HeaderText = "ICMS"
        Me.icms.Name = "icms"
        Me.icms.ReadOnly = True
        Me.icms.Width = 60
        '
        'cofins
        '
        Me.cofins.HeaderText = "COFINS"
        Me.cofins.Name = "cofins"
        Me.cofins.ReadOnly = True
        Me.cofins.Width = 55
        '
        'pis
        '
        Me.pis.HeaderText = "PIS"
        Me.pis.Name = "pis"
        Me.pis.ReadOnly = True
        Me.pis.Width = 50
        '
        'st
        '
        Me.st.HeaderText = "ST"
        Me.st.Name = "st"
        Me.st.ReadOnly = True
        Me.st.Width = 50
        '
        'ipi
        '
        Me.ipi.HeaderText = "IPI"
        Me.ipi.Name = "ipi"
        Me.ipi.ReadOnly = True
        Me.ipi.Width = 55
        '
        'suframa
        '
        Me.suframa.HeaderText = "Suframa"
        Me.suframa.Name = "suframa"
        Me.suframa.ReadOnly = True
        Me.suframa.Width = 55
        '
        'valorTotal
        '
        Me.valorTotal.HeaderText = "Total da Nota"
        Me.valorTotal.Name = "valorTotal"
        Me.valorTotal.ReadOnly = True
        Me.valorTotal.Width = 95
        '
        'baseCalc
        '
        Me.baseCalc.HeaderText = "Valor Base Royalties"
        Me.baseCalc.Name = "baseCalc"
        Me.baseCalc.ReadOnly = True
        Me.baseCalc.Width = 95
        '
        'royalties
        '
        Me.royalties.HeaderText = "Royalties"
        Me.royalties.Name = "royalties"
        Me.royalties.ReadOnly = True
        Me.royalties.Width = 70
        '
        'percentual
        '
        Me.percentual.HeaderText = "Perc."
        Me.percentual.Name = "percentual"
        Me.percentual.ReadOnly = True
        Me.percentual.Width = 30
        '
        'regra
        '
        Me.regra.HeaderText = "Regra"
        Me.regra.Name = "regra"
        Me.regra.ReadOnly = True
        Me.regra.Width = 60
        '
        'cfop
        '
        Me.cfop.HeaderText = "CFOP"
        Me.cfop.Name = "cfop"
        Me.cfop.ReadOnly = True
        Me.cfop.Width = 40
        '
        'cRoyMkt
        '
        Me.cRoyMkt.HeaderText = "Verba Marketing"
        Me.cRoyMkt.Name = "cRoyMkt"
        Me.cRoyMkt.ReadOnly = True
        '
        'cPercMkt
        '
        Me.cPercMkt.HeaderText = "Perc Mkt"
        Me.cPercMkt.Name = "cPercMkt"
        Me.cPercMkt.ReadOnly = True
        '
        'cRegraMkt
        '
        Me.cRegraMkt.HeaderText = "Regra Mkt"
        Me.cRegraMkt.Name = "cRegraMkt"
        Me.cRegraMkt.ReadOnly = True
        '
        'tipoNota
        '
        Me.tipoNota.HeaderText = "Tipo Nota"
        Me.tipoNota.Name = "tipoNota"
        Me.tipoNota.Width = 160
        '
        'origem
        '
        Me.origem.HeaderText = "Nota Origem "
        Me.origem.Name = "origem"
        Me.origem.ReadOnly = True
        Me.origem.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'integrationid
        '
        Me.integrationid.HeaderText = "IntegrationId"
        Me.integrationid.Name = "integrationid"
        Me.integrationid.ReadOnly = True
        Me.integrationid.Visible = False
        '
        'btnMensagens
        '
        Me.btnMensagens.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMensagens.Location = New System.Drawing.Point(12, 507)
        Me.btnMensagens.Name = "btnMensagens"
        Me.btnMensagens.Size = New System.Drawing.Size(79, 40)
        Me.btnMensagens.TabIndex = 37
        Me.btnMensagens.Text = "Mensagens Validação"
        Me.btnMensagens.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMensagens.UseVisualStyleBackColor = True
        '
        'txtCnpj
        '
        Me.txtCnpj.Location = New System.Drawing.Point(125, 42)
        Me.txtCnpj.Multiline = True
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.ReadOnly = True
        Me.txtCnpj.Size = New System.Drawing.Size(181, 20)
        Me.txtCnpj.TabIndex = 39
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 16)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "CNPJ:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(484, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 16)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Tipo Itens da Nota:"
        '
        'cbxTipoNotaItens
        '
        Me.cbxTipoNotaItens.FormattingEnabled = True
        Me.cbxTipoNotaItens.Location = New System.Drawing.Point(594, 66)
        Me.cbxTipoNotaItens.Name = "cbxTipoNotaItens"
        Me.cbxTipoNotaItens.Size = New System.Drawing.Size(181, 24)
        Me.cbxTipoNotaItens.TabIndex = 41
        '
        'txtInformacaoAdicional
        '
        Me.txtInformacaoAdicional.Location = New System.Drawing.Point(927, 15)
        Me.txtInformacaoAdicional.Multiline = True
        Me.txtInformacaoAdicional.Name = "txtInformacaoAdicional"
        Me.txtInformacaoAdicional.ReadOnly = True
        Me.txtInformacaoAdicional.Size = New System.Drawing.Size(423, 20)
        Me.txtInformacaoAdicional.TabIndex = 43
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(810, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 16)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Info. Adicional:"
        '
        'txtInformacaoComplementar
        '
        Me.txtInformacaoComplementar.Location = New System.Drawing.Point(926, 41)
        Me.txtInformacaoComplementar.Multiline = True
        Me.txtInformacaoComplementar.Name = "txtInformacaoComplementar"
        Me.txtInformacaoComplementar.ReadOnly = True
        Me.txtInformacaoComplementar.Size = New System.Drawing.Size(423, 20)
        Me.txtInformacaoComplementar.TabIndex = 45
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(810, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 16)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Info. Complementar:"
        '
        'txtMotivoCancelamento
        '
        Me.txtMotivoCancelamento.Location = New System.Drawing.Point(926, 68)
        Me.txtMotivoCancelamento.Multiline = True
        Me.txtMotivoCancelamento.Name = "txtMotivoCancelamento"
        Me.txtMotivoCancelamento.ReadOnly = True
        Me.txtMotivoCancelamento.Size = New System.Drawing.Size(423, 20)
        Me.txtMotivoCancelamento.TabIndex = 47
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(810, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 16)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "Motivo Cancelamento:"
        '
        'lbNomeCliente
        '
        Me.lbNomeCliente.AutoSize = True
        Me.lbNomeCliente.Location = New System.Drawing.Point(12, 74)
        Me.lbNomeCliente.Name = "lbNomeCliente"
        Me.lbNomeCliente.Size = New System.Drawing.Size(46, 16)
        Me.lbNomeCliente.TabIndex = 48
        Me.lbNomeCliente.Text = "Cliente:"
        '
        'txtNomeCliente
        '
        Me.txtNomeCliente.Location = New System.Drawing.Point(125, 68)
        Me.txtNomeCliente.Multiline = True
        Me.txtNomeCliente.Name = "txtNomeCliente"
        Me.txtNomeCliente.ReadOnly = True
        Me.txtNomeCliente.Size = New System.Drawing.Size(308, 20)
        Me.txtNomeCliente.TabIndex = 49
        '
        'txtCondPgto
        '
        Me.txtCondPgto.Location = New System.Drawing.Point(594, 96)
        Me.txtCondPgto.Multiline = True
        Me.txtCondPgto.Name = "txtCondPgto"
        Me.txtCondPgto.ReadOnly = True
        Me.txtCondPgto.Size = New System.Drawing.Size(181, 20)
        Me.txtCondPgto.TabIndex = 50
        '
        'lbCondPagto
        '
        Me.lbCondPagto.AutoSize = True
        Me.lbCondPagto.Location = New System.Drawing.Point(484, 99)
        Me.lbCondPagto.Name = "lbCondPagto"
        Me.lbCondPagto.Size = New System.Drawing.Size(103, 16)
        Me.lbCondPagto.TabIndex = 51
        Me.lbCondPagto.Text = "Condição de Pagto:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(810, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 16)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Chave da NFE:"
        '
        'txtChaveNFE
        '
        Me.txtChaveNFE.Location = New System.Drawing.Point(926, 95)
        Me.txtChaveNFE.Multiline = True
        Me.txtChaveNFE.Name = "txtChaveNFE"
        Me.txtChaveNFE.ReadOnly = True
        Me.txtChaveNFE.Size = New System.Drawing.Size(423, 20)
        Me.txtChaveNFE.TabIndex = 54
        '
        'ckConferido
        '
        Me.ckConferido.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckConferido.AutoSize = True
        Me.ckConferido.Location = New System.Drawing.Point(789, 500)
        Me.ckConferido.Name = "ckConferido"
        Me.ckConferido.Size = New System.Drawing.Size(75, 20)
        Me.ckConferido.TabIndex = 55
        Me.ckConferido.Text = "Conferido"
        Me.ckConferido.UseVisualStyleBackColor = True
        '
        'lbObservacao
        '
        Me.lbObservacao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbObservacao.AutoSize = True
        Me.lbObservacao.Location = New System.Drawing.Point(197, 510)
        Me.lbObservacao.Name = "lbObservacao"
        Me.lbObservacao.Size = New System.Drawing.Size(71, 16)
        Me.lbObservacao.TabIndex = 57
        Me.lbObservacao.Text = "Observação:"
        Me.lbObservacao.Visible = False
        '
        'lbValorFrete
        '
        Me.lbValorFrete.AutoSize = True
        Me.lbValorFrete.Location = New System.Drawing.Point(12, 98)
        Me.lbValorFrete.Name = "lbValorFrete"
        Me.lbValorFrete.Size = New System.Drawing.Size(67, 16)
        Me.lbValorFrete.TabIndex = 58
        Me.lbValorFrete.Text = "Valor Frete:"
        '
        'txtValorFrete
        '
        Me.txtValorFrete.Location = New System.Drawing.Point(125, 94)
        Me.txtValorFrete.Multiline = True
        Me.txtValorFrete.Name = "txtValorFrete"
        Me.txtValorFrete.ReadOnly = True
        Me.txtValorFrete.Size = New System.Drawing.Size(130, 20)
        Me.txtValorFrete.TabIndex = 59
        Me.txtValorFrete.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMoeda
        '
        Me.txtMoeda.Location = New System.Drawing.Point(325, 95)
        Me.txtMoeda.Multiline = True
        Me.txtMoeda.Name = "txtMoeda"
        Me.txtMoeda.ReadOnly = True
        Me.txtMoeda.Size = New System.Drawing.Size(108, 20)
        Me.txtMoeda.TabIndex = 61
        '
        'lblMoeda
        '
        Me.lblMoeda.AutoSize = True
        Me.lblMoeda.Location = New System.Drawing.Point(280, 98)
        Me.lblMoeda.Name = "lblMoeda"
        Me.lblMoeda.Size = New System.Drawing.Size(43, 16)
        Me.lblMoeda.TabIndex = 60
        Me.lblMoeda.Text = "Moeda:"
        '
        'txtVlrTotalNota
        '
        Me.txtVlrTotalNota.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtVlrTotalNota.Location = New System.Drawing.Point(675, 520)
        Me.txtVlrTotalNota.Multiline = True
        Me.txtVlrTotalNota.Name = "txtVlrTotalNota"
        Me.txtVlrTotalNota.ReadOnly = True
        Me.txtVlrTotalNota.Size = New System.Drawing.Size(102, 25)
        Me.txtVlrTotalNota.TabIndex = 65
        Me.txtVlrTotalNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(672, 504)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 16)
        Me.Label10.TabIndex = 64
        Me.Label10.Text = "Valor total da Nota:"
        '
        'txtObservacao
        '
        Me.txtObservacao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtObservacao.Location = New System.Drawing.Point(275, 507)
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.Size = New System.Drawing.Size(394, 40)
        Me.txtObservacao.TabIndex = 56
        Me.txtObservacao.Visible = False
        '
        'btnEAN
        '
        Me.btnEAN.Location = New System.Drawing.Point(351, 118)
        Me.btnEAN.Name = "btnEAN"
        Me.btnEAN.Size = New System.Drawing.Size(82, 25)
        Me.btnEAN.TabIndex = 66
        Me.btnEAN.Text = "Mostrar EAN"
        Me.btnEAN.UseVisualStyleBackColor = True
        '
        'txtFilterEAN
        '
        Me.txtFilterEAN.Location = New System.Drawing.Point(125, 120)
        Me.txtFilterEAN.Name = "txtFilterEAN"
        Me.txtFilterEAN.Size = New System.Drawing.Size(148, 20)
        Me.txtFilterEAN.TabIndex = 68
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 122)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 16)
        Me.Label11.TabIndex = 67
        Me.Label11.Text = "EAN:"
        '
        'chxGerarPedido
        '
        Me.chxGerarPedido.AutoSize = True
        Me.chxGerarPedido.Location = New System.Drawing.Point(706, 121)
        Me.chxGerarPedido.Name = "chxGerarPedido"
        Me.chxGerarPedido.Size = New System.Drawing.Size(91, 20)
        Me.chxGerarPedido.TabIndex = 71
        Me.chxGerarPedido.Text = "Gerar pedido"
        Me.chxGerarPedido.UseVisualStyleBackColor = True
        '
        'btnObservacoes
        '
        Me.btnObservacoes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnObservacoes.Location = New System.Drawing.Point(97, 507)
        Me.btnObservacoes.Name = "btnObservacoes"
        Me.btnObservacoes.Size = New System.Drawing.Size(81, 40)
        Me.btnObservacoes.TabIndex = 72
        Me.btnObservacoes.Text = "Observações"
        Me.btnObservacoes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnObservacoes.UseVisualStyleBackColor = True
        '
        'chkHabilitarEdicao
        '
        Me.chkHabilitarEdicao.AutoSize = True
        Me.chkHabilitarEdicao.Location = New System.Drawing.Point(813, 121)
        Me.chkHabilitarEdicao.Name = "chkHabilitarEdicao"
        Me.chkHabilitarEdicao.Size = New System.Drawing.Size(105, 20)
        Me.chkHabilitarEdicao.TabIndex = 74
        Me.chkHabilitarEdicao.Text = "Habilitar Edição"
        Me.chkHabilitarEdicao.UseVisualStyleBackColor = True
        '
        'chkPendenciaExterna
        '
        Me.chkPendenciaExterna.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkPendenciaExterna.AutoSize = True
        Me.chkPendenciaExterna.Location = New System.Drawing.Point(789, 520)
        Me.chkPendenciaExterna.Name = "chkPendenciaExterna"
        Me.chkPendenciaExterna.Size = New System.Drawing.Size(119, 20)
        Me.chkPendenciaExterna.TabIndex = 75
        Me.chkPendenciaExterna.Text = "Pendência Externa"
        Me.chkPendenciaExterna.UseVisualStyleBackColor = True
        '
        'btnAutorizar
        '
        Me.btnAutorizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAutorizar.Image = CType(resources.GetObject("btnAutorizar.Image"), System.Drawing.Image)
        Me.btnAutorizar.Location = New System.Drawing.Point(1176, 507)
        Me.btnAutorizar.Name = "btnAutorizar"
        Me.btnAutorizar.Size = New System.Drawing.Size(91, 40)
        Me.btnAutorizar.TabIndex = 76
        Me.btnAutorizar.Text = "Autorizar Brinde"
        Me.btnAutorizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAutorizar.UseVisualStyleBackColor = True
        '
        'btnAmarrarOrigens
        '
        Me.btnAmarrarOrigens.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAmarrarOrigens.Image = My.Resources.Resources.attach16
        Me.btnAmarrarOrigens.Location = New System.Drawing.Point(1225, 121)
        Me.btnAmarrarOrigens.Name = "btnAmarrarOrigens"
        Me.btnAmarrarOrigens.Size = New System.Drawing.Size(131, 28)
        Me.btnAmarrarOrigens.TabIndex = 73
        Me.btnAmarrarOrigens.Text = "Amarrar Origens"
        Me.btnAmarrarOrigens.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAmarrarOrigens.UseVisualStyleBackColor = True
        '
        'btnEraseFilter
        '
        Me.btnEraseFilter.Image = My.Resources.Resources.cancel
        Me.btnEraseFilter.Location = New System.Drawing.Point(312, 117)
        Me.btnEraseFilter.Name = "btnEraseFilter"
        Me.btnEraseFilter.Size = New System.Drawing.Size(33, 25)
        Me.btnEraseFilter.TabIndex = 70
        Me.btnEraseFilter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEraseFilter.UseVisualStyleBackColor = True
        '
        'btnFilterEAN
        '
        Me.btnFilterEAN.Image = My.Resources.Resources.filtro
        Me.btnFilterEAN.Location = New System.Drawing.Point(275, 117)
        Me.btnFilterEAN.Name = "btnFilterEAN"
        Me.btnFilterEAN.Size = New System.Drawing.Size(33, 25)
        Me.btnFilterEAN.TabIndex = 69
        Me.btnFilterEAN.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFilterEAN.UseVisualStyleBackColor = True
        '
        'btnExportAnexo
        '
        Me.btnExportAnexo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExportAnexo.Image = CType(resources.GetObject("btnExportAnexo.Image"), System.Drawing.Image)
        Me.btnExportAnexo.Location = New System.Drawing.Point(903, 507)
        Me.btnExportAnexo.Name = "btnExportAnexo"
        Me.btnExportAnexo.Size = New System.Drawing.Size(91, 40)
        Me.btnExportAnexo.TabIndex = 63
        Me.btnExportAnexo.Text = "Anexo"
        Me.btnExportAnexo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExportAnexo.UseVisualStyleBackColor = True
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.Image = CType(resources.GetObject("btnExcel.Image"), System.Drawing.Image)
        Me.btnExcel.Location = New System.Drawing.Point(994, 507)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(91, 40)
        Me.btnExcel.TabIndex = 62
        Me.btnExcel.Text = "Exportar"
        Me.btnExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExcel.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(1085, 507)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(91, 40)
        Me.btnSalvar.TabIndex = 36
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.Location = New System.Drawing.Point(1395, 71)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExportarExcel.TabIndex = 35
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'chkBonificacao
        '
        Me.chkBonificacao.AutoSize = True
        Me.chkBonificacao.Location = New System.Drawing.Point(927, 121)
        Me.chkBonificacao.Name = "chkBonificacao"
        Me.chkBonificacao.Size = New System.Drawing.Size(141, 20)
        Me.chkBonificacao.TabIndex = 77
        Me.chkBonificacao.Text = "Bonificação Autorizada"
        Me.chkBonificacao.UseVisualStyleBackColor = True
        Me.chkBonificacao.Visible = False
        '
        'btnSalvarTipoNota
        '
        Me.btnSalvarTipoNota.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSalvarTipoNota.Image = CType(resources.GetObject("btnSalvarTipoNota.Image"), System.Drawing.Image)
        Me.btnSalvarTipoNota.Location = New System.Drawing.Point(1267, 507)
        Me.btnSalvarTipoNota.Name = "btnSalvarTipoNota"
        Me.btnSalvarTipoNota.Size = New System.Drawing.Size(91, 40)
        Me.btnSalvarTipoNota.TabIndex = 78
        Me.btnSalvarTipoNota.Text = "Tp Nota"
        Me.btnSalvarTipoNota.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvarTipoNota.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvarTipoNota.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(594, 123)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(97, 20)
        Me.TextBox1.TabIndex = 80
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(484, 125)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 16)
        Me.Label12.TabIndex = 79
        Me.Label12.Text = "Data:"
        '
        'btnExportacao
        '
        Me.btnExportacao.Location = New System.Drawing.Point(439, 68)
        Me.btnExportacao.Name = "btnExportacao"
        Me.btnExportacao.Size = New System.Drawing.Size(39, 20)
        Me.btnExportacao.TabIndex = 81
        Me.btnExportacao.Text = "Exp."
        Me.btnExportacao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExportacao.UseVisualStyleBackColor = True
        '
        'btnAlterarCliente
        '
        Me.btnAlterarCliente.Location = New System.Drawing.Point(312, 40)
        Me.btnAlterarCliente.Name = "btnAlterarCliente"
        Me.btnAlterarCliente.Size = New System.Drawing.Size(59, 20)
        Me.btnAlterarCliente.TabIndex = 82
        Me.btnAlterarCliente.Text = "Alterar"
        Me.btnAlterarCliente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAlterarCliente.UseVisualStyleBackColor = True
        '
        'pbxImagem
        '
        Me.pbxImagem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbxImagem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbxImagem.Location = New System.Drawing.Point(376, 82)
        Me.pbxImagem.Name = "pbxImagem"
        Me.pbxImagem.Size = New System.Drawing.Size(540, 263)
        Me.pbxImagem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxImagem.TabIndex = 2
        Me.pbxImagem.TabStop = False
        Me.pbxImagem.Visible = False
        '
        'frmDetalhaItensNota
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1368, 559)
        Me.Controls.Add(Me.btnAlterarCliente)
        Me.Controls.Add(Me.btnExportacao)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.chkBonificacao)
        Me.Controls.Add(Me.chkPendenciaExterna)
        Me.Controls.Add(Me.chkHabilitarEdicao)
        Me.Controls.Add(Me.btnAmarrarOrigens)
        Me.Controls.Add(Me.btnObservacoes)
        Me.Controls.Add(Me.chxGerarPedido)
        Me.Controls.Add(Me.btnEraseFilter)
        Me.Controls.Add(Me.btnFilterEAN)
        Me.Controls.Add(Me.txtFilterEAN)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnEAN)
        Me.Controls.Add(Me.txtVlrTotalNota)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnExportAnexo)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.txtMoeda)
        Me.Controls.Add(Me.lblMoeda)
        Me.Controls.Add(Me.txtValorFrete)
        Me.Controls.Add(Me.lbValorFrete)
        Me.Controls.Add(Me.lbObservacao)
        Me.Controls.Add(Me.txtObservacao)
        Me.Controls.Add(Me.ckConferido)
        Me.Controls.Add(Me.txtChaveNFE)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lbCondPagto)
        Me.Controls.Add(Me.txtCondPgto)
        Me.Controls.Add(Me.txtNomeCliente)
        Me.Controls.Add(Me.lbNomeCliente)
        Me.Controls.Add(Me.txtMotivoCancelamento)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtInformacaoComplementar)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtInformacaoAdicional)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cbxTipoNotaItens)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCnpj)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnMensagens)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtData)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNota)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLicenciado)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAutorizar)
        Me.Controls.Add(Me.btnSalvarTipoNota)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDetalhaItensNota"
        Me.Text = "Detalha Itens da Nota"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxImagem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents txtLicenciado As TextBox
    Friend WithEvents txtNota As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtData As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents dtgDados As DataGridView
    Friend WithEvents btnExportarExcel As Button
    Friend WithEvents btnSalvar As Button
    Friend WithEvents btnMensagens As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cbxTipoNotaItens As ComboBox
    Public WithEvents txtInformacaoAdicional As TextBox
    Friend WithEvents Label6 As Label
    Public WithEvents txtInformacaoComplementar As TextBox
    Friend WithEvents Label7 As Label
    Public WithEvents txtCnpj As TextBox
    Public WithEvents txtMotivoCancelamento As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents lbNomeCliente As Label
    Friend WithEvents txtNomeCliente As TextBox
    Public WithEvents txtCondPgto As TextBox
    Friend WithEvents lbCondPagto As Label
    Friend WithEvents Label9 As Label
    Public WithEvents txtChaveNFE As TextBox
    Friend WithEvents ckConferido As CheckBox
    Friend WithEvents lbObservacao As Label
    Friend WithEvents lbValorFrete As Label
    Friend WithEvents txtValorFrete As TextBox
    Friend WithEvents txtMoeda As TextBox
    Friend WithEvents lblMoeda As Label
    Friend WithEvents btnExcel As Button
    Friend WithEvents btnExportAnexo As Button
    Friend WithEvents txtVlrTotalNota As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtObservacao As TextBox
    Friend WithEvents btnEAN As Button
    Friend WithEvents btnEraseFilter As Button
    Friend WithEvents btnFilterEAN As Button
    Friend WithEvents txtFilterEAN As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents chxGerarPedido As CheckBox
    Friend WithEvents btnObservacoes As Button
    Friend WithEvents btnAmarrarOrigens As Button
    Friend WithEvents chkHabilitarEdicao As CheckBox
    Friend WithEvents chkPendenciaExterna As CheckBox
    Friend WithEvents btnAutorizar As Button
    Friend WithEvents chkBonificacao As CheckBox
    Friend WithEvents btnSalvarTipoNota As Button
    Friend WithEvents referencia As DataGridViewTextBoxColumn
    Friend WithEvents itemId As DataGridViewTextBoxColumn
    Friend WithEvents referenciaGalrovio As DataGridViewTextBoxColumn
    Friend WithEvents descricao As DataGridViewTextBoxColumn
    Friend WithEvents ean As DataGridViewTextBoxColumn
    Friend WithEvents cOrigemProduto As DataGridViewTextBoxColumn
    Friend WithEvents qtde As DataGridViewTextBoxColumn
    Friend WithEvents valorUnitario As DataGridViewTextBoxColumn
    Friend WithEvents totalProdutos As DataGridViewTextBoxColumn
    Friend WithEvents desconto As DataGridViewTextBoxColumn
    Friend WithEvents icms As DataGridViewTextBoxColumn
    Friend WithEvents cofins As DataGridViewTextBoxColumn
    Friend WithEvents pis As DataGridViewTextBoxColumn
    Friend WithEvents st As DataGridViewTextBoxColumn
    Friend WithEvents ipi As DataGridViewTextBoxColumn
    Friend WithEvents suframa As DataGridViewTextBoxColumn
    Friend WithEvents valorTotal As DataGridViewTextBoxColumn
    Friend WithEvents baseCalc As DataGridViewTextBoxColumn
    Friend WithEvents royalties As DataGridViewTextBoxColumn
    Friend WithEvents percentual As DataGridViewTextBoxColumn
    Friend WithEvents regra As DataGridViewTextBoxColumn
    Friend WithEvents cfop As DataGridViewTextBoxColumn
    Friend WithEvents cRoyMkt As DataGridViewTextBoxColumn
    Friend WithEvents cPercMkt As DataGridViewTextBoxColumn
    Friend WithEvents cRegraMkt As DataGridViewTextBoxColumn
    Friend WithEvents tipoNota As DataGridViewComboBoxColumn
    Friend WithEvents origem As DataGridViewTextBoxColumn
    Friend WithEvents integrationid As DataGridViewTextBoxColumn
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents btnExportacao As Button
    Friend WithEvents btnAlterarCliente As Button
    Friend WithEvents pbxImagem As PictureBox
End Class
