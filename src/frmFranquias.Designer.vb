<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFranquias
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFranquias))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.cnpjCpf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCodFranquiaGalrovio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTipoLoja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.razaoSocial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNomePersonalizado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cClassificacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.estado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPercRoyalties = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPercMarketing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cValorServidor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCobrarSellOut = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFranquiaAtiva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cBairro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRua = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCEP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTelefone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cParceiro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cAtivPrincipal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cAtivSecundaria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDataAbertura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDataInicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDataVencimento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cAreaAtuacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cAreaExclusividade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProdutosExclusivos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFantasia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxNotas = New System.Windows.Forms.GroupBox()
        Me.lblTipoPessoa = New System.Windows.Forms.Label()
        Me.txtCnpjCpf = New System.Windows.Forms.TextBox()
        Me.cbxCidade = New System.Windows.Forms.ComboBox()
        Me.cbxEstado = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.chkAtivas = New System.Windows.Forms.CheckBox()
        Me.cbxClassificacao = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnImportar = New System.Windows.Forms.Button()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxNotas.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "attach.png")
        Me.ImageList1.Images.SetKeyName(1, "page.png")
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cnpjCpf, Me.cCodFranquiaGalrovio, Me.cTipoLoja, Me.razaoSocial, Me.cNomePersonalizado, Me.cClassificacao, Me.estado, Me.cidade, Me.cPercRoyalties, Me.cPercMarketing, Me.cValorServidor, Me.cCobrarSellOut, Me.cFranquiaAtiva, Me.cBairro, Me.cRua, Me.cCEP, Me.cTelefone, Me.cEmail, Me.cParceiro, Me.cAtivPrincipal, Me.cAtivSecundaria, Me.cDataAbertura, Me.cDataInicio, Me.cDataVencimento, Me.cAreaAtuacao, Me.cAreaExclusividade, Me.cProdutosExclusivos, Me.cFantasia})
        Me.dtgDados.Location = New System.Drawing.Point(7, 20)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(1114, 461)
        Me.dtgDados.TabIndex = 0
        '
        'cnpjCpf
        '
        Me.cnpjCpf.HeaderText = "CNPJ/CPF"
        Me.cnpjCpf.Name = "cnpjCpf"
        '
        'cCodFranquiaGalrovio
        '
        Me.cCodFranquiaGalrovio.HeaderText = "Cód. Franquia Galrovio"
        Me.cCodFranquiaGalrovio.Name = "cCodFranquiaGalrovio"
        Me.cCodFranquiaGalrovio.ReadOnly = True
        Me.cCodFranquiaGalrovio.Visible = False
        '
        'cTipoLoja
        '
        Me.cTipoLoja.HeaderText = "Tipo de Loja"
        Me.cTipoLoja.Name = "cTipoLoja"
        Me.cTipoLoja.ReadOnly = True
        Me.cTipoLoja.Visible = False
        '
        'razaoSocial
        '
        Me.razaoSocial.HeaderText = "Razão Social/Nome"
        Me.razaoSocial.Name = "razaoSocial"
        '
        'cNomePersonalizado
        '
        Me.cNomePersonalizado.HeaderText = "Nome Personalizado"
        Me.cNomePersonalizado.Name = "cNomePersonalizado"
        Me.cNomePersonalizado.ReadOnly = True
        '
        'cClassificacao
        '
        Me.cClassificacao.HeaderText = "Classificação"
        Me.cClassificacao.Name = "cClassificacao"
        Me.cClassificacao.ReadOnly = True
        '
        'estado
        '
        Me.estado.HeaderText = "Estado"
        Me.estado.Name = "estado"
        '
        'cidade
        '
        Me.cidade.HeaderText = "Cidade"
        Me.cidade.Name = "cidade"
        '
        'cPercRoyalties
        '
        Me.cPercRoyalties.HeaderText = "Royalties (%)"
        Me.cPercRoyalties.Name = "cPercRoyalties"
        Me.cPercRoyalties.ReadOnly = True
        '
        'cPercMarketing
        '
        Me.cPercMarketing.HeaderText = "Marketing (%)"
        Me.cPercMarketing.Name = "cPercMarketing"
        Me.cPercMarketing.ReadOnly = True
        '
        'cValorServidor
        '
        Me.cValorServidor.HeaderText = "Servidor (R$)"
        Me.cValorServidor.Name = "cValorServidor"
        Me.cValorServidor.ReadOnly = True
        '
        'cCobrarSellOut
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Green
        Me.cCobrarSellOut.DefaultCellStyle = DataGridViewCellStyle7
        Me.cCobrarSellOut.HeaderText = "Cobrar Sell Out"
        Me.cCobrarSellOut.Name = "cCobrarSellOut"
        Me.cCobrarSellOut.ReadOnly = True
        '
        'cFranquiaAtiva
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Green
        Me.cFranquiaAtiva.DefaultCellStyle = DataGridViewCellStyle8
        Me.cFranquiaAtiva.HeaderText = "Franquia Ativa"
        Me.cFranquiaAtiva.Name = "cFranquiaAtiva"
        Me.cFranquiaAtiva.ReadOnly = True
        '
        'cBairro
        '
        Me.cBairro.HeaderText = "Bairro"
        Me.cBairro.Name = "cBairro"
        Me.cBairro.ReadOnly = True
        Me.cBairro.Visible = False
        '
        'cRua
        '
        Me.cRua.HeaderText = "Rua"
        Me.cRua.Name = "cRua"
        Me.cRua.ReadOnly = True
        Me.cRua.Visible = False
        '
        'cCEP
        '
        Me.cCEP.HeaderText = "CEP"
        Me.cCEP.Name = "cCEP"
        Me.cCEP.ReadOnly = True
        Me.cCEP.Visible = False
        '
        'cTelefone
        '
        Me.cTelefone.HeaderText = "Telefone"
        Me.cTelefone.Name = "cTelefone"
        Me.cTelefone.ReadOnly = True
        Me.cTelefone.Visible = False
        '
        'cEmail
        '
        Me.cEmail.HeaderText = "Email"
        Me.cEmail.Name = "cEmail"
        Me.cEmail.ReadOnly = True
        Me.cEmail.Visible = False
        '
        'cParceiro
        '
        Me.cParceiro.HeaderText = "Parceiro"
        Me.cParceiro.Name = "cParceiro"
        Me.cParceiro.ReadOnly = True
        Me.cParceiro.Visible = False
        '
        'cAtivPrincipal
        '
        Me.cAtivPrincipal.HeaderText = "Ativ. Principal"
        Me.cAtivPrincipal.Name = "cAtivPrincipal"
        Me.cAtivPrincipal.ReadOnly = True
        Me.cAtivPrincipal.Visible = False
        '
        'cAtivSecundaria
        '
        Me.cAtivSecundaria.HeaderText = "Ativ. Secundária"
        Me.cAtivSecundaria.Name = "cAtivSecundaria"
        Me.cAtivSecundaria.ReadOnly = True
        Me.cAtivSecundaria.Visible = False
        '
        'cDataAbertura
        '
        Me.cDataAbertura.HeaderText = "Data Abertura"
        Me.cDataAbertura.Name = "cDataAbertura"
        Me.cDataAbertura.ReadOnly = True
        Me.cDataAbertura.Visible = False
        '
        'cDataInicio
        '
        Me.cDataInicio.HeaderText = "Data Início Contrato"
        Me.cDataInicio.Name = "cDataInicio"
        Me.cDataInicio.ReadOnly = True
        Me.cDataInicio.Visible = False
        '
        'cDataVencimento
        '
        Me.cDataVencimento.HeaderText = "Data Vencimento"
        Me.cDataVencimento.Name = "cDataVencimento"
        Me.cDataVencimento.ReadOnly = True
        Me.cDataVencimento.Visible = False
        '
        'cAreaAtuacao
        '
        Me.cAreaAtuacao.HeaderText = "Área de Atuação"
        Me.cAreaAtuacao.Name = "cAreaAtuacao"
        Me.cAreaAtuacao.ReadOnly = True
        Me.cAreaAtuacao.Visible = False
        '
        'cAreaExclusividade
        '
        Me.cAreaExclusividade.HeaderText = "Área de Exclusividade"
        Me.cAreaExclusividade.Name = "cAreaExclusividade"
        Me.cAreaExclusividade.ReadOnly = True
        Me.cAreaExclusividade.Visible = False
        '
        'cProdutosExclusivos
        '
        Me.cProdutosExclusivos.HeaderText = "Produtos Exclusivos"
        Me.cProdutosExclusivos.Name = "cProdutosExclusivos"
        Me.cProdutosExclusivos.ReadOnly = True
        Me.cProdutosExclusivos.Visible = False
        '
        'cFantasia
        '
        Me.cFantasia.HeaderText = "Nome Fantasia"
        Me.cFantasia.Name = "cFantasia"
        Me.cFantasia.ReadOnly = True
        Me.cFantasia.Visible = False
        '
        'gbxNotas
        '
        Me.gbxNotas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxNotas.Controls.Add(Me.dtgDados)
        Me.gbxNotas.Location = New System.Drawing.Point(12, 104)
        Me.gbxNotas.Name = "gbxNotas"
        Me.gbxNotas.Size = New System.Drawing.Size(1127, 487)
        Me.gbxNotas.TabIndex = 8
        Me.gbxNotas.TabStop = False
        Me.gbxNotas.Text = "Franquias:"
        '
        'lblTipoPessoa
        '
        Me.lblTipoPessoa.AutoSize = True
        Me.lblTipoPessoa.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoPessoa.Location = New System.Drawing.Point(20, 14)
        Me.lblTipoPessoa.Name = "lblTipoPessoa"
        Me.lblTipoPessoa.Size = New System.Drawing.Size(61, 16)
        Me.lblTipoPessoa.TabIndex = 0
        Me.lblTipoPessoa.Text = "CNPJ/CPF:"
        '
        'txtCnpjCpf
        '
        Me.txtCnpjCpf.Location = New System.Drawing.Point(103, 12)
        Me.txtCnpjCpf.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCnpjCpf.Name = "txtCnpjCpf"
        Me.txtCnpjCpf.Size = New System.Drawing.Size(180, 20)
        Me.txtCnpjCpf.TabIndex = 1
        '
        'cbxCidade
        '
        Me.cbxCidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCidade.FormattingEnabled = True
        Me.cbxCidade.Location = New System.Drawing.Point(387, 39)
        Me.cbxCidade.Name = "cbxCidade"
        Me.cbxCidade.Size = New System.Drawing.Size(180, 24)
        Me.cbxCidade.TabIndex = 7
        '
        'cbxEstado
        '
        Me.cbxEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxEstado.FormattingEnabled = True
        Me.cbxEstado.Location = New System.Drawing.Point(387, 9)
        Me.cbxEstado.Name = "cbxEstado"
        Me.cbxEstado.Size = New System.Drawing.Size(180, 24)
        Me.cbxEstado.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(20, 44)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 16)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Nome Cliente:"
        '
        'txtCliente
        '
        Me.txtCliente.Location = New System.Drawing.Point(103, 42)
        Me.txtCliente.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(180, 20)
        Me.txtCliente.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(305, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 16)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "Cidade:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(305, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 16)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Estado:"
        '
        'cmsMenu
        '
        Me.cmsMenu.Name = "cmsMenu"
        Me.cmsMenu.Size = New System.Drawing.Size(61, 4)
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.Location = New System.Drawing.Point(1115, 14)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExportarExcel.TabIndex = 10
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.Image = CType(resources.GetObject("btnConsultar.Image"), System.Drawing.Image)
        Me.btnConsultar.Location = New System.Drawing.Point(959, 44)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(180, 54)
        Me.btnConsultar.TabIndex = 9
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'chkAtivas
        '
        Me.chkAtivas.AutoSize = True
        Me.chkAtivas.Location = New System.Drawing.Point(103, 69)
        Me.chkAtivas.Name = "chkAtivas"
        Me.chkAtivas.Size = New System.Drawing.Size(146, 20)
        Me.chkAtivas.TabIndex = 11
        Me.chkAtivas.Text = "Apenas Franquias Ativas"
        Me.chkAtivas.UseVisualStyleBackColor = True
        '
        'cbxClassificacao
        '
        Me.cbxClassificacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClassificacao.FormattingEnabled = True
        Me.cbxClassificacao.Location = New System.Drawing.Point(387, 69)
        Me.cbxClassificacao.Name = "cbxClassificacao"
        Me.cbxClassificacao.Size = New System.Drawing.Size(180, 24)
        Me.cbxClassificacao.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(305, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Classificação:"
        '
        'btnImportar
        '
        Me.btnImportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportar.Image = CType(resources.GetObject("btnImportar.Image"), System.Drawing.Image)
        Me.btnImportar.Location = New System.Drawing.Point(959, 14)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(150, 23)
        Me.btnImportar.TabIndex = 14
        Me.btnImportar.Text = "Exportar Word"
        Me.btnImportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnImportar.UseVisualStyleBackColor = True
        '
        'frmFranquias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1151, 603)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.cbxClassificacao)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkAtivas)
        Me.Controls.Add(Me.txtCnpjCpf)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.lblTipoPessoa)
        Me.Controls.Add(Me.cbxCidade)
        Me.Controls.Add(Me.cbxEstado)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.gbxNotas)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmFranquias"
        Me.Text = "Consulta Franquias"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxNotas.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents gbxNotas As System.Windows.Forms.GroupBox
    Friend WithEvents lblTipoPessoa As System.Windows.Forms.Label
    Friend WithEvents txtCnpjCpf As System.Windows.Forms.TextBox
    Friend WithEvents cbxCidade As System.Windows.Forms.ComboBox
    Friend WithEvents cbxEstado As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnExportarExcel As System.Windows.Forms.Button
    Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents chkAtivas As System.Windows.Forms.CheckBox
    Friend WithEvents cbxClassificacao As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents cnpjCpf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCodFranquiaGalrovio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cTipoLoja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents razaoSocial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNomePersonalizado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cClassificacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents estado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cidade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPercRoyalties As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPercMarketing As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cValorServidor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCobrarSellOut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFranquiaAtiva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cBairro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cRua As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCEP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cTelefone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEmail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cParceiro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cAtivPrincipal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cAtivSecundaria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDataAbertura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDataInicio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDataVencimento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cAreaAtuacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cAreaExclusividade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cProdutosExclusivos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFantasia As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
