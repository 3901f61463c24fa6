<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCadastrarTabelaPreco
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarTabelaPreco))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbxItensTabela = New System.Windows.Forms.GroupBox()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.txtDataValidadeFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDataValidadeInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.lblId = New System.Windows.Forms.Label()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.integrationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ean = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.preco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.preco7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.preco12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.preco17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precoDistribuidor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precoFranquia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precoEcom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxItensTabela.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxDados.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxItensTabela
        '
        Me.gbxItensTabela.Controls.Add(Me.dtgDados)
        Me.gbxItensTabela.Location = New System.Drawing.Point(12, 185)
        Me.gbxItensTabela.Name = "gbxItensTabela"
        Me.gbxItensTabela.Size = New System.Drawing.Size(856, 425)
        Me.gbxItensTabela.TabIndex = 25
        Me.gbxItensTabela.TabStop = False
        Me.gbxItensTabela.Text = "Itens da Tabela"
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.integrationid, Me.referencia, Me.ean, Me.nome, Me.preco, Me.preco7, Me.preco12, Me.preco17, Me.precoDistribuidor, Me.precoFranquia, Me.precoEcom})
        Me.dtgDados.Location = New System.Drawing.Point(6, 19)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(844, 400)
        Me.dtgDados.TabIndex = 1
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(720, 617)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 40)
        Me.btnSalvar.TabIndex = 22
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Id:"
        '
        'gbxDados
        '
        Me.gbxDados.Controls.Add(Me.chkAtivo)
        Me.gbxDados.Controls.Add(Me.txtDataValidadeFinal)
        Me.gbxDados.Controls.Add(Me.Label11)
        Me.gbxDados.Controls.Add(Me.txtDataValidadeInicial)
        Me.gbxDados.Controls.Add(Me.Label10)
        Me.gbxDados.Controls.Add(Me.cbxLicenciado)
        Me.gbxDados.Controls.Add(Me.Label1)
        Me.gbxDados.Controls.Add(Me.Label4)
        Me.gbxDados.Controls.Add(Me.txtDescricao)
        Me.gbxDados.Controls.Add(Me.Label2)
        Me.gbxDados.Controls.Add(Me.txtNome)
        Me.gbxDados.Controls.Add(Me.lblId)
        Me.gbxDados.Controls.Add(Me.Label5)
        Me.gbxDados.Location = New System.Drawing.Point(12, 12)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(552, 167)
        Me.gbxDados.TabIndex = 21
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados Gerais"
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Location = New System.Drawing.Point(496, 133)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(50, 17)
        Me.chkAtivo.TabIndex = 26
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'txtDataValidadeFinal
        '
        Me.txtDataValidadeFinal.CustomFormat = "dd"
        Me.txtDataValidadeFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataValidadeFinal.Location = New System.Drawing.Point(244, 128)
        Me.txtDataValidadeFinal.Name = "txtDataValidadeFinal"
        Me.txtDataValidadeFinal.Size = New System.Drawing.Size(80, 20)
        Me.txtDataValidadeFinal.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(213, 130)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 16)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Até"
        '
        'txtDataValidadeInicial
        '
        Me.txtDataValidadeInicial.CustomFormat = ""
        Me.txtDataValidadeInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataValidadeInicial.Location = New System.Drawing.Point(120, 128)
        Me.txtDataValidadeInicial.Name = "txtDataValidadeInicial"
        Me.txtDataValidadeInicial.Size = New System.Drawing.Size(87, 20)
        Me.txtDataValidadeInicial.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 130)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 16)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Data Validade:    De"
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(120, 98)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(426, 21)
        Me.cbxLicenciado.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Licenciado:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Descrição:"
        '
        'txtDescricao
        '
        Me.txtDescricao.Location = New System.Drawing.Point(120, 71)
        Me.txtDescricao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(426, 20)
        Me.txtDescricao.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nome:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(120, 43)
        Me.txtNome.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(426, 20)
        Me.txtNome.TabIndex = 5
        '
        'lblId
        '
        Me.lblId.AutoSize = True
        Me.lblId.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblId.Location = New System.Drawing.Point(117, 23)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(18, 16)
        Me.lblId.TabIndex = 1
        Me.lblId.Text = "Id"
        '
        'id
        '
        Me.id.HeaderText = "ID"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'integrationid
        '
        Me.integrationid.HeaderText = "IntegrationID"
        Me.integrationid.Name = "integrationid"
        Me.integrationid.ReadOnly = True
        Me.integrationid.Visible = False
        '
        'referencia
        '
        Me.referencia.HeaderText = "Referência"
        Me.referencia.Name = "referencia"
        Me.referencia.ReadOnly = True
        '
        'ean
        '
        Me.ean.HeaderText = "Ean"
        Me.ean.Name = "ean"
        Me.ean.ReadOnly = True
        '
        'nome
        '
        Me.nome.HeaderText = "Nome"
        Me.nome.Name = "nome"
        Me.nome.ReadOnly = True
        '
        'preco
        '
        DataGridViewCellStyle1.Format = "N2"
        Me.preco.DefaultCellStyle = DataGridViewCellStyle1
        Me.preco.HeaderText = "Preço"
        Me.preco.Name = "preco"
        '
        'preco7
        '
        DataGridViewCellStyle2.Format = "N2"
        Me.preco7.DefaultCellStyle = DataGridViewCellStyle2
        Me.preco7.HeaderText = "Preço 7"
        Me.preco7.Name = "preco7"
        '
        'preco12
        '
        DataGridViewCellStyle3.Format = "N2"
        Me.preco12.DefaultCellStyle = DataGridViewCellStyle3
        Me.preco12.HeaderText = "Preço 12"
        Me.preco12.Name = "preco12"
        '
        'preco17
        '
        DataGridViewCellStyle4.Format = "N2"
        Me.preco17.DefaultCellStyle = DataGridViewCellStyle4
        Me.preco17.HeaderText = "Preço 17"
        Me.preco17.Name = "preco17"
        '
        'precoDistribuidor
        '
        DataGridViewCellStyle5.Format = "N2"
        Me.precoDistribuidor.DefaultCellStyle = DataGridViewCellStyle5
        Me.precoDistribuidor.HeaderText = "Preço Distribuidor"
        Me.precoDistribuidor.Name = "precoDistribuidor"
        '
        'precoFranquia
        '
        DataGridViewCellStyle6.Format = "N2"
        Me.precoFranquia.DefaultCellStyle = DataGridViewCellStyle6
        Me.precoFranquia.HeaderText = "Preço Franquia"
        Me.precoFranquia.Name = "precoFranquia"
        '
        'precoEcom
        '
        Me.precoEcom.HeaderText = "Preço e-Commerce"
        Me.precoEcom.Name = "precoEcom"
        '
        'frmCadastrarTabelaPreco
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(882, 669)
        Me.Controls.Add(Me.gbxItensTabela)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.gbxDados)
        Me.Name = "frmCadastrarTabelaPreco"
        Me.Text = "Cadastrar Tabela de Preço"
        Me.gbxItensTabela.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gbxItensTabela As GroupBox
    Friend WithEvents btnSalvar As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents gbxDados As GroupBox
    Friend WithEvents txtDataValidadeFinal As DateTimePicker
    Friend WithEvents Label11 As Label
    Friend WithEvents txtDataValidadeInicial As DateTimePicker
    Friend WithEvents Label10 As Label
    Friend WithEvents cbxLicenciado As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtDescricao As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtNome As TextBox
    Friend WithEvents lblId As Label
    Friend WithEvents dtgDados As DataGridView
    Friend WithEvents chkAtivo As CheckBox
    Friend WithEvents id As DataGridViewTextBoxColumn
    Friend WithEvents integrationid As DataGridViewTextBoxColumn
    Friend WithEvents referencia As DataGridViewTextBoxColumn
    Friend WithEvents ean As DataGridViewTextBoxColumn
    Friend WithEvents nome As DataGridViewTextBoxColumn
    Friend WithEvents preco As DataGridViewTextBoxColumn
    Friend WithEvents preco7 As DataGridViewTextBoxColumn
    Friend WithEvents preco12 As DataGridViewTextBoxColumn
    Friend WithEvents preco17 As DataGridViewTextBoxColumn
    Friend WithEvents precoDistribuidor As DataGridViewTextBoxColumn
    Friend WithEvents precoFranquia As DataGridViewTextBoxColumn
    Friend WithEvents precoEcom As DataGridViewTextBoxColumn
End Class
