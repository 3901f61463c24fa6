<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultaPedidosSaldos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsultaPedidosSaldos))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.gbxNotas = New System.Windows.Forms.GroupBox()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.cData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cLicenciado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTipoPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cQtdePedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cQtdeCancelada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cQtdeFaturada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSaldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cValorProdutos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkSaldo = New System.Windows.Forms.CheckBox()
        Me.gbxNotas.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtpFinal
        '
        Me.dtpFinal.CustomFormat = "dd/MM/yyyy"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(358, 52)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(87, 20)
        Me.dtpFinal.TabIndex = 22
        '
        'dtpInicial
        '
        Me.dtpInicial.CustomFormat = "dd/MM/yyyy"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(115, 52)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(87, 20)
        Me.dtpInicial.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(257, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 16)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Data Final:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Data Inicial:"
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(115, 22)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(428, 24)
        Me.cbxLicenciado.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Licenciado:"
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.Location = New System.Drawing.Point(766, 54)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExportarExcel.TabIndex = 26
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.Image = CType(resources.GetObject("btnConsultar.Image"), System.Drawing.Image)
        Me.btnConsultar.Location = New System.Drawing.Point(670, 54)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(90, 24)
        Me.btnConsultar.TabIndex = 25
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'gbxNotas
        '
        Me.gbxNotas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxNotas.Controls.Add(Me.dtgDados)
        Me.gbxNotas.Location = New System.Drawing.Point(17, 86)
        Me.gbxNotas.Name = "gbxNotas"
        Me.gbxNotas.Size = New System.Drawing.Size(773, 456)
        Me.gbxNotas.TabIndex = 27
        Me.gbxNotas.TabStop = False
        Me.gbxNotas.Text = "Pedidos"
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cData, Me.cNumero, Me.cLicenciado, Me.cCliente, Me.cTipoPedido, Me.cQtdePedido, Me.cQtdeCancelada, Me.cQtdeFaturada, Me.cSaldo, Me.cValorProdutos})
        Me.dtgDados.Location = New System.Drawing.Point(7, 19)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(760, 431)
        Me.dtgDados.TabIndex = 0
        '
        'cData
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Lavender
        Me.cData.DefaultCellStyle = DataGridViewCellStyle5
        Me.cData.Frozen = True
        Me.cData.HeaderText = "Data"
        Me.cData.Name = "cData"
        Me.cData.Width = 80
        '
        'cNumero
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Lavender
        Me.cNumero.DefaultCellStyle = DataGridViewCellStyle7
        Me.cNumero.Frozen = True
        Me.cNumero.HeaderText = "Número"
        Me.cNumero.Name = "cNumero"
        Me.cNumero.Width = 70
        '
        'cLicenciado
        '
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Lavender
        Me.cLicenciado.DefaultCellStyle = DataGridViewCellStyle9
        Me.cLicenciado.Frozen = True
        Me.cLicenciado.HeaderText = "Licenciado"
        Me.cLicenciado.Name = "cLicenciado"
        Me.cLicenciado.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cLicenciado.Width = 200
        '
        'cCliente
        '
        Me.cCliente.Frozen = True
        Me.cCliente.HeaderText = "Cliente"
        Me.cCliente.Name = "cCliente"
        Me.cCliente.Width = 180
        '
        'cTipoPedido
        '
        Me.cTipoPedido.HeaderText = "Tipo Pedido"
        Me.cTipoPedido.Name = "cTipoPedido"
        '
        'cQtdePedido
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N0"
        Me.cQtdePedido.DefaultCellStyle = DataGridViewCellStyle15
        Me.cQtdePedido.HeaderText = "Qtde Pedida"
        Me.cQtdePedido.Name = "cQtdePedido"
        Me.cQtdePedido.Width = 60
        '
        'cQtdeCancelada
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N0"
        Me.cQtdeCancelada.DefaultCellStyle = DataGridViewCellStyle16
        Me.cQtdeCancelada.HeaderText = "Qtde. Cancelada"
        Me.cQtdeCancelada.Name = "cQtdeCancelada"
        Me.cQtdeCancelada.Width = 60
        '
        'cQtdeFaturada
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N0"
        Me.cQtdeFaturada.DefaultCellStyle = DataGridViewCellStyle17
        Me.cQtdeFaturada.HeaderText = "Qtde Faturada"
        Me.cQtdeFaturada.Name = "cQtdeFaturada"
        '
        'cSaldo
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N0"
        Me.cSaldo.DefaultCellStyle = DataGridViewCellStyle18
        Me.cSaldo.HeaderText = "Saldo"
        Me.cSaldo.Name = "cSaldo"
        Me.cSaldo.Width = 70
        '
        'cValorProdutos
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        Me.cValorProdutos.DefaultCellStyle = DataGridViewCellStyle19
        Me.cValorProdutos.HeaderText = "Valor Saldo"
        Me.cValorProdutos.Name = "cValorProdutos"
        Me.cValorProdutos.Width = 70
        '
        'chkSaldo
        '
        Me.chkSaldo.AutoSize = True
        Me.chkSaldo.Location = New System.Drawing.Point(462, 53)
        Me.chkSaldo.Name = "chkSaldo"
        Me.chkSaldo.Size = New System.Drawing.Size(112, 20)
        Me.chkSaldo.TabIndex = 28
        Me.chkSaldo.Text = "Apenas com saldo"
        Me.chkSaldo.UseVisualStyleBackColor = True
        '
        'frmConsultaPedidosSaldos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 554)
        Me.Controls.Add(Me.chkSaldo)
        Me.Controls.Add(Me.gbxNotas)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.dtpFinal)
        Me.Controls.Add(Me.dtpInicial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmConsultaPedidosSaldos"
        Me.Text = "Consulta Saldo Pedidos"
        Me.gbxNotas.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExportarExcel As System.Windows.Forms.Button
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents gbxNotas As System.Windows.Forms.GroupBox
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents cData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cLicenciado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cTipoPedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cQtdePedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cQtdeCancelada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cQtdeFaturada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSaldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cValorProdutos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkSaldo As System.Windows.Forms.CheckBox
End Class
