<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarRoyaltiesTipoNota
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarRoyaltiesTipoNota))
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxTipoPessoa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRoyaltySugerido = New System.Windows.Forms.TextBox()
        Me.lbLicenciado = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.txtDataValidadeFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDataValidadeInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbxClientesfiltrados = New System.Windows.Forms.GroupBox()
        Me.dtgTipoNotas = New System.Windows.Forms.DataGridView()
        Me.tipoNotaID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoMovimento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxClientesGrupo = New System.Windows.Forms.GroupBox()
        Me.dtgRegraCadastro = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoMovimentoCad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoNotaCad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.royalties = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ativo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.gbxDescontos = New System.Windows.Forms.GroupBox()
        Me.chkSuframa = New System.Windows.Forms.CheckBox()
        Me.chkICMS = New System.Windows.Forms.CheckBox()
        Me.chkDesconto = New System.Windows.Forms.CheckBox()
        Me.chkPis = New System.Windows.Forms.CheckBox()
        Me.chkCofins = New System.Windows.Forms.CheckBox()
        Me.gbxCobrancas = New System.Windows.Forms.GroupBox()
        Me.chkST = New System.Windows.Forms.CheckBox()
        Me.chkIPI = New System.Windows.Forms.CheckBox()
        Me.chkFrete = New System.Windows.Forms.CheckBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.grupoBtnSalvar = New System.Windows.Forms.GroupBox()
        Me.btnCarregarCli = New System.Windows.Forms.Button()
        Me.btnPaises = New System.Windows.Forms.Button()
        Me.txtPaises = New System.Windows.Forms.Label()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.gbxDados.SuspendLayout()
        Me.gbxClientesfiltrados.SuspendLayout()
        CType(Me.dtgTipoNotas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxClientesGrupo.SuspendLayout()
        CType(Me.dtgRegraCadastro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxDescontos.SuspendLayout()
        Me.gbxCobrancas.SuspendLayout()
        Me.grupoBtnSalvar.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxDados
        '
        Me.gbxDados.Controls.Add(Me.chkAtivo)
        Me.gbxDados.Controls.Add(Me.Label1)
        Me.gbxDados.Controls.Add(Me.cbxTipoPessoa)
        Me.gbxDados.Controls.Add(Me.Label3)
        Me.gbxDados.Controls.Add(Me.txtRoyaltySugerido)
        Me.gbxDados.Controls.Add(Me.lbLicenciado)
        Me.gbxDados.Controls.Add(Me.cbxLicenciado)
        Me.gbxDados.Controls.Add(Me.txtDataValidadeFinal)
        Me.gbxDados.Controls.Add(Me.Label11)
        Me.gbxDados.Controls.Add(Me.txtDataValidadeInicial)
        Me.gbxDados.Controls.Add(Me.Label10)
        Me.gbxDados.Controls.Add(Me.Label4)
        Me.gbxDados.Controls.Add(Me.txtDescricao)
        Me.gbxDados.Controls.Add(Me.Label2)
        Me.gbxDados.Controls.Add(Me.txtNome)
        Me.gbxDados.Controls.Add(Me.lblId)
        Me.gbxDados.Controls.Add(Me.Label5)
        Me.gbxDados.Location = New System.Drawing.Point(12, 12)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(561, 188)
        Me.gbxDados.TabIndex = 0
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados Gerais"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 159)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Tipo Pessoa:"
        '
        'cbxTipoPessoa
        '
        Me.cbxTipoPessoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipoPessoa.FormattingEnabled = True
        Me.cbxTipoPessoa.Location = New System.Drawing.Point(120, 154)
        Me.cbxTipoPessoa.Name = "cbxTipoPessoa"
        Me.cbxTipoPessoa.Size = New System.Drawing.Size(138, 24)
        Me.cbxTipoPessoa.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(372, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 16)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Multiplicador Royalty :"
        '
        'txtRoyaltySugerido
        '
        Me.txtRoyaltySugerido.Location = New System.Drawing.Point(497, 126)
        Me.txtRoyaltySugerido.Name = "txtRoyaltySugerido"
        Me.txtRoyaltySugerido.Size = New System.Drawing.Size(58, 20)
        Me.txtRoyaltySugerido.TabIndex = 20
        '
        'lbLicenciado
        '
        Me.lbLicenciado.AutoSize = True
        Me.lbLicenciado.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLicenciado.Location = New System.Drawing.Point(11, 101)
        Me.lbLicenciado.Name = "lbLicenciado"
        Me.lbLicenciado.Size = New System.Drawing.Size(65, 16)
        Me.lbLicenciado.TabIndex = 19
        Me.lbLicenciado.Text = "Licenciado:"
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(120, 96)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(435, 24)
        Me.cbxLicenciado.TabIndex = 18
        '
        'txtDataValidadeFinal
        '
        Me.txtDataValidadeFinal.CustomFormat = "dd"
        Me.txtDataValidadeFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataValidadeFinal.Location = New System.Drawing.Point(264, 128)
        Me.txtDataValidadeFinal.Name = "txtDataValidadeFinal"
        Me.txtDataValidadeFinal.Size = New System.Drawing.Size(102, 20)
        Me.txtDataValidadeFinal.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(233, 130)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 16)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Até"
        '
        'txtDataValidadeInicial
        '
        Me.txtDataValidadeInicial.CustomFormat = ""
        Me.txtDataValidadeInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtDataValidadeInicial.Location = New System.Drawing.Point(120, 128)
        Me.txtDataValidadeInicial.Name = "txtDataValidadeInicial"
        Me.txtDataValidadeInicial.Size = New System.Drawing.Size(107, 20)
        Me.txtDataValidadeInicial.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 130)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 16)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Data Validade:    De"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Descrição:"
        '
        'txtDescricao
        '
        Me.txtDescricao.Location = New System.Drawing.Point(120, 71)
        Me.txtDescricao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(435, 20)
        Me.txtDescricao.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nome:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(120, 43)
        Me.txtNome.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNome.Multiline = True
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(435, 20)
        Me.txtNome.TabIndex = 5
        '
        'lblId
        '
        Me.lblId.AutoSize = True
        Me.lblId.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblId.Location = New System.Drawing.Point(117, 23)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(17, 16)
        Me.lblId.TabIndex = 1
        Me.lblId.Text = "Id"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Id:"
        '
        'gbxClientesfiltrados
        '
        Me.gbxClientesfiltrados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbxClientesfiltrados.Controls.Add(Me.dtgTipoNotas)
        Me.gbxClientesfiltrados.Location = New System.Drawing.Point(579, 206)
        Me.gbxClientesfiltrados.Name = "gbxClientesfiltrados"
        Me.gbxClientesfiltrados.Size = New System.Drawing.Size(531, 325)
        Me.gbxClientesfiltrados.TabIndex = 3
        Me.gbxClientesfiltrados.TabStop = False
        Me.gbxClientesfiltrados.Text = "Tipo de Nota Filtrados"
        '
        'dtgTipoNotas
        '
        Me.dtgTipoNotas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dtgTipoNotas.BackgroundColor = System.Drawing.Color.White
        Me.dtgTipoNotas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgTipoNotas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tipoNotaID, Me.tipoMovimento, Me.tipoNota})
        Me.dtgTipoNotas.Location = New System.Drawing.Point(9, 20)
        Me.dtgTipoNotas.Name = "dtgTipoNotas"
        Me.dtgTipoNotas.RowHeadersVisible = False
        Me.dtgTipoNotas.Size = New System.Drawing.Size(516, 299)
        Me.dtgTipoNotas.TabIndex = 2
        '
        'tipoNotaID
        '
        Me.tipoNotaID.HeaderText = "ID"
        Me.tipoNotaID.Name = "tipoNotaID"
        Me.tipoNotaID.ReadOnly = True
        '
        'tipoMovimento
        '
        Me.tipoMovimento.HeaderText = "Tipo Movimento"
        Me.tipoMovimento.Name = "tipoMovimento"
        '
        'tipoNota
        '
        Me.tipoNota.HeaderText = "Tipo Nota"
        Me.tipoNota.Name = "tipoNota"
        '
        'gbxClientesGrupo
        '
        Me.gbxClientesGrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxClientesGrupo.Controls.Add(Me.dtgRegraCadastro)
        Me.gbxClientesGrupo.Location = New System.Drawing.Point(12, 206)
        Me.gbxClientesGrupo.Name = "gbxClientesGrupo"
        Me.gbxClientesGrupo.Size = New System.Drawing.Size(561, 325)
        Me.gbxClientesGrupo.TabIndex = 20
        Me.gbxClientesGrupo.TabStop = False
        Me.gbxClientesGrupo.Text = "Tipo de Nota da Regra"
        '
        'dtgRegraCadastro
        '
        Me.dtgRegraCadastro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dtgRegraCadastro.BackgroundColor = System.Drawing.Color.White
        Me.dtgRegraCadastro.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgRegraCadastro.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.tipoMovimentoCad, Me.tipoNotaCad, Me.royalties, Me.ativo})
        Me.dtgRegraCadastro.Location = New System.Drawing.Point(7, 20)
        Me.dtgRegraCadastro.Name = "dtgRegraCadastro"
        Me.dtgRegraCadastro.RowHeadersVisible = False
        Me.dtgRegraCadastro.Size = New System.Drawing.Size(548, 299)
        Me.dtgRegraCadastro.TabIndex = 0
        '
        'id
        '
        Me.id.HeaderText = "ID"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Width = 30
        '
        'tipoMovimentoCad
        '
        Me.tipoMovimentoCad.HeaderText = "Tipo Movimento"
        Me.tipoMovimentoCad.Name = "tipoMovimentoCad"
        '
        'tipoNotaCad
        '
        Me.tipoNotaCad.HeaderText = "Tipo Nota"
        Me.tipoNotaCad.Name = "tipoNotaCad"
        '
        'royalties
        '
        Me.royalties.HeaderText = "Multiplicador Royalties"
        Me.royalties.Name = "royalties"
        Me.royalties.Width = 90
        '
        'ativo
        '
        Me.ativo.HeaderText = "Ativo"
        Me.ativo.Name = "ativo"
        Me.ativo.Width = 50
        '
        'gbxDescontos
        '
        Me.gbxDescontos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDescontos.Controls.Add(Me.chkSuframa)
        Me.gbxDescontos.Controls.Add(Me.chkICMS)
        Me.gbxDescontos.Controls.Add(Me.chkDesconto)
        Me.gbxDescontos.Controls.Add(Me.chkPis)
        Me.gbxDescontos.Controls.Add(Me.chkCofins)
        Me.gbxDescontos.Location = New System.Drawing.Point(582, 91)
        Me.gbxDescontos.Name = "gbxDescontos"
        Me.gbxDescontos.Size = New System.Drawing.Size(528, 56)
        Me.gbxDescontos.TabIndex = 22
        Me.gbxDescontos.TabStop = False
        Me.gbxDescontos.Text = "Considerar Descontos nos Royalties"
        '
        'chkSuframa
        '
        Me.chkSuframa.AutoSize = True
        Me.chkSuframa.Location = New System.Drawing.Point(371, 24)
        Me.chkSuframa.Name = "chkSuframa"
        Me.chkSuframa.Size = New System.Drawing.Size(70, 20)
        Me.chkSuframa.TabIndex = 27
        Me.chkSuframa.Text = "SUFRAMA"
        Me.chkSuframa.UseVisualStyleBackColor = True
        '
        'chkICMS
        '
        Me.chkICMS.AutoSize = True
        Me.chkICMS.Location = New System.Drawing.Point(6, 24)
        Me.chkICMS.Name = "chkICMS"
        Me.chkICMS.Size = New System.Drawing.Size(50, 20)
        Me.chkICMS.TabIndex = 0
        Me.chkICMS.Text = "ICMS"
        Me.chkICMS.UseVisualStyleBackColor = True
        '
        'chkDesconto
        '
        Me.chkDesconto.AutoSize = True
        Me.chkDesconto.Location = New System.Drawing.Point(259, 24)
        Me.chkDesconto.Name = "chkDesconto"
        Me.chkDesconto.Size = New System.Drawing.Size(79, 20)
        Me.chkDesconto.TabIndex = 26
        Me.chkDesconto.Text = "DESCONTO"
        Me.chkDesconto.UseVisualStyleBackColor = True
        '
        'chkPis
        '
        Me.chkPis.AutoSize = True
        Me.chkPis.Location = New System.Drawing.Point(89, 24)
        Me.chkPis.Name = "chkPis"
        Me.chkPis.Size = New System.Drawing.Size(41, 20)
        Me.chkPis.TabIndex = 3
        Me.chkPis.Text = "PIS"
        Me.chkPis.UseVisualStyleBackColor = True
        '
        'chkCofins
        '
        Me.chkCofins.AutoSize = True
        Me.chkCofins.Location = New System.Drawing.Point(163, 24)
        Me.chkCofins.Name = "chkCofins"
        Me.chkCofins.Size = New System.Drawing.Size(63, 20)
        Me.chkCofins.TabIndex = 4
        Me.chkCofins.Text = "COFINS"
        Me.chkCofins.UseVisualStyleBackColor = True
        '
        'gbxCobrancas
        '
        Me.gbxCobrancas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxCobrancas.Controls.Add(Me.chkST)
        Me.gbxCobrancas.Controls.Add(Me.chkIPI)
        Me.gbxCobrancas.Controls.Add(Me.chkFrete)
        Me.gbxCobrancas.Location = New System.Drawing.Point(579, 12)
        Me.gbxCobrancas.Name = "gbxCobrancas"
        Me.gbxCobrancas.Size = New System.Drawing.Size(531, 56)
        Me.gbxCobrancas.TabIndex = 21
        Me.gbxCobrancas.TabStop = False
        Me.gbxCobrancas.Text = "Considerar Cobrança nos Royalties"
        '
        'chkST
        '
        Me.chkST.AutoSize = True
        Me.chkST.Location = New System.Drawing.Point(89, 24)
        Me.chkST.Name = "chkST"
        Me.chkST.Size = New System.Drawing.Size(37, 20)
        Me.chkST.TabIndex = 2
        Me.chkST.Text = "ST"
        Me.chkST.UseVisualStyleBackColor = True
        '
        'chkIPI
        '
        Me.chkIPI.AutoSize = True
        Me.chkIPI.Location = New System.Drawing.Point(6, 24)
        Me.chkIPI.Name = "chkIPI"
        Me.chkIPI.Size = New System.Drawing.Size(40, 20)
        Me.chkIPI.TabIndex = 1
        Me.chkIPI.Text = "IPI"
        Me.chkIPI.UseVisualStyleBackColor = True
        '
        'chkFrete
        '
        Me.chkFrete.AutoSize = True
        Me.chkFrete.Location = New System.Drawing.Point(163, 24)
        Me.chkFrete.Name = "chkFrete"
        Me.chkFrete.Size = New System.Drawing.Size(54, 20)
        Me.chkFrete.TabIndex = 25
        Me.chkFrete.Text = "Frete"
        Me.chkFrete.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(954, 13)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(138, 30)
        Me.btnSalvar.TabIndex = 1
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'grupoBtnSalvar
        '
        Me.grupoBtnSalvar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grupoBtnSalvar.Controls.Add(Me.btnSalvar)
        Me.grupoBtnSalvar.Location = New System.Drawing.Point(12, 537)
        Me.grupoBtnSalvar.Name = "grupoBtnSalvar"
        Me.grupoBtnSalvar.Size = New System.Drawing.Size(1098, 49)
        Me.grupoBtnSalvar.TabIndex = 23
        Me.grupoBtnSalvar.TabStop = False
        '
        'btnCarregarCli
        '
        Me.btnCarregarCli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCarregarCli.Location = New System.Drawing.Point(1007, 153)
        Me.btnCarregarCli.Name = "btnCarregarCli"
        Me.btnCarregarCli.Size = New System.Drawing.Size(103, 23)
        Me.btnCarregarCli.TabIndex = 24
        Me.btnCarregarCli.Text = "Cadastrar Todos"
        Me.btnCarregarCli.UseVisualStyleBackColor = True
        '
        'btnPaises
        '
        Me.btnPaises.Location = New System.Drawing.Point(582, 153)
        Me.btnPaises.Name = "btnPaises"
        Me.btnPaises.Size = New System.Drawing.Size(123, 23)
        Me.btnPaises.TabIndex = 25
        Me.btnPaises.Text = "Países válidos"
        Me.btnPaises.UseVisualStyleBackColor = True
        '
        'txtPaises
        '
        Me.txtPaises.AutoSize = True
        Me.txtPaises.Location = New System.Drawing.Point(711, 157)
        Me.txtPaises.MaximumSize = New System.Drawing.Size(250, 0)
        Me.txtPaises.Name = "txtPaises"
        Me.txtPaises.Size = New System.Drawing.Size(41, 16)
        Me.txtPaises.TabIndex = 28
        Me.txtPaises.Text = "Países:"
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Location = New System.Drawing.Point(497, 158)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(52, 20)
        Me.chkAtivo.TabIndex = 34
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'frmCadastrarRoyaltiesTipoNota
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1122, 589)
        Me.Controls.Add(Me.txtPaises)
        Me.Controls.Add(Me.btnPaises)
        Me.Controls.Add(Me.btnCarregarCli)
        Me.Controls.Add(Me.grupoBtnSalvar)
        Me.Controls.Add(Me.gbxDescontos)
        Me.Controls.Add(Me.gbxCobrancas)
        Me.Controls.Add(Me.gbxClientesGrupo)
        Me.Controls.Add(Me.gbxClientesfiltrados)
        Me.Controls.Add(Me.gbxDados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarRoyaltiesTipoNota"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastrar Regra de Royalties Por Tipo Nota"
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.gbxClientesfiltrados.ResumeLayout(False)
        CType(Me.dtgTipoNotas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxClientesGrupo.ResumeLayout(False)
        CType(Me.dtgRegraCadastro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDescontos.ResumeLayout(False)
        Me.gbxDescontos.PerformLayout()
        Me.gbxCobrancas.ResumeLayout(False)
        Me.gbxCobrancas.PerformLayout()
        Me.grupoBtnSalvar.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxDados As System.Windows.Forms.GroupBox
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents gbxClientesfiltrados As System.Windows.Forms.GroupBox
    Friend WithEvents dtgTipoNotas As System.Windows.Forms.DataGridView
    Friend WithEvents gbxClientesGrupo As System.Windows.Forms.GroupBox
    Friend WithEvents dtgRegraCadastro As System.Windows.Forms.DataGridView
    Friend WithEvents txtDataValidadeFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDataValidadeInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents gbxDescontos As System.Windows.Forms.GroupBox
    Friend WithEvents chkICMS As System.Windows.Forms.CheckBox
    Friend WithEvents chkPis As System.Windows.Forms.CheckBox
    Friend WithEvents chkCofins As System.Windows.Forms.CheckBox
    Friend WithEvents gbxCobrancas As System.Windows.Forms.GroupBox
    Friend WithEvents chkST As System.Windows.Forms.CheckBox
    Friend WithEvents chkIPI As System.Windows.Forms.CheckBox
    Friend WithEvents lbLicenciado As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents grupoBtnSalvar As System.Windows.Forms.GroupBox
    Friend WithEvents txtRoyaltySugerido As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tipoNotaID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipoNota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipoMovimento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnCarregarCli As System.Windows.Forms.Button
    Friend WithEvents tipoMovimentoCad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipoNotaCad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ativo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents royalties As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkSuframa As System.Windows.Forms.CheckBox
    Friend WithEvents chkDesconto As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrete As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxTipoPessoa As System.Windows.Forms.ComboBox
    Friend WithEvents btnPaises As System.Windows.Forms.Button
    Friend WithEvents txtPaises As System.Windows.Forms.Label
    Friend WithEvents chkAtivo As System.Windows.Forms.CheckBox
End Class
