<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultarClienteTemp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsultarClienteTemp))
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCnpj = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtInscricaoEstadual = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.chkValidado = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtClassificacao2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtClassificacao = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRazaoSocial = New System.Windows.Forms.TextBox()
        Me.gbxFiltrar = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cbxCidade = New System.Windows.Forms.ComboBox()
        Me.cbxEstado = New System.Windows.Forms.ComboBox()
        Me.cbxClassificacao = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtgClientes = New System.Windows.Forms.DataGridView()
        Me.cliID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cliNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.gbxDados.SuspendLayout()
        Me.gbxFiltrar.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxDados
        '
        Me.gbxDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDados.Controls.Add(Me.Label10)
        Me.gbxDados.Controls.Add(Me.txtCnpj)
        Me.gbxDados.Controls.Add(Me.Label9)
        Me.gbxDados.Controls.Add(Me.txtInscricaoEstadual)
        Me.gbxDados.Controls.Add(Me.Label8)
        Me.gbxDados.Controls.Add(Me.txtCidade)
        Me.gbxDados.Controls.Add(Me.chkValidado)
        Me.gbxDados.Controls.Add(Me.Label6)
        Me.gbxDados.Controls.Add(Me.txtEstado)
        Me.gbxDados.Controls.Add(Me.Label4)
        Me.gbxDados.Controls.Add(Me.txtClassificacao2)
        Me.gbxDados.Controls.Add(Me.Label3)
        Me.gbxDados.Controls.Add(Me.txtClassificacao)
        Me.gbxDados.Controls.Add(Me.Label13)
        Me.gbxDados.Controls.Add(Me.txtObservacao)
        Me.gbxDados.Controls.Add(Me.lblId)
        Me.gbxDados.Controls.Add(Me.Label5)
        Me.gbxDados.Controls.Add(Me.Label1)
        Me.gbxDados.Controls.Add(Me.txtNome)
        Me.gbxDados.Controls.Add(Me.chkAtivo)
        Me.gbxDados.Controls.Add(Me.Label2)
        Me.gbxDados.Controls.Add(Me.txtRazaoSocial)
        Me.gbxDados.Location = New System.Drawing.Point(329, 124)
        Me.gbxDados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxDados.Size = New System.Drawing.Size(638, 415)
        Me.gbxDados.TabIndex = 3
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados do Cliente"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 78)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "CNPJ:"
        '
        'txtCnpj
        '
        Me.txtCnpj.Location = New System.Drawing.Point(119, 75)
        Me.txtCnpj.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.Size = New System.Drawing.Size(187, 20)
        Me.txtCnpj.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 16)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Inscrição Estadual:"
        '
        'txtInscricaoEstadual
        '
        Me.txtInscricaoEstadual.Location = New System.Drawing.Point(119, 45)
        Me.txtInscricaoEstadual.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtInscricaoEstadual.Name = "txtInscricaoEstadual"
        Me.txtInscricaoEstadual.Size = New System.Drawing.Size(187, 20)
        Me.txtInscricaoEstadual.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 257)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 16)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Cidade:"
        '
        'txtCidade
        '
        Me.txtCidade.Location = New System.Drawing.Point(119, 254)
        Me.txtCidade.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(187, 20)
        Me.txtCidade.TabIndex = 8
        '
        'chkValidado
        '
        Me.chkValidado.AutoSize = True
        Me.chkValidado.Location = New System.Drawing.Point(463, 75)
        Me.chkValidado.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkValidado.Name = "chkValidado"
        Me.chkValidado.Size = New System.Drawing.Size(68, 20)
        Me.chkValidado.TabIndex = 10
        Me.chkValidado.Text = "Validado"
        Me.chkValidado.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 227)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 16)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Estado:"
        '
        'txtEstado
        '
        Me.txtEstado.Location = New System.Drawing.Point(119, 224)
        Me.txtEstado.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.Size = New System.Drawing.Size(187, 20)
        Me.txtEstado.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 197)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Classificação 2:"
        '
        'txtClassificacao2
        '
        Me.txtClassificacao2.Location = New System.Drawing.Point(119, 194)
        Me.txtClassificacao2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtClassificacao2.Name = "txtClassificacao2"
        Me.txtClassificacao2.Size = New System.Drawing.Size(187, 20)
        Me.txtClassificacao2.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 167)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Classificação:"
        '
        'txtClassificacao
        '
        Me.txtClassificacao.Location = New System.Drawing.Point(119, 164)
        Me.txtClassificacao.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtClassificacao.Name = "txtClassificacao"
        Me.txtClassificacao.Size = New System.Drawing.Size(187, 20)
        Me.txtClassificacao.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(11, 303)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 16)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Observação:"
        '
        'txtObservacao
        '
        Me.txtObservacao.Location = New System.Drawing.Point(14, 326)
        Me.txtObservacao.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacao.Size = New System.Drawing.Size(618, 81)
        Me.txtObservacao.TabIndex = 21
        '
        'lblId
        '
        Me.lblId.AutoSize = True
        Me.lblId.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblId.Location = New System.Drawing.Point(116, 28)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(18, 16)
        Me.lblId.TabIndex = 0
        Me.lblId.Text = "Id"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Id:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 137)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Nome Fantasia:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(119, 134)
        Me.txtNome.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(187, 20)
        Me.txtNome.TabIndex = 4
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Location = New System.Drawing.Point(463, 45)
        Me.chkAtivo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(53, 20)
        Me.chkAtivo.TabIndex = 9
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Razão Social:"
        '
        'txtRazaoSocial
        '
        Me.txtRazaoSocial.Location = New System.Drawing.Point(119, 104)
        Me.txtRazaoSocial.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtRazaoSocial.Name = "txtRazaoSocial"
        Me.txtRazaoSocial.Size = New System.Drawing.Size(187, 20)
        Me.txtRazaoSocial.TabIndex = 3
        '
        'gbxFiltrar
        '
        Me.gbxFiltrar.Controls.Add(Me.Label7)
        Me.gbxFiltrar.Controls.Add(Me.TextBox1)
        Me.gbxFiltrar.Controls.Add(Me.cbxCidade)
        Me.gbxFiltrar.Controls.Add(Me.cbxEstado)
        Me.gbxFiltrar.Controls.Add(Me.cbxClassificacao)
        Me.gbxFiltrar.Controls.Add(Me.Label16)
        Me.gbxFiltrar.Controls.Add(Me.Label20)
        Me.gbxFiltrar.Controls.Add(Me.txtCliente)
        Me.gbxFiltrar.Controls.Add(Me.Label21)
        Me.gbxFiltrar.Controls.Add(Me.Label22)
        Me.gbxFiltrar.Location = New System.Drawing.Point(12, 40)
        Me.gbxFiltrar.Name = "gbxFiltrar"
        Me.gbxFiltrar.Size = New System.Drawing.Size(955, 78)
        Me.gbxFiltrar.TabIndex = 4
        Me.gbxFiltrar.TabStop = False
        Me.gbxFiltrar.Text = "Filtrar Clientes"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(536, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "CNPJ:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(597, 19)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(180, 20)
        Me.TextBox1.TabIndex = 4
        '
        'cbxCidade
        '
        Me.cbxCidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCidade.FormattingEnabled = True
        Me.cbxCidade.Location = New System.Drawing.Point(67, 42)
        Me.cbxCidade.Name = "cbxCidade"
        Me.cbxCidade.Size = New System.Drawing.Size(180, 24)
        Me.cbxCidade.TabIndex = 1
        '
        'cbxEstado
        '
        Me.cbxEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxEstado.FormattingEnabled = True
        Me.cbxEstado.Location = New System.Drawing.Point(67, 15)
        Me.cbxEstado.Name = "cbxEstado"
        Me.cbxEstado.Size = New System.Drawing.Size(180, 24)
        Me.cbxEstado.TabIndex = 0
        '
        'cbxClassificacao
        '
        Me.cbxClassificacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClassificacao.FormattingEnabled = True
        Me.cbxClassificacao.Location = New System.Drawing.Point(336, 15)
        Me.cbxClassificacao.Name = "cbxClassificacao"
        Me.cbxClassificacao.Size = New System.Drawing.Size(180, 24)
        Me.cbxClassificacao.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(253, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 16)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Classificação:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(253, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 16)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Nome Cliente:"
        '
        'txtCliente
        '
        Me.txtCliente.Location = New System.Drawing.Point(336, 44)
        Me.txtCliente.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(180, 20)
        Me.txtCliente.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(6, 47)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 16)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "Cidade:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 16)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Estado:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dtgClientes)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 124)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(311, 416)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Clientes Filtrados"
        '
        'dtgClientes
        '
        Me.dtgClientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgClientes.BackgroundColor = System.Drawing.Color.White
        Me.dtgClientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgClientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cliID, Me.cliNome})
        Me.dtgClientes.Location = New System.Drawing.Point(9, 20)
        Me.dtgClientes.Name = "dtgClientes"
        Me.dtgClientes.RowHeadersVisible = False
        Me.dtgClientes.Size = New System.Drawing.Size(296, 390)
        Me.dtgClientes.TabIndex = 3
        '
        'cliID
        '
        Me.cliID.HeaderText = "ID"
        Me.cliID.Name = "cliID"
        Me.cliID.ReadOnly = True
        Me.cliID.Visible = False
        '
        'cliNome
        '
        Me.cliNome.HeaderText = "Cliente"
        Me.cliNome.Name = "cliNome"
        Me.cliNome.ReadOnly = True
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(127, 10)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(431, 24)
        Me.cbxLicenciado.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(18, 13)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 16)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Licenciado:"
        '
        'frmConsultarCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(974, 552)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.gbxFiltrar)
        Me.Controls.Add(Me.gbxDados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmConsultarCliente"
        Me.Text = "Cadastrar Licenciado"
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.gbxFiltrar.ResumeLayout(False)
        Me.gbxFiltrar.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxDados As System.Windows.Forms.GroupBox
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents chkAtivo As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRazaoSocial As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents gbxFiltrar As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents cbxCidade As System.Windows.Forms.ComboBox
    Friend WithEvents cbxEstado As System.Windows.Forms.ComboBox
    Friend WithEvents cbxClassificacao As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgClientes As System.Windows.Forms.DataGridView
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEstado As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtClassificacao2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtClassificacao As System.Windows.Forms.TextBox
    Friend WithEvents chkValidado As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtInscricaoEstadual As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCnpj As System.Windows.Forms.TextBox
    Friend WithEvents cliID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cliNome As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
