<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFechamentoPrevia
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFechamentoPrevia))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtAnoMes = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLicenciado = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dtgVendas = New System.Windows.Forms.DataGridView()
        Me.cConsiderar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.vPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vMarketplace = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vCnpj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vTipoMovimento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vTipoPgto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vFaturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vDesconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vFrete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vTotalFaturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vIpi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vTipoCalculo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vRepasseFrete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vPercentualComissao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vComissaoAdicional = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vComissao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vRepasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtgResumo = New System.Windows.Forms.DataGridView()
        Me.rDescricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnAdicionarAjuste = New System.Windows.Forms.Button()
        Me.dtgAjuste = New System.Windows.Forms.DataGridView()
        Me.aRemover = New System.Windows.Forms.DataGridViewImageColumn()
        Me.aValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aObservacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dtgVendas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgResumo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dtgAjuste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtAnoMes
        '
        Me.txtAnoMes.Location = New System.Drawing.Point(473, 16)
        Me.txtAnoMes.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtAnoMes.Name = "txtAnoMes"
        Me.txtAnoMes.Size = New System.Drawing.Size(125, 20)
        Me.txtAnoMes.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(405, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Mês/Ano:"
        '
        'txtLicenciado
        '
        Me.txtLicenciado.Location = New System.Drawing.Point(86, 16)
        Me.txtLicenciado.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtLicenciado.Name = "txtLicenciado"
        Me.txtLicenciado.Size = New System.Drawing.Size(313, 20)
        Me.txtLicenciado.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Licenciado:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.dtgVendas)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 226)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(831, 431)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Pedidos"
        '
        'dtgVendas
        '
        Me.dtgVendas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgVendas.BackgroundColor = System.Drawing.Color.White
        Me.dtgVendas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgVendas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cConsiderar, Me.vPedido, Me.vData, Me.vMarketplace, Me.vCnpj, Me.vNota, Me.vCliente, Me.vTipoMovimento, Me.vTipoPgto, Me.vFaturado, Me.vDesconto, Me.vFrete, Me.vTotalFaturado, Me.vIpi, Me.vTipoCalculo, Me.vRepasseFrete, Me.vPercentualComissao, Me.vComissaoAdicional, Me.vComissao, Me.vRepasse})
        Me.dtgVendas.Location = New System.Drawing.Point(9, 21)
        Me.dtgVendas.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgVendas.Name = "dtgVendas"
        Me.dtgVendas.RowHeadersVisible = False
        Me.dtgVendas.Size = New System.Drawing.Size(818, 403)
        Me.dtgVendas.TabIndex = 0
        '
        'cConsiderar
        '
        Me.cConsiderar.HeaderText = "Considerar"
        Me.cConsiderar.Name = "cConsiderar"
        Me.cConsiderar.ReadOnly = True
        Me.cConsiderar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cConsiderar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cConsiderar.Width = 60
        '
        'vPedido
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.vPedido.DefaultCellStyle = DataGridViewCellStyle1
        Me.vPedido.HeaderText = "Pedido"
        Me.vPedido.Name = "vPedido"
        Me.vPedido.ReadOnly = True
        Me.vPedido.Width = 80
        '
        'vData
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "dd/MM/yyyy"
        Me.vData.DefaultCellStyle = DataGridViewCellStyle2
        Me.vData.HeaderText = "Data"
        Me.vData.Name = "vData"
        Me.vData.ReadOnly = True
        Me.vData.Width = 80
        '
        'vMarketplace
        '
        Me.vMarketplace.HeaderText = "Marketplace"
        Me.vMarketplace.Name = "vMarketplace"
        Me.vMarketplace.ReadOnly = True
        '
        'vCnpj
        '
        Me.vCnpj.HeaderText = "Cnpj/Cpf"
        Me.vCnpj.Name = "vCnpj"
        Me.vCnpj.ReadOnly = True
        '
        'vNota
        '
        Me.vNota.HeaderText = "Nota"
        Me.vNota.Name = "vNota"
        Me.vNota.ReadOnly = True
        '
        'vCliente
        '
        Me.vCliente.HeaderText = "Cliente"
        Me.vCliente.Name = "vCliente"
        Me.vCliente.ReadOnly = True
        Me.vCliente.Width = 150
        '
        'vTipoMovimento
        '
        Me.vTipoMovimento.HeaderText = "Tipo Movimento"
        Me.vTipoMovimento.Name = "vTipoMovimento"
        Me.vTipoMovimento.ReadOnly = True
        '
        'vTipoPgto
        '
        Me.vTipoPgto.HeaderText = "Tipo Pgto"
        Me.vTipoPgto.Name = "vTipoPgto"
        Me.vTipoPgto.ReadOnly = True
        '
        'vFaturado
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        Me.vFaturado.DefaultCellStyle = DataGridViewCellStyle3
        Me.vFaturado.HeaderText = "Valor Produtos"
        Me.vFaturado.Name = "vFaturado"
        Me.vFaturado.ReadOnly = True
        Me.vFaturado.Width = 80
        '
        'vDesconto
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        Me.vDesconto.DefaultCellStyle = DataGridViewCellStyle4
        Me.vDesconto.HeaderText = "Desconto"
        Me.vDesconto.Name = "vDesconto"
        Me.vDesconto.ReadOnly = True
        '
        'vFrete
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        Me.vFrete.DefaultCellStyle = DataGridViewCellStyle5
        Me.vFrete.HeaderText = "Frete"
        Me.vFrete.Name = "vFrete"
        Me.vFrete.ReadOnly = True
        '
        'vTotalFaturado
        '
        Me.vTotalFaturado.HeaderText = "Total Faturado"
        Me.vTotalFaturado.Name = "vTotalFaturado"
        Me.vTotalFaturado.ReadOnly = True
        '
        'vIpi
        '
        Me.vIpi.HeaderText = "Ipi"
        Me.vIpi.Name = "vIpi"
        Me.vIpi.ReadOnly = True
        '
        'vTipoCalculo
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        Me.vTipoCalculo.DefaultCellStyle = DataGridViewCellStyle6
        Me.vTipoCalculo.HeaderText = "Tipo Cálculo"
        Me.vTipoCalculo.Name = "vTipoCalculo"
        Me.vTipoCalculo.ReadOnly = True
        Me.vTipoCalculo.Width = 80
        '
        'vRepasseFrete
        '
        Me.vRepasseFrete.HeaderText = "Frete Retem"
        Me.vRepasseFrete.Name = "vRepasseFrete"
        Me.vRepasseFrete.ReadOnly = True
        '
        'vPercentualComissao
        '
        Me.vPercentualComissao.HeaderText = "Percentual Comissão"
        Me.vPercentualComissao.Name = "vPercentualComissao"
        Me.vPercentualComissao.ReadOnly = True
        '
        'vComissaoAdicional
        '
        Me.vComissaoAdicional.HeaderText = "Comissão Adicional"
        Me.vComissaoAdicional.Name = "vComissaoAdicional"
        Me.vComissaoAdicional.ReadOnly = True
        '
        'vComissao
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        Me.vComissao.DefaultCellStyle = DataGridViewCellStyle7
        Me.vComissao.HeaderText = "Comissão R$"
        Me.vComissao.Name = "vComissao"
        Me.vComissao.ReadOnly = True
        Me.vComissao.Width = 80
        '
        'vRepasse
        '
        Me.vRepasse.HeaderText = "Repasse Final"
        Me.vRepasse.Name = "vRepasse"
        Me.vRepasse.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dtgResumo)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 45)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(264, 173)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Resumo:"
        '
        'dtgResumo
        '
        Me.dtgResumo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgResumo.BackgroundColor = System.Drawing.Color.White
        Me.dtgResumo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgResumo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.rDescricao, Me.rValor})
        Me.dtgResumo.Location = New System.Drawing.Point(9, 21)
        Me.dtgResumo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgResumo.Name = "dtgResumo"
        Me.dtgResumo.RowHeadersVisible = False
        Me.dtgResumo.Size = New System.Drawing.Size(251, 145)
        Me.dtgResumo.TabIndex = 0
        '
        'rDescricao
        '
        Me.rDescricao.HeaderText = ""
        Me.rDescricao.Name = "rDescricao"
        Me.rDescricao.ReadOnly = True
        Me.rDescricao.Width = 150
        '
        'rValor
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        Me.rValor.DefaultCellStyle = DataGridViewCellStyle8
        Me.rValor.HeaderText = ""
        Me.rValor.Name = "rValor"
        Me.rValor.ReadOnly = True
        Me.rValor.Width = 80
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnAdicionarAjuste)
        Me.GroupBox2.Controls.Add(Me.dtgAjuste)
        Me.GroupBox2.Location = New System.Drawing.Point(282, 45)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(316, 173)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ajustes:"
        '
        'btnAdicionarAjuste
        '
        Me.btnAdicionarAjuste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdicionarAjuste.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAdicionarAjuste.Image = CType(resources.GetObject("btnAdicionarAjuste.Image"), System.Drawing.Image)
        Me.btnAdicionarAjuste.Location = New System.Drawing.Point(191, 138)
        Me.btnAdicionarAjuste.Name = "btnAdicionarAjuste"
        Me.btnAdicionarAjuste.Size = New System.Drawing.Size(121, 28)
        Me.btnAdicionarAjuste.TabIndex = 38
        Me.btnAdicionarAjuste.Text = "Adiciona Ajuste"
        Me.btnAdicionarAjuste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdicionarAjuste.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdicionarAjuste.UseVisualStyleBackColor = True
        '
        'dtgAjuste
        '
        Me.dtgAjuste.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgAjuste.BackgroundColor = System.Drawing.Color.White
        Me.dtgAjuste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAjuste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.aRemover, Me.aValor, Me.aObservacao})
        Me.dtgAjuste.Location = New System.Drawing.Point(9, 21)
        Me.dtgAjuste.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgAjuste.Name = "dtgAjuste"
        Me.dtgAjuste.RowHeadersVisible = False
        Me.dtgAjuste.Size = New System.Drawing.Size(303, 112)
        Me.dtgAjuste.TabIndex = 0
        '
        'aRemover
        '
        Me.aRemover.HeaderText = ""
        Me.aRemover.Image = My.Resources.Resources.cancel
        Me.aRemover.Name = "aRemover"
        Me.aRemover.ReadOnly = True
        Me.aRemover.Width = 40
        '
        'aValor
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "n2"
        Me.aValor.DefaultCellStyle = DataGridViewCellStyle9
        Me.aValor.HeaderText = "Valor"
        Me.aValor.Name = "aValor"
        Me.aValor.ReadOnly = True
        Me.aValor.Width = 60
        '
        'aObservacao
        '
        Me.aObservacao.HeaderText = "Observação"
        Me.aObservacao.Name = "aObservacao"
        Me.aObservacao.ReadOnly = True
        Me.aObservacao.Width = 200
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(692, 139)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(151, 28)
        Me.Button1.TabIndex = 39
        Me.Button1.Text = "Adicionar Pedido Manual"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(692, 173)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(151, 48)
        Me.btnSalvar.TabIndex = 40
        Me.btnSalvar.Text = "Confirmar Fechamento"
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'frmFechamentoPrevia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(855, 672)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtAnoMes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLicenciado)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmFechamentoPrevia"
        Me.Text = "Fechamento Ecommerce Previa"
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dtgVendas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgResumo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dtgAjuste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtAnoMes As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLicenciado As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgVendas As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgResumo As System.Windows.Forms.DataGridView
    Friend WithEvents rDescricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rValor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgAjuste As System.Windows.Forms.DataGridView
    Friend WithEvents btnAdicionarAjuste As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents aRemover As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents aValor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aObservacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cConsiderar As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents vPedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vMarketplace As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vCnpj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vNota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vTipoMovimento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vTipoPgto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vFaturado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vDesconto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vFrete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vTotalFaturado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vIpi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vTipoCalculo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vRepasseFrete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vPercentualComissao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vComissaoAdicional As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vComissao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vRepasse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSalvar As System.Windows.Forms.Button

End Class
