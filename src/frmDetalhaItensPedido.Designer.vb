Partial Class frmDetalhaItensPedido
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetalhaItensPedido))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLicenciado = New System.Windows.Forms.TextBox()
        Me.txtPedido = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtgDadosSum = New System.Windows.Forms.DataGridView()
        Me.ItemIdSUM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.referenciaSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtdeSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtdeCanceladaSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.saldoSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descontoSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descontototalSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.percentualDescontoSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ipiSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalbrutoSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorTotalSum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalIPISum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.itemId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.referenciaGalrovio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataEntrega = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtdeCancelada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Saldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.motivoCancelamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.preco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.desconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descontototal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.percentualDesconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ipi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalbruto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalIpi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.orderitemidentifier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.listaDataEntrega = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxTipoPedido = New System.Windows.Forms.ComboBox()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.btnMensagens = New System.Windows.Forms.Button()
        Me.txtCnpj = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbCondPagto = New System.Windows.Forms.Label()
        Me.txtCondPgto = New System.Windows.Forms.TextBox()
        Me.ckConferido = New System.Windows.Forms.CheckBox()
        Me.lbRepresentante = New System.Windows.Forms.Label()
        Me.txtRepresentante = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtgDadosRev = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_referenciaGalrovio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_dataEntrega = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_qtde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_qtdeCancelada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_Saldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_motivoCancelamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_preco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_desconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_descontototal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_percentualDesconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_ipi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_totalbruto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_valorTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_totalIpi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rev_orderitemidentifier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lnkCliente = New System.Windows.Forms.LinkLabel()
        Me.btnGerarRelatorio = New System.Windows.Forms.Button()
        Me.chkHabilitarEdicao = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgDadosSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dtgDadosRev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 16)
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
        'txtPedido
        '
        Me.txtPedido.Location = New System.Drawing.Point(125, 68)
        Me.txtPedido.Multiline = True
        Me.txtPedido.Name = "txtPedido"
        Me.txtPedido.ReadOnly = True
        Me.txtPedido.Size = New System.Drawing.Size(308, 20)
        Me.txtPedido.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Pedido:"
        '
        'txtData
        '
        Me.txtData.Location = New System.Drawing.Point(998, 45)
        Me.txtData.Multiline = True
        Me.txtData.Name = "txtData"
        Me.txtData.ReadOnly = True
        Me.txtData.Size = New System.Drawing.Size(106, 20)
        Me.txtData.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(901, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Data:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dtgDadosSum)
        Me.GroupBox1.Controls.Add(Me.dtgDados)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1330, 335)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Itens"
        '
        'dtgDadosSum
        '
        Me.dtgDadosSum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDadosSum.BackgroundColor = System.Drawing.Color.White
        Me.dtgDadosSum.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dtgDadosSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dtgDadosSum.ColumnHeadersVisible = False
        Me.dtgDadosSum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemIdSUM, Me.referenciaSum, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.qtdeSum, Me.qtdeCanceladaSum, Me.saldoSum, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.descontoSum, Me.descontototalSum, Me.percentualDescontoSum, Me.ipiSum, Me.totalbrutoSum, Me.valorTotalSum, Me.totalIPISum, Me.DataGridViewTextBoxColumn18})
        Me.dtgDadosSum.Location = New System.Drawing.Point(7, 307)
        Me.dtgDadosSum.Name = "dtgDadosSum"
        Me.dtgDadosSum.RowHeadersVisible = False
        Me.dtgDadosSum.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dtgDadosSum.Size = New System.Drawing.Size(1317, 24)
        Me.dtgDadosSum.TabIndex = 1
        '
        'ItemIdSUM
        '
        Me.ItemIdSUM.HeaderText = "ItemId"
        Me.ItemIdSUM.Name = "ItemIdSUM"
        Me.ItemIdSUM.ReadOnly = True
        Me.ItemIdSUM.Visible = False
        '
        'referenciaSum
        '
        Me.referenciaSum.DataPropertyName = "referencia"
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Lavender
        Me.referenciaSum.DefaultCellStyle = DataGridViewCellStyle1
        Me.referenciaSum.HeaderText = "Referencia"
        Me.referenciaSum.Name = "referenciaSum"
        Me.referenciaSum.ReadOnly = True
        Me.referenciaSum.Width = 70
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Lavender
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn4.HeaderText = "Ref. Galrovio"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Lavender
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn5.HeaderText = "Descrição"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 180
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn6.HeaderText = "Data de Entrega"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn6.Width = 70
        '
        'qtdeSum
        '
        Me.qtdeSum.HeaderText = "Qtde Vend."
        Me.qtdeSum.Name = "qtdeSum"
        Me.qtdeSum.ReadOnly = True
        Me.qtdeSum.Width = 50
        '
        'qtdeCanceladaSum
        '
        Me.qtdeCanceladaSum.HeaderText = "Qtde Canc."
        Me.qtdeCanceladaSum.Name = "qtdeCanceladaSum"
        Me.qtdeCanceladaSum.ReadOnly = True
        Me.qtdeCanceladaSum.Width = 50
        '
        'saldoSum
        '
        Me.saldoSum.HeaderText = "Saldo"
        Me.saldoSum.Name = "saldoSum"
        Me.saldoSum.Width = 50
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Motivo do Cancelamento"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 154
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Preço Unit."
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 80
        '
        'descontoSum
        '
        Me.descontoSum.HeaderText = "Desconto"
        Me.descontoSum.Name = "descontoSum"
        Me.descontoSum.ReadOnly = True
        Me.descontoSum.Visible = False
        Me.descontoSum.Width = 60
        '
        'descontototalSum
        '
        Me.descontototalSum.HeaderText = "Desconto Total"
        Me.descontototalSum.Name = "descontototalSum"
        Me.descontototalSum.Width = 80
        '
        'percentualDescontoSum
        '
        Me.percentualDescontoSum.HeaderText = "% Desconto"
        Me.percentualDescontoSum.Name = "percentualDescontoSum"
        Me.percentualDescontoSum.ReadOnly = True
        Me.percentualDescontoSum.Width = 57
        '
        'ipiSum
        '
        Me.ipiSum.HeaderText = "Total IPI"
        Me.ipiSum.Name = "ipiSum"
        Me.ipiSum.ReadOnly = True
        '
        'totalbrutoSum
        '
        Me.totalbrutoSum.HeaderText = "Total Bruto"
        Me.totalbrutoSum.Name = "totalbrutoSum"
        '
        'valorTotalSum
        '
        Me.valorTotalSum.HeaderText = "Valor Total"
        Me.valorTotalSum.Name = "valorTotalSum"
        Me.valorTotalSum.ReadOnly = True
        '
        'totalIPISum
        '
        DataGridViewCellStyle5.Format = "C2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.totalIPISum.DefaultCellStyle = DataGridViewCellStyle5
        Me.totalIPISum.HeaderText = "Total C/ IPI"
        Me.totalIPISum.Name = "totalIPISum"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "orderitemidentifier"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Visible = False
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.itemId, Me.referencia, Me.referenciaGalrovio, Me.descricao, Me.dataEntrega, Me.qtde, Me.qtdeCancelada, Me.Saldo, Me.motivoCancelamento, Me.preco, Me.desconto, Me.descontototal, Me.percentualDesconto, Me.ipi, Me.totalbruto, Me.valorTotal, Me.totalIpi, Me.orderitemidentifier, Me.listaDataEntrega})
        Me.dtgDados.Location = New System.Drawing.Point(6, 19)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(1317, 288)
        Me.dtgDados.TabIndex = 0
        '
        'itemId
        '
        Me.itemId.HeaderText = "ItemId"
        Me.itemId.Name = "itemId"
        Me.itemId.ReadOnly = True
        Me.itemId.Visible = False
        '
        'referencia
        '
        Me.referencia.DataPropertyName = "referencia"
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Lavender
        Me.referencia.DefaultCellStyle = DataGridViewCellStyle6
        Me.referencia.HeaderText = "Referencia"
        Me.referencia.Name = "referencia"
        Me.referencia.ReadOnly = True
        Me.referencia.Width = 70
        '
        'referenciaGalrovio
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Lavender
        Me.referenciaGalrovio.DefaultCellStyle = DataGridViewCellStyle7
        Me.referenciaGalrovio.HeaderText = "Ref. Galrovio"
        Me.referenciaGalrovio.Name = "referenciaGalrovio"
        Me.referenciaGalrovio.ReadOnly = True
        Me.referenciaGalrovio.Width = 70
        '
        'descricao
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Lavender
        Me.descricao.DefaultCellStyle = DataGridViewCellStyle8
        Me.descricao.HeaderText = "Descrição"
        Me.descricao.Name = "descricao"
        Me.descricao.ReadOnly = True
        Me.descricao.Width = 180
        '
        'dataEntrega
        '
        DataGridViewCellStyle9.Format = "d"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dataEntrega.DefaultCellStyle = DataGridViewCellStyle9
        Me.dataEntrega.HeaderText = "Data de Entrega"
        Me.dataEntrega.Name = "dataEntrega"
        Me.dataEntrega.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dataEntrega.Width = 70
        '
        'qtde
        '
        Me.qtde.HeaderText = "Qtde Vend."
        Me.qtde.Name = "qtde"
        Me.qtde.ReadOnly = True
        Me.qtde.Width = 50
        '
        'qtdeCancelada
        '
        Me.qtdeCancelada.HeaderText = "Qtde Canc."
        Me.qtdeCancelada.Name = "qtdeCancelada"
        Me.qtdeCancelada.ReadOnly = True
        Me.qtdeCancelada.Width = 50
        '
        'Saldo
        '
        Me.Saldo.HeaderText = "Saldo"
        Me.Saldo.Name = "Saldo"
        Me.Saldo.Width = 50
        '
        'motivoCancelamento
        '
        Me.motivoCancelamento.HeaderText = "Motivo do Cancelamento"
        Me.motivoCancelamento.Name = "motivoCancelamento"
        Me.motivoCancelamento.Width = 154
        '
        'preco
        '
        Me.preco.HeaderText = "Preço Unit."
        Me.preco.Name = "preco"
        Me.preco.ReadOnly = True
        Me.preco.Width = 80
        '
        'desconto
        '
        Me.desconto.HeaderText = "Desconto"
        Me.desconto.Name = "desconto"
        Me.desconto.ReadOnly = True
        Me.desconto.Visible = False
        Me.desconto.Width = 60
        '
        'descontototal
        '
        Me.descontototal.HeaderText = "Desconto Total"
        Me.descontototal.Name = "descontototal"
        Me.descontototal.Width = 80
        '
        'percentualDesconto
        '
        Me.percentualDesconto.HeaderText = "% Desconto"
        Me.percentualDesconto.Name = "percentualDesconto"
        Me.percentualDesconto.ReadOnly = True
        Me.percentualDesconto.Width = 57
        '
        'ipi
        '
        Me.ipi.HeaderText = "Total IPI"
        Me.ipi.Name = "ipi"
        Me.ipi.ReadOnly = True
        '
        'totalbruto
        '
        Me.totalbruto.HeaderText = "Total Bruto"
        Me.totalbruto.Name = "totalbruto"
        '
        'valorTotal
        '
        Me.valorTotal.HeaderText = "Valor Total"
        Me.valorTotal.Name = "valorTotal"
        Me.valorTotal.ReadOnly = True
        '
        'totalIpi
        '
        DataGridViewCellStyle10.Format = "C2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.totalIpi.DefaultCellStyle = DataGridViewCellStyle10
        Me.totalIpi.HeaderText = "Total C/ IPI"
        Me.totalIpi.Name = "totalIpi"
        '
        'orderitemidentifier
        '
        Me.orderitemidentifier.HeaderText = "orderitemidentifier"
        Me.orderitemidentifier.Name = "orderitemidentifier"
        Me.orderitemidentifier.Visible = False
        '
        'listaDataEntrega
        '
        Me.listaDataEntrega.HeaderText = "listaDataEntrega"
        Me.listaDataEntrega.Name = "listaDataEntrega"
        Me.listaDataEntrega.Visible = False
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.Location = New System.Drawing.Point(1311, 11)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExportarExcel.TabIndex = 35
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(1255, 74)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(80, 40)
        Me.btnSalvar.TabIndex = 36
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(477, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 16)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Tipo Pedido:"
        '
        'cbxTipoPedido
        '
        Me.cbxTipoPedido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipoPedido.FormattingEnabled = True
        Me.cbxTipoPedido.Location = New System.Drawing.Point(574, 16)
        Me.cbxTipoPedido.Name = "cbxTipoPedido"
        Me.cbxTipoPedido.Size = New System.Drawing.Size(244, 24)
        Me.cbxTipoPedido.TabIndex = 38
        '
        'txtCliente
        '
        Me.txtCliente.Location = New System.Drawing.Point(125, 42)
        Me.txtCliente.Multiline = True
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.ReadOnly = True
        Me.txtCliente.Size = New System.Drawing.Size(308, 20)
        Me.txtCliente.TabIndex = 40
        '
        'btnMensagens
        '
        Me.btnMensagens.Location = New System.Drawing.Point(1110, 74)
        Me.btnMensagens.Name = "btnMensagens"
        Me.btnMensagens.Size = New System.Drawing.Size(77, 40)
        Me.btnMensagens.TabIndex = 41
        Me.btnMensagens.Text = "Mensagens Validação"
        Me.btnMensagens.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMensagens.UseVisualStyleBackColor = True
        '
        'txtCnpj
        '
        Me.txtCnpj.Location = New System.Drawing.Point(574, 45)
        Me.txtCnpj.Multiline = True
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.ReadOnly = True
        Me.txtCnpj.Size = New System.Drawing.Size(244, 20)
        Me.txtCnpj.TabIndex = 43
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(477, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 16)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "CNPJ:"
        '
        'txtObservacao
        '
        Me.txtObservacao.Location = New System.Drawing.Point(574, 70)
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.ReadOnly = True
        Me.txtObservacao.Size = New System.Drawing.Size(530, 20)
        Me.txtObservacao.TabIndex = 45
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(477, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Observação:"
        '
        'lbCondPagto
        '
        Me.lbCondPagto.AutoSize = True
        Me.lbCondPagto.Location = New System.Drawing.Point(12, 97)
        Me.lbCondPagto.Name = "lbCondPagto"
        Me.lbCondPagto.Size = New System.Drawing.Size(104, 16)
        Me.lbCondPagto.TabIndex = 52
        Me.lbCondPagto.Text = "Condição de Pagto:"
        '
        'txtCondPgto
        '
        Me.txtCondPgto.Location = New System.Drawing.Point(125, 94)
        Me.txtCondPgto.Multiline = True
        Me.txtCondPgto.Name = "txtCondPgto"
        Me.txtCondPgto.ReadOnly = True
        Me.txtCondPgto.Size = New System.Drawing.Size(308, 20)
        Me.txtCondPgto.TabIndex = 53
        '
        'ckConferido
        '
        Me.ckConferido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckConferido.AutoSize = True
        Me.ckConferido.Location = New System.Drawing.Point(1255, 41)
        Me.ckConferido.Name = "ckConferido"
        Me.ckConferido.Size = New System.Drawing.Size(76, 20)
        Me.ckConferido.TabIndex = 56
        Me.ckConferido.Text = "Conferido"
        Me.ckConferido.UseVisualStyleBackColor = True
        '
        'lbRepresentante
        '
        Me.lbRepresentante.AutoSize = True
        Me.lbRepresentante.Location = New System.Drawing.Point(477, 98)
        Me.lbRepresentante.Name = "lbRepresentante"
        Me.lbRepresentante.Size = New System.Drawing.Size(86, 16)
        Me.lbRepresentante.TabIndex = 57
        Me.lbRepresentante.Text = "Representante:"
        '
        'txtRepresentante
        '
        Me.txtRepresentante.Location = New System.Drawing.Point(574, 94)
        Me.txtRepresentante.Multiline = True
        Me.txtRepresentante.Name = "txtRepresentante"
        Me.txtRepresentante.ReadOnly = True
        Me.txtRepresentante.Size = New System.Drawing.Size(530, 20)
        Me.txtRepresentante.TabIndex = 59
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.dtgDadosRev)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 461)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1330, 175)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Itens Aud"
        '
        'dtgDadosRev
        '
        Me.dtgDadosRev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dtgDadosRev.BackgroundColor = System.Drawing.Color.White
        Me.dtgDadosRev.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDadosRev.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.rev_referencia, Me.rev_referenciaGalrovio, Me.rev_descricao, Me.rev_dataEntrega, Me.rev_qtde, Me.rev_qtdeCancelada, Me.rev_Saldo, Me.rev_motivoCancelamento, Me.rev_preco, Me.rev_desconto, Me.rev_descontototal, Me.rev_percentualDesconto, Me.rev_ipi, Me.rev_totalbruto, Me.rev_valorTotal, Me.rev_totalIpi, Me.rev_orderitemidentifier})
        Me.dtgDadosRev.Location = New System.Drawing.Point(6, 19)
        Me.dtgDadosRev.Name = "dtgDadosRev"
        Me.dtgDadosRev.RowHeadersVisible = False
        Me.dtgDadosRev.Size = New System.Drawing.Size(1317, 149)
        Me.dtgDadosRev.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ItemId"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'rev_referencia
        '
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Lavender
        Me.rev_referencia.DefaultCellStyle = DataGridViewCellStyle11
        Me.rev_referencia.HeaderText = "Referencia"
        Me.rev_referencia.Name = "rev_referencia"
        Me.rev_referencia.ReadOnly = True
        Me.rev_referencia.Width = 70
        '
        'rev_referenciaGalrovio
        '
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.Lavender
        Me.rev_referenciaGalrovio.DefaultCellStyle = DataGridViewCellStyle12
        Me.rev_referenciaGalrovio.HeaderText = "Ref. Galrovio"
        Me.rev_referenciaGalrovio.Name = "rev_referenciaGalrovio"
        Me.rev_referenciaGalrovio.ReadOnly = True
        Me.rev_referenciaGalrovio.Width = 70
        '
        'rev_descricao
        '
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.Lavender
        Me.rev_descricao.DefaultCellStyle = DataGridViewCellStyle13
        Me.rev_descricao.HeaderText = "Descrição"
        Me.rev_descricao.Name = "rev_descricao"
        Me.rev_descricao.ReadOnly = True
        Me.rev_descricao.Width = 180
        '
        'rev_dataEntrega
        '
        DataGridViewCellStyle14.Format = "d"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.rev_dataEntrega.DefaultCellStyle = DataGridViewCellStyle14
        Me.rev_dataEntrega.HeaderText = "Data de Entrega"
        Me.rev_dataEntrega.Name = "rev_dataEntrega"
        Me.rev_dataEntrega.Width = 70
        '
        'rev_qtde
        '
        Me.rev_qtde.HeaderText = "Qtde Vend."
        Me.rev_qtde.Name = "rev_qtde"
        Me.rev_qtde.ReadOnly = True
        Me.rev_qtde.Width = 46
        '
        'rev_qtdeCancelada
        '
        Me.rev_qtdeCancelada.HeaderText = "Qtde Canc."
        Me.rev_qtdeCancelada.Name = "rev_qtdeCancelada"
        Me.rev_qtdeCancelada.ReadOnly = True
        Me.rev_qtdeCancelada.Width = 46
        '
        'rev_Saldo
        '
        Me.rev_Saldo.HeaderText = "Saldo"
        Me.rev_Saldo.Name = "rev_Saldo"
        Me.rev_Saldo.Width = 46
        '
        'rev_motivoCancelamento
        '
        Me.rev_motivoCancelamento.HeaderText = "Motivo do Cancelamento"
        Me.rev_motivoCancelamento.Name = "rev_motivoCancelamento"
        Me.rev_motivoCancelamento.Width = 154
        '
        'rev_preco
        '
        Me.rev_preco.HeaderText = "Preço Unit."
        Me.rev_preco.Name = "rev_preco"
        Me.rev_preco.ReadOnly = True
        Me.rev_preco.Width = 80
        '
        'rev_desconto
        '
        Me.rev_desconto.HeaderText = "Desconto"
        Me.rev_desconto.Name = "rev_desconto"
        Me.rev_desconto.ReadOnly = True
        Me.rev_desconto.Visible = False
        '
        'rev_descontototal
        '
        Me.rev_descontototal.HeaderText = "Desconto Total"
        Me.rev_descontototal.Name = "rev_descontototal"
        '
        'rev_percentualDesconto
        '
        Me.rev_percentualDesconto.HeaderText = "% Desconto"
        Me.rev_percentualDesconto.Name = "rev_percentualDesconto"
        Me.rev_percentualDesconto.ReadOnly = True
        Me.rev_percentualDesconto.Width = 57
        '
        'rev_ipi
        '
        Me.rev_ipi.HeaderText = "Total IPI"
        Me.rev_ipi.Name = "rev_ipi"
        Me.rev_ipi.ReadOnly = True
        '
        'rev_totalbruto
        '
        Me.rev_totalbruto.HeaderText = "Total Bruto"
        Me.rev_totalbruto.Name = "rev_totalbruto"
        Me.rev_totalbruto.ReadOnly = True
        '
        'rev_valorTotal
        '
        Me.rev_valorTotal.HeaderText = "Valor Total"
        Me.rev_valorTotal.Name = "rev_valorTotal"
        Me.rev_valorTotal.ReadOnly = True
        '
        'rev_totalIpi
        '
        DataGridViewCellStyle15.Format = "C2"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.rev_totalIpi.DefaultCellStyle = DataGridViewCellStyle15
        Me.rev_totalIpi.HeaderText = "Total C/ IPI"
        Me.rev_totalIpi.Name = "rev_totalIpi"
        '
        'rev_orderitemidentifier
        '
        Me.rev_orderitemidentifier.HeaderText = "rev_orderitemidentifier"
        Me.rev_orderitemidentifier.Name = "rev_orderitemidentifier"
        Me.rev_orderitemidentifier.Visible = False
        '
        'lnkCliente
        '
        Me.lnkCliente.AutoSize = True
        Me.lnkCliente.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lnkCliente.LinkColor = System.Drawing.Color.Black
        Me.lnkCliente.Location = New System.Drawing.Point(12, 45)
        Me.lnkCliente.Name = "lnkCliente"
        Me.lnkCliente.Size = New System.Drawing.Size(47, 16)
        Me.lnkCliente.TabIndex = 60
        Me.lnkCliente.TabStop = True
        Me.lnkCliente.Text = "Cliente:"
        '
        'btnGerarRelatorio
        '
        Me.btnGerarRelatorio.Location = New System.Drawing.Point(1188, 74)
        Me.btnGerarRelatorio.Name = "btnGerarRelatorio"
        Me.btnGerarRelatorio.Size = New System.Drawing.Size(66, 40)
        Me.btnGerarRelatorio.TabIndex = 61
        Me.btnGerarRelatorio.Text = "Gerar Relatório"
        Me.btnGerarRelatorio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGerarRelatorio.UseVisualStyleBackColor = True
        '
        'chkHabilitarEdicao
        '
        Me.chkHabilitarEdicao.AutoSize = True
        Me.chkHabilitarEdicao.Location = New System.Drawing.Point(998, 11)
        Me.chkHabilitarEdicao.Name = "chkHabilitarEdicao"
        Me.chkHabilitarEdicao.Size = New System.Drawing.Size(106, 20)
        Me.chkHabilitarEdicao.TabIndex = 75
        Me.chkHabilitarEdicao.Text = "Habilitar Edição"
        Me.chkHabilitarEdicao.UseVisualStyleBackColor = True
        '
        'frmDetalhaItensPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1354, 648)
        Me.Controls.Add(Me.chkHabilitarEdicao)
        Me.Controls.Add(Me.btnGerarRelatorio)
        Me.Controls.Add(Me.lnkCliente)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtRepresentante)
        Me.Controls.Add(Me.lbRepresentante)
        Me.Controls.Add(Me.ckConferido)
        Me.Controls.Add(Me.txtCondPgto)
        Me.Controls.Add(Me.lbCondPagto)
        Me.Controls.Add(Me.txtObservacao)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtCnpj)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnMensagens)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.cbxTipoPedido)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtData)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPedido)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLicenciado)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDetalhaItensPedido"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detalha Itens do Pedido"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgDadosSum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dtgDadosRev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
