<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProdutosBloqueadosVitrineEstoque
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
    'Ele pode ser modificado usando o Windows Form Designer.  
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProdutosBloqueadosVitrineEstoque))
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtReferencia = New System.Windows.Forms.TextBox()
        Me.lbCNPJ = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTamanho = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.gbxNotas = New System.Windows.Forms.GroupBox()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.vitrine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.licenciado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.loja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ean = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tamanho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.estoque = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataLancamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbxVitrine = New System.Windows.Forms.ComboBox()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.cbxLoja = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.gbxNotas.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(383, 11)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(230, 24)
        Me.cbxLicenciado.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(290, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Licenciado:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Vitrine:"
        '
        'txtReferencia
        '
        Me.txtReferencia.Location = New System.Drawing.Point(104, 39)
        Me.txtReferencia.Name = "txtReferencia"
        Me.txtReferencia.Size = New System.Drawing.Size(138, 20)
        Me.txtReferencia.TabIndex = 5
        '
        'lbCNPJ
        '
        Me.lbCNPJ.AutoSize = True
        Me.lbCNPJ.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCNPJ.Location = New System.Drawing.Point(11, 42)
        Me.lbCNPJ.Name = "lbCNPJ"
        Me.lbCNPJ.Size = New System.Drawing.Size(66, 16)
        Me.lbCNPJ.TabIndex = 4
        Me.lbCNPJ.Text = "Referência:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 16)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Descrição:"
        '
        'txtDescricao
        '
        Me.txtDescricao.Location = New System.Drawing.Point(104, 64)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(138, 20)
        Me.txtDescricao.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(290, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Tamanho:"
        '
        'txtTamanho
        '
        Me.txtTamanho.Location = New System.Drawing.Point(383, 117)
        Me.txtTamanho.Name = "txtTamanho"
        Me.txtTamanho.Size = New System.Drawing.Size(138, 20)
        Me.txtTamanho.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Cor:"
        '
        'txtCor
        '
        Me.txtCor.Location = New System.Drawing.Point(104, 117)
        Me.txtCor.Name = "txtCor"
        Me.txtCor.Size = New System.Drawing.Size(138, 20)
        Me.txtCor.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "EAN:"
        '
        'txtEAN
        '
        Me.txtEAN.Location = New System.Drawing.Point(104, 90)
        Me.txtEAN.Name = "txtEAN"
        Me.txtEAN.Size = New System.Drawing.Size(138, 20)
        Me.txtEAN.TabIndex = 9
        '
        'gbxNotas
        '
        Me.gbxNotas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxNotas.Controls.Add(Me.dtgDados)
        Me.gbxNotas.Location = New System.Drawing.Point(12, 143)
        Me.gbxNotas.Name = "gbxNotas"
        Me.gbxNotas.Size = New System.Drawing.Size(1182, 358)
        Me.gbxNotas.TabIndex = 15
        Me.gbxNotas.TabStop = False
        Me.gbxNotas.Text = "Produtos não vitrinados:"
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.vitrine, Me.licenciado, Me.referencia, Me.descricao, Me.loja, Me.ean, Me.cor, Me.tamanho, Me.estoque, Me.dataLancamento})
        Me.dtgDados.Location = New System.Drawing.Point(7, 19)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(1169, 333)
        Me.dtgDados.TabIndex = 0
        '
        'vitrine
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Lavender
        Me.vitrine.DefaultCellStyle = DataGridViewCellStyle1
        Me.vitrine.Frozen = True
        Me.vitrine.HeaderText = "Vitrine"
        Me.vitrine.Name = "vitrine"
        Me.vitrine.ReadOnly = True
        Me.vitrine.Visible = False
        '
        'licenciado
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Lavender
        Me.licenciado.DefaultCellStyle = DataGridViewCellStyle2
        Me.licenciado.Frozen = True
        Me.licenciado.HeaderText = "Licenciado"
        Me.licenciado.Name = "licenciado"
        Me.licenciado.ReadOnly = True
        Me.licenciado.Width = 180
        '
        'referencia
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Lavender
        Me.referencia.DefaultCellStyle = DataGridViewCellStyle3
        Me.referencia.Frozen = True
        Me.referencia.HeaderText = "Referência"
        Me.referencia.Name = "referencia"
        Me.referencia.ReadOnly = True
        '
        'descricao
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Lavender
        Me.descricao.DefaultCellStyle = DataGridViewCellStyle4
        Me.descricao.Frozen = True
        Me.descricao.HeaderText = "Descrição"
        Me.descricao.Name = "descricao"
        Me.descricao.ReadOnly = True
        Me.descricao.Width = 180
        '
        'loja
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Lavender
        Me.loja.DefaultCellStyle = DataGridViewCellStyle5
        Me.loja.Frozen = True
        Me.loja.HeaderText = "Loja"
        Me.loja.Name = "loja"
        Me.loja.ReadOnly = True
        Me.loja.Width = 180
        '
        'ean
        '
        Me.ean.HeaderText = "Ean"
        Me.ean.Name = "ean"
        Me.ean.ReadOnly = True
        '
        'cor
        '
        Me.cor.HeaderText = "Cor"
        Me.cor.Name = "cor"
        Me.cor.ReadOnly = True
        Me.cor.Width = 150
        '
        'tamanho
        '
        Me.tamanho.HeaderText = "Tamanho"
        Me.tamanho.Name = "tamanho"
        Me.tamanho.ReadOnly = True
        Me.tamanho.Width = 80
        '
        'estoque
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.estoque.DefaultCellStyle = DataGridViewCellStyle6
        Me.estoque.HeaderText = "Disponível"
        Me.estoque.Name = "estoque"
        Me.estoque.ReadOnly = True
        Me.estoque.Width = 80
        '
        'dataLancamento
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "dd/MM/yyyy"
        Me.dataLancamento.DefaultCellStyle = DataGridViewCellStyle7
        Me.dataLancamento.HeaderText = "Data Lançamento"
        Me.dataLancamento.Name = "dataLancamento"
        Me.dataLancamento.ReadOnly = True
        Me.dataLancamento.Visible = False
        Me.dataLancamento.Width = 80
        '
        'cbxVitrine
        '
        Me.cbxVitrine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxVitrine.FormattingEnabled = True
        Me.cbxVitrine.Location = New System.Drawing.Point(104, 9)
        Me.cbxVitrine.Name = "cbxVitrine"
        Me.cbxVitrine.Size = New System.Drawing.Size(138, 24)
        Me.cbxVitrine.TabIndex = 1
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.Image = CType(resources.GetObject("btnConsultar.Image"), System.Drawing.Image)
        Me.btnConsultar.Location = New System.Drawing.Point(1078, 104)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(116, 33)
        Me.btnConsultar.TabIndex = 14
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'cbxLoja
        '
        Me.cbxLoja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLoja.FormattingEnabled = True
        Me.cbxLoja.Location = New System.Drawing.Point(383, 42)
        Me.cbxLoja.Name = "cbxLoja"
        Me.cbxLoja.Size = New System.Drawing.Size(230, 24)
        Me.cbxLoja.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(290, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Loja:"
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportarExcel.Image = My.Resources.Resources.microsoft_excel1
        Me.btnExportarExcel.Location = New System.Drawing.Point(1171, 12)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(23, 27)
        Me.btnExportarExcel.TabIndex = 24
        Me.btnExportarExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'frmProdutosBloqueadosVitrineEstoque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1206, 505)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.cbxLoja)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.cbxVitrine)
        Me.Controls.Add(Me.gbxNotas)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtDescricao)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTamanho)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtEAN)
        Me.Controls.Add(Me.lbCNPJ)
        Me.Controls.Add(Me.txtReferencia)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmProdutosBloqueadosVitrineEstoque"
        Me.Text = "Produtos Bloqueados com Estoque"
        Me.gbxNotas.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtReferencia As System.Windows.Forms.TextBox
    Friend WithEvents lbCNPJ As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTamanho As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCor As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents gbxNotas As System.Windows.Forms.GroupBox
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents cbxVitrine As System.Windows.Forms.ComboBox
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents cbxLoja As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnExportarExcel As System.Windows.Forms.Button
    Friend WithEvents vitrine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents licenciado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents loja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ean As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tamanho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents estoque As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataLancamento As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
