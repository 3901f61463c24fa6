<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarRoyaltiesClienteTemp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarRoyaltiesClienteTemp))
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDataValidadeFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDataValidadeInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRoyaltySugerido = New System.Windows.Forms.TextBox()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.gbxFiltrar = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCNPJ = New System.Windows.Forms.TextBox()
        Me.cbxCidade = New System.Windows.Forms.ComboBox()
        Me.cbxEstado = New System.Windows.Forms.ComboBox()
        Me.cbxClassificacao = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gbxClientesfiltrados = New System.Windows.Forms.GroupBox()
        Me.dtgClientes = New System.Windows.Forms.DataGridView()
        Me.gbxClientesGrupo = New System.Windows.Forms.GroupBox()
        Me.dtgRegraClientes = New System.Windows.Forms.DataGridView()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.integrationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.royalties = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ativo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cliID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cliintegrationid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cliNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxDados.SuspendLayout()
        Me.gbxFiltrar.SuspendLayout()
        Me.gbxClientesfiltrados.SuspendLayout()
        CType(Me.dtgClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxClientesGrupo.SuspendLayout()
        CType(Me.dtgRegraClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxDados
        '
        Me.gbxDados.Controls.Add(Me.lblStatus)
        Me.gbxDados.Controls.Add(Me.Label17)
        Me.gbxDados.Controls.Add(Me.txtDataValidadeFinal)
        Me.gbxDados.Controls.Add(Me.Label11)
        Me.gbxDados.Controls.Add(Me.txtDataValidadeInicial)
        Me.gbxDados.Controls.Add(Me.Label10)
        Me.gbxDados.Controls.Add(Me.Label3)
        Me.gbxDados.Controls.Add(Me.txtRoyaltySugerido)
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
        Me.gbxDados.TabIndex = 0
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados Gerais"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(430, 23)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(40, 16)
        Me.lblStatus.TabIndex = 3
        Me.lblStatus.Text = "Status"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(307, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 16)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Status:"
        '
        'txtDataValidadeFinal
        '
        Me.txtDataValidadeFinal.CustomFormat = "dd"
        Me.txtDataValidadeFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataValidadeFinal.Location = New System.Drawing.Point(244, 128)
        Me.txtDataValidadeFinal.Name = "txtDataValidadeFinal"
        Me.txtDataValidadeFinal.Size = New System.Drawing.Size(80, 20)
        Me.txtDataValidadeFinal.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(213, 130)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 16)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Até"
        '
        'txtDataValidadeInicial
        '
        Me.txtDataValidadeInicial.CustomFormat = ""
        Me.txtDataValidadeInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataValidadeInicial.Location = New System.Drawing.Point(120, 128)
        Me.txtDataValidadeInicial.Name = "txtDataValidadeInicial"
        Me.txtDataValidadeInicial.Size = New System.Drawing.Size(87, 20)
        Me.txtDataValidadeInicial.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 130)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 16)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Data Validade:    De"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(394, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Royalty Padrão (%):"
        '
        'txtRoyaltySugerido
        '
        Me.txtRoyaltySugerido.Location = New System.Drawing.Point(504, 128)
        Me.txtRoyaltySugerido.Name = "txtRoyaltySugerido"
        Me.txtRoyaltySugerido.Size = New System.Drawing.Size(42, 20)
        Me.txtRoyaltySugerido.TabIndex = 15
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(120, 98)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(426, 24)
        Me.cbxLicenciado.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 8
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
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(942, 537)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 40)
        Me.btnSalvar.TabIndex = 4
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'gbxFiltrar
        '
        Me.gbxFiltrar.Controls.Add(Me.Label12)
        Me.gbxFiltrar.Controls.Add(Me.txtCNPJ)
        Me.gbxFiltrar.Controls.Add(Me.cbxCidade)
        Me.gbxFiltrar.Controls.Add(Me.cbxEstado)
        Me.gbxFiltrar.Controls.Add(Me.cbxClassificacao)
        Me.gbxFiltrar.Controls.Add(Me.Label9)
        Me.gbxFiltrar.Controls.Add(Me.Label8)
        Me.gbxFiltrar.Controls.Add(Me.txtCliente)
        Me.gbxFiltrar.Controls.Add(Me.Label7)
        Me.gbxFiltrar.Controls.Add(Me.Label6)
        Me.gbxFiltrar.Location = New System.Drawing.Point(570, 12)
        Me.gbxFiltrar.Name = "gbxFiltrar"
        Me.gbxFiltrar.Size = New System.Drawing.Size(522, 112)
        Me.gbxFiltrar.TabIndex = 2
        Me.gbxFiltrar.TabStop = False
        Me.gbxFiltrar.Text = "Filtrar Clientes"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 16)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "CNPJ:"
        '
        'txtCNPJ
        '
        Me.txtCNPJ.Location = New System.Drawing.Point(67, 73)
        Me.txtCNPJ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCNPJ.Name = "txtCNPJ"
        Me.txtCNPJ.Size = New System.Drawing.Size(180, 20)
        Me.txtCNPJ.TabIndex = 9
        '
        'cbxCidade
        '
        Me.cbxCidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCidade.FormattingEnabled = True
        Me.cbxCidade.Location = New System.Drawing.Point(67, 42)
        Me.cbxCidade.Name = "cbxCidade"
        Me.cbxCidade.Size = New System.Drawing.Size(180, 24)
        Me.cbxCidade.TabIndex = 3
        '
        'cbxEstado
        '
        Me.cbxEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxEstado.FormattingEnabled = True
        Me.cbxEstado.Location = New System.Drawing.Point(67, 15)
        Me.cbxEstado.Name = "cbxEstado"
        Me.cbxEstado.Size = New System.Drawing.Size(180, 24)
        Me.cbxEstado.TabIndex = 1
        '
        'cbxClassificacao
        '
        Me.cbxClassificacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClassificacao.FormattingEnabled = True
        Me.cbxClassificacao.Location = New System.Drawing.Point(336, 15)
        Me.cbxClassificacao.Name = "cbxClassificacao"
        Me.cbxClassificacao.Size = New System.Drawing.Size(180, 24)
        Me.cbxClassificacao.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(253, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 16)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Classificação:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(253, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 16)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Nome Cliente:"
        '
        'txtCliente
        '
        Me.txtCliente.Location = New System.Drawing.Point(336, 44)
        Me.txtCliente.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(180, 20)
        Me.txtCliente.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Cidade:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Estado:"
        '
        'gbxClientesfiltrados
        '
        Me.gbxClientesfiltrados.Controls.Add(Me.dtgClientes)
        Me.gbxClientesfiltrados.Location = New System.Drawing.Point(570, 130)
        Me.gbxClientesfiltrados.Name = "gbxClientesfiltrados"
        Me.gbxClientesfiltrados.Size = New System.Drawing.Size(522, 401)
        Me.gbxClientesfiltrados.TabIndex = 3
        Me.gbxClientesfiltrados.TabStop = False
        Me.gbxClientesfiltrados.Text = "Clientes Filtrados"
        '
        'dtgClientes
        '
        Me.dtgClientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgClientes.BackgroundColor = System.Drawing.Color.White
        Me.dtgClientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgClientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cliID, Me.cliintegrationid, Me.cliNome})
        Me.dtgClientes.Location = New System.Drawing.Point(9, 20)
        Me.dtgClientes.Name = "dtgClientes"
        Me.dtgClientes.RowHeadersVisible = False
        Me.dtgClientes.Size = New System.Drawing.Size(507, 375)
        Me.dtgClientes.TabIndex = 0
        '
        'gbxClientesGrupo
        '
        Me.gbxClientesGrupo.Controls.Add(Me.dtgRegraClientes)
        Me.gbxClientesGrupo.Location = New System.Drawing.Point(12, 185)
        Me.gbxClientesGrupo.Name = "gbxClientesGrupo"
        Me.gbxClientesGrupo.Size = New System.Drawing.Size(552, 398)
        Me.gbxClientesGrupo.TabIndex = 1
        Me.gbxClientesGrupo.TabStop = False
        Me.gbxClientesGrupo.Text = "Clientes da Regra"
        '
        'dtgRegraClientes
        '
        Me.dtgRegraClientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgRegraClientes.BackgroundColor = System.Drawing.Color.White
        Me.dtgRegraClientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgRegraClientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.integrationid, Me.Nome, Me.royalties, Me.ativo})
        Me.dtgRegraClientes.Location = New System.Drawing.Point(7, 20)
        Me.dtgRegraClientes.Name = "dtgRegraClientes"
        Me.dtgRegraClientes.RowHeadersVisible = False
        Me.dtgRegraClientes.Size = New System.Drawing.Size(539, 372)
        Me.dtgRegraClientes.TabIndex = 0
        '
        'btnExcluir
        '
        Me.btnExcluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcluir.Image = CType(resources.GetObject("btnExcluir.Image"), System.Drawing.Image)
        Me.btnExcluir.Location = New System.Drawing.Point(570, 537)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(150, 40)
        Me.btnExcluir.TabIndex = 5
        Me.btnExcluir.Text = "Excluir"
        Me.btnExcluir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExcluir.UseVisualStyleBackColor = True
        '
        'id
        '
        Me.id.HeaderText = "ID"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        Me.id.Width = 30
        '
        'integrationid
        '
        Me.integrationid.HeaderText = "IntegrationID"
        Me.integrationid.Name = "integrationid"
        Me.integrationid.ReadOnly = True
        Me.integrationid.Visible = False
        '
        'Nome
        '
        Me.Nome.HeaderText = "Cliente"
        Me.Nome.Name = "Nome"
        Me.Nome.ReadOnly = True
        Me.Nome.Width = 300
        '
        'royalties
        '
        Me.royalties.HeaderText = "Royalties (%)"
        Me.royalties.Name = "royalties"
        Me.royalties.Width = 90
        '
        'ativo
        '
        Me.ativo.HeaderText = "Ativo"
        Me.ativo.Name = "ativo"
        Me.ativo.Width = 50
        '
        'cliID
        '
        Me.cliID.HeaderText = "ID"
        Me.cliID.Name = "cliID"
        Me.cliID.ReadOnly = True
        Me.cliID.Visible = False
        '
        'cliintegrationid
        '
        Me.cliintegrationid.HeaderText = "IntegrationID"
        Me.cliintegrationid.Name = "cliintegrationid"
        Me.cliintegrationid.ReadOnly = True
        Me.cliintegrationid.Visible = False
        '
        'cliNome
        '
        Me.cliNome.HeaderText = "Cliente"
        Me.cliNome.Name = "cliNome"
        Me.cliNome.ReadOnly = True
        '
        'frmCadastrarRoyaltiesClienteTemp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1107, 589)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.gbxClientesGrupo)
        Me.Controls.Add(Me.gbxClientesfiltrados)
        Me.Controls.Add(Me.gbxFiltrar)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.gbxDados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarRoyaltiesClienteTemp"
        Me.Text = "Cadastrar Regra de Royalties Por Cliente"
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.gbxFiltrar.ResumeLayout(False)
        Me.gbxFiltrar.PerformLayout()
        Me.gbxClientesfiltrados.ResumeLayout(False)
        CType(Me.dtgClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxClientesGrupo.ResumeLayout(False)
        CType(Me.dtgRegraClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxDados As GroupBox
    Friend WithEvents lblId As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents btnSalvar As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents txtNome As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtDescricao As TextBox
    Friend WithEvents cbxLicenciado As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents gbxFiltrar As GroupBox
    Friend WithEvents cbxClassificacao As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtCliente As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents gbxClientesfiltrados As GroupBox
    Friend WithEvents dtgClientes As DataGridView
    Friend WithEvents Label3 As Label
    Friend WithEvents txtRoyaltySugerido As TextBox
    Friend WithEvents gbxClientesGrupo As GroupBox
    Friend WithEvents dtgRegraClientes As DataGridView
    Friend WithEvents txtDataValidadeFinal As DateTimePicker
    Friend WithEvents Label11 As Label
    Friend WithEvents txtDataValidadeInicial As DateTimePicker
    Friend WithEvents Label10 As Label
    Friend WithEvents cbxCidade As ComboBox
    Friend WithEvents cbxEstado As ComboBox
    Friend WithEvents lblStatus As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents btnExcluir As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents txtCNPJ As TextBox
    Friend WithEvents cliID As DataGridViewTextBoxColumn
    Friend WithEvents cliintegrationid As DataGridViewTextBoxColumn
    Friend WithEvents cliNome As DataGridViewTextBoxColumn
    Friend WithEvents id As DataGridViewTextBoxColumn
    Friend WithEvents integrationid As DataGridViewTextBoxColumn
    Friend WithEvents Nome As DataGridViewTextBoxColumn
    Friend WithEvents royalties As DataGridViewTextBoxColumn
    Friend WithEvents ativo As DataGridViewCheckBoxColumn
End Class
