<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlteraClassificacao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlteraClassificacao))
        Me.gbxAtual = New System.Windows.Forms.GroupBox()
        Me.txtPais = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtNomeFantasia = New System.Windows.Forms.TextBox()
        Me.lbNomeFantasia = New System.Windows.Forms.Label()
        Me.txtRua = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTelefone = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCEP = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCnpjCpf = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRazaoSocial = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxClassificacao = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPaisRF = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNomeFantasiaRF = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtRuaRF = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtTelefoneRF = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtEmailRF = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCepRF = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtBairroRF = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCidadeRF = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtEstadoRF = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtCnpjCpfRF = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtRazaoSocialRF = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtgCnaes = New System.Windows.Forms.DataGridView()
        Me.cCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSubClasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cClasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDivisao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSecao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDescricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.chkAtualizarDados = New System.Windows.Forms.CheckBox()
        Me.chkAtualizaTelefone = New System.Windows.Forms.CheckBox()
        Me.chkAtualizarEmail = New System.Windows.Forms.CheckBox()
        Me.gbxAtual.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dtgCnaes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxAtual
        '
        Me.gbxAtual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxAtual.Controls.Add(Me.txtPais)
        Me.gbxAtual.Controls.Add(Me.Label29)
        Me.gbxAtual.Controls.Add(Me.txtNomeFantasia)
        Me.gbxAtual.Controls.Add(Me.lbNomeFantasia)
        Me.gbxAtual.Controls.Add(Me.txtRua)
        Me.gbxAtual.Controls.Add(Me.Label25)
        Me.gbxAtual.Controls.Add(Me.txtTelefone)
        Me.gbxAtual.Controls.Add(Me.Label4)
        Me.gbxAtual.Controls.Add(Me.txtEmail)
        Me.gbxAtual.Controls.Add(Me.Label9)
        Me.gbxAtual.Controls.Add(Me.txtCEP)
        Me.gbxAtual.Controls.Add(Me.Label13)
        Me.gbxAtual.Controls.Add(Me.txtBairro)
        Me.gbxAtual.Controls.Add(Me.Label12)
        Me.gbxAtual.Controls.Add(Me.txtCidade)
        Me.gbxAtual.Controls.Add(Me.Label11)
        Me.gbxAtual.Controls.Add(Me.txtEstado)
        Me.gbxAtual.Controls.Add(Me.Label10)
        Me.gbxAtual.Controls.Add(Me.txtCnpjCpf)
        Me.gbxAtual.Controls.Add(Me.Label3)
        Me.gbxAtual.Controls.Add(Me.txtRazaoSocial)
        Me.gbxAtual.Controls.Add(Me.Label1)
        Me.gbxAtual.Location = New System.Drawing.Point(11, 4)
        Me.gbxAtual.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxAtual.Name = "gbxAtual"
        Me.gbxAtual.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxAtual.Size = New System.Drawing.Size(974, 189)
        Me.gbxAtual.TabIndex = 1
        Me.gbxAtual.TabStop = False
        Me.gbxAtual.Text = "Dados SIM"
        '
        'txtPais
        '
        Me.txtPais.Location = New System.Drawing.Point(111, 128)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(194, 20)
        Me.txtPais.TabIndex = 75
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 136)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(30, 16)
        Me.Label29.TabIndex = 76
        Me.Label29.Text = "País:"
        '
        'txtNomeFantasia
        '
        Me.txtNomeFantasia.BackColor = System.Drawing.Color.White
        Me.txtNomeFantasia.Location = New System.Drawing.Point(429, 50)
        Me.txtNomeFantasia.Multiline = True
        Me.txtNomeFantasia.Name = "txtNomeFantasia"
        Me.txtNomeFantasia.Size = New System.Drawing.Size(253, 20)
        Me.txtNomeFantasia.TabIndex = 38
        '
        'lbNomeFantasia
        '
        Me.lbNomeFantasia.AutoSize = True
        Me.lbNomeFantasia.Location = New System.Drawing.Point(316, 54)
        Me.lbNomeFantasia.Name = "lbNomeFantasia"
        Me.lbNomeFantasia.Size = New System.Drawing.Size(84, 16)
        Me.lbNomeFantasia.TabIndex = 37
        Me.lbNomeFantasia.Text = "Nome Fantasia:"
        '
        'txtRua
        '
        Me.txtRua.Location = New System.Drawing.Point(111, 76)
        Me.txtRua.Name = "txtRua"
        Me.txtRua.Size = New System.Drawing.Size(857, 20)
        Me.txtRua.TabIndex = 9
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 80)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 16)
        Me.Label25.TabIndex = 33
        Me.Label25.Text = "Rua:"
        '
        'txtTelefone
        '
        Me.txtTelefone.Location = New System.Drawing.Point(427, 158)
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(255, 20)
        Me.txtTelefone.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(316, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 16)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Telefone:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(111, 160)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(193, 20)
        Me.txtEmail.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 162)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 16)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Email:"
        '
        'txtCEP
        '
        Me.txtCEP.BackColor = System.Drawing.Color.White
        Me.txtCEP.Location = New System.Drawing.Point(428, 132)
        Me.txtCEP.Name = "txtCEP"
        Me.txtCEP.ReadOnly = True
        Me.txtCEP.Size = New System.Drawing.Size(254, 20)
        Me.txtCEP.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(316, 136)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 16)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "CEP:"
        '
        'txtBairro
        '
        Me.txtBairro.BackColor = System.Drawing.Color.White
        Me.txtBairro.Location = New System.Drawing.Point(111, 102)
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.ReadOnly = True
        Me.txtBairro.Size = New System.Drawing.Size(193, 20)
        Me.txtBairro.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 16)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Bairro:"
        '
        'txtCidade
        '
        Me.txtCidade.BackColor = System.Drawing.Color.White
        Me.txtCidade.Location = New System.Drawing.Point(429, 102)
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.ReadOnly = True
        Me.txtCidade.Size = New System.Drawing.Size(253, 20)
        Me.txtCidade.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(316, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 16)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Cidade:"
        '
        'txtEstado
        '
        Me.txtEstado.BackColor = System.Drawing.Color.White
        Me.txtEstado.Location = New System.Drawing.Point(807, 102)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.ReadOnly = True
        Me.txtEstado.Size = New System.Drawing.Size(161, 20)
        Me.txtEstado.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(716, 106)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 16)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Estado:"
        '
        'txtCnpjCpf
        '
        Me.txtCnpjCpf.BackColor = System.Drawing.Color.White
        Me.txtCnpjCpf.Location = New System.Drawing.Point(111, 50)
        Me.txtCnpjCpf.Name = "txtCnpjCpf"
        Me.txtCnpjCpf.ReadOnly = True
        Me.txtCnpjCpf.Size = New System.Drawing.Size(193, 20)
        Me.txtCnpjCpf.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "CNPJ/CPF:"
        '
        'txtRazaoSocial
        '
        Me.txtRazaoSocial.BackColor = System.Drawing.Color.White
        Me.txtRazaoSocial.Location = New System.Drawing.Point(111, 20)
        Me.txtRazaoSocial.Name = "txtRazaoSocial"
        Me.txtRazaoSocial.ReadOnly = True
        Me.txtRazaoSocial.Size = New System.Drawing.Size(857, 20)
        Me.txtRazaoSocial.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Razão Social:"
        '
        'cbxClassificacao
        '
        Me.cbxClassificacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClassificacao.FormattingEnabled = True
        Me.cbxClassificacao.Location = New System.Drawing.Point(174, 594)
        Me.cbxClassificacao.Name = "cbxClassificacao"
        Me.cbxClassificacao.Size = New System.Drawing.Size(184, 24)
        Me.cbxClassificacao.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 598)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(153, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Escolha a Nova Classificação:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtPaisRF)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtNomeFantasiaRF)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtRuaRF)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtTelefoneRF)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtEmailRF)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtCepRF)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtBairroRF)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtCidadeRF)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtEstadoRF)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtCnpjCpfRF)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.txtRazaoSocialRF)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 201)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(973, 384)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados Receita"
        '
        'txtPaisRF
        '
        Me.txtPaisRF.Location = New System.Drawing.Point(111, 132)
        Me.txtPaisRF.Name = "txtPaisRF"
        Me.txtPaisRF.Size = New System.Drawing.Size(194, 20)
        Me.txtPaisRF.TabIndex = 77
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 16)
        Me.Label2.TabIndex = 76
        Me.Label2.Text = "País:"
        '
        'txtNomeFantasiaRF
        '
        Me.txtNomeFantasiaRF.BackColor = System.Drawing.Color.White
        Me.txtNomeFantasiaRF.Location = New System.Drawing.Point(429, 50)
        Me.txtNomeFantasiaRF.Multiline = True
        Me.txtNomeFantasiaRF.Name = "txtNomeFantasiaRF"
        Me.txtNomeFantasiaRF.Size = New System.Drawing.Size(253, 20)
        Me.txtNomeFantasiaRF.TabIndex = 38
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(316, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 16)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "Nome Fantasia:"
        '
        'txtRuaRF
        '
        Me.txtRuaRF.Location = New System.Drawing.Point(111, 76)
        Me.txtRuaRF.Name = "txtRuaRF"
        Me.txtRuaRF.Size = New System.Drawing.Size(857, 20)
        Me.txtRuaRF.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 16)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "Rua:"
        '
        'txtTelefoneRF
        '
        Me.txtTelefoneRF.Location = New System.Drawing.Point(427, 158)
        Me.txtTelefoneRF.Name = "txtTelefoneRF"
        Me.txtTelefoneRF.Size = New System.Drawing.Size(255, 20)
        Me.txtTelefoneRF.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(316, 161)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 16)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Telefone:"
        '
        'txtEmailRF
        '
        Me.txtEmailRF.Location = New System.Drawing.Point(111, 160)
        Me.txtEmailRF.Name = "txtEmailRF"
        Me.txtEmailRF.Size = New System.Drawing.Size(193, 20)
        Me.txtEmailRF.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 162)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 16)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "Email:"
        '
        'txtCepRF
        '
        Me.txtCepRF.BackColor = System.Drawing.Color.White
        Me.txtCepRF.Location = New System.Drawing.Point(428, 132)
        Me.txtCepRF.Name = "txtCepRF"
        Me.txtCepRF.ReadOnly = True
        Me.txtCepRF.Size = New System.Drawing.Size(254, 20)
        Me.txtCepRF.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(316, 136)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 16)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "CEP:"
        '
        'txtBairroRF
        '
        Me.txtBairroRF.BackColor = System.Drawing.Color.White
        Me.txtBairroRF.Location = New System.Drawing.Point(111, 102)
        Me.txtBairroRF.Name = "txtBairroRF"
        Me.txtBairroRF.ReadOnly = True
        Me.txtBairroRF.Size = New System.Drawing.Size(193, 20)
        Me.txtBairroRF.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 106)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 16)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "Bairro:"
        '
        'txtCidadeRF
        '
        Me.txtCidadeRF.BackColor = System.Drawing.Color.White
        Me.txtCidadeRF.Location = New System.Drawing.Point(429, 102)
        Me.txtCidadeRF.Name = "txtCidadeRF"
        Me.txtCidadeRF.ReadOnly = True
        Me.txtCidadeRF.Size = New System.Drawing.Size(253, 20)
        Me.txtCidadeRF.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(316, 106)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 16)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "Cidade:"
        '
        'txtEstadoRF
        '
        Me.txtEstadoRF.BackColor = System.Drawing.Color.White
        Me.txtEstadoRF.Location = New System.Drawing.Point(807, 102)
        Me.txtEstadoRF.Name = "txtEstadoRF"
        Me.txtEstadoRF.ReadOnly = True
        Me.txtEstadoRF.Size = New System.Drawing.Size(161, 20)
        Me.txtEstadoRF.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(716, 106)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 16)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Estado:"
        '
        'txtCnpjCpfRF
        '
        Me.txtCnpjCpfRF.BackColor = System.Drawing.Color.White
        Me.txtCnpjCpfRF.Location = New System.Drawing.Point(111, 50)
        Me.txtCnpjCpfRF.Name = "txtCnpjCpfRF"
        Me.txtCnpjCpfRF.ReadOnly = True
        Me.txtCnpjCpfRF.Size = New System.Drawing.Size(193, 20)
        Me.txtCnpjCpfRF.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 54)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 16)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "CNPJ/CPF:"
        '
        'txtRazaoSocialRF
        '
        Me.txtRazaoSocialRF.BackColor = System.Drawing.Color.White
        Me.txtRazaoSocialRF.Location = New System.Drawing.Point(111, 20)
        Me.txtRazaoSocialRF.Name = "txtRazaoSocialRF"
        Me.txtRazaoSocialRF.ReadOnly = True
        Me.txtRazaoSocialRF.Size = New System.Drawing.Size(857, 20)
        Me.txtRazaoSocialRF.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 16)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Razão Social:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dtgCnaes)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 186)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(957, 191)
        Me.GroupBox2.TabIndex = 77
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cnaes Receita"
        '
        'dtgCnaes
        '
        Me.dtgCnaes.AllowUserToAddRows = False
        Me.dtgCnaes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgCnaes.BackgroundColor = System.Drawing.Color.White
        Me.dtgCnaes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgCnaes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cCodigo, Me.cSubClasse, Me.cClasse, Me.cGrupo, Me.cDivisao, Me.cSecao, Me.cDescricao})
        Me.dtgCnaes.Location = New System.Drawing.Point(11, 19)
        Me.dtgCnaes.Name = "dtgCnaes"
        Me.dtgCnaes.RowHeadersVisible = False
        Me.dtgCnaes.Size = New System.Drawing.Size(940, 166)
        Me.dtgCnaes.TabIndex = 0
        '
        'cCodigo
        '
        Me.cCodigo.HeaderText = "Codigo"
        Me.cCodigo.Name = "cCodigo"
        Me.cCodigo.ReadOnly = True
        '
        'cSubClasse
        '
        Me.cSubClasse.HeaderText = "Sub Classe"
        Me.cSubClasse.Name = "cSubClasse"
        Me.cSubClasse.ReadOnly = True
        '
        'cClasse
        '
        Me.cClasse.HeaderText = "Classe"
        Me.cClasse.Name = "cClasse"
        Me.cClasse.ReadOnly = True
        Me.cClasse.Visible = False
        '
        'cGrupo
        '
        Me.cGrupo.HeaderText = "Grupo"
        Me.cGrupo.Name = "cGrupo"
        Me.cGrupo.ReadOnly = True
        Me.cGrupo.Visible = False
        '
        'cDivisao
        '
        Me.cDivisao.HeaderText = "Divisão"
        Me.cDivisao.Name = "cDivisao"
        Me.cDivisao.ReadOnly = True
        Me.cDivisao.Visible = False
        '
        'cSecao
        '
        Me.cSecao.HeaderText = "Seção"
        Me.cSecao.Name = "cSecao"
        Me.cSecao.ReadOnly = True
        Me.cSecao.Visible = False
        '
        'cDescricao
        '
        Me.cDescricao.HeaderText = "Descrição"
        Me.cDescricao.Name = "cDescricao"
        Me.cDescricao.ReadOnly = True
        Me.cDescricao.Visible = False
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(835, 592)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 40)
        Me.btnSalvar.TabIndex = 78
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'chkAtualizarDados
        '
        Me.chkAtualizarDados.AutoSize = True
        Me.chkAtualizarDados.Location = New System.Drawing.Point(365, 596)
        Me.chkAtualizarDados.Name = "chkAtualizarDados"
        Me.chkAtualizarDados.Size = New System.Drawing.Size(104, 20)
        Me.chkAtualizarDados.TabIndex = 79
        Me.chkAtualizarDados.Text = "Atualizar Dados"
        Me.chkAtualizarDados.UseVisualStyleBackColor = True
        '
        'chkAtualizaTelefone
        '
        Me.chkAtualizaTelefone.AutoSize = True
        Me.chkAtualizaTelefone.Location = New System.Drawing.Point(475, 596)
        Me.chkAtualizaTelefone.Name = "chkAtualizaTelefone"
        Me.chkAtualizaTelefone.Size = New System.Drawing.Size(115, 20)
        Me.chkAtualizaTelefone.TabIndex = 80
        Me.chkAtualizaTelefone.Text = "Atualizar Telefone"
        Me.chkAtualizaTelefone.UseVisualStyleBackColor = True
        '
        'chkAtualizarEmail
        '
        Me.chkAtualizarEmail.AutoSize = True
        Me.chkAtualizarEmail.Location = New System.Drawing.Point(596, 596)
        Me.chkAtualizarEmail.Name = "chkAtualizarEmail"
        Me.chkAtualizarEmail.Size = New System.Drawing.Size(99, 20)
        Me.chkAtualizarEmail.TabIndex = 81
        Me.chkAtualizarEmail.Text = "Atualizar Email"
        Me.chkAtualizarEmail.UseVisualStyleBackColor = True
        '
        'frmAlteraClassificacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(997, 633)
        Me.Controls.Add(Me.chkAtualizarEmail)
        Me.Controls.Add(Me.chkAtualizaTelefone)
        Me.Controls.Add(Me.chkAtualizarDados)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbxAtual)
        Me.Controls.Add(Me.cbxClassificacao)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmAlteraClassificacao"
        Me.Text = "Altera Classificação"
        Me.gbxAtual.ResumeLayout(False)
        Me.gbxAtual.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dtgCnaes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxAtual As System.Windows.Forms.GroupBox
    Friend WithEvents txtPais As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtNomeFantasia As System.Windows.Forms.TextBox
    Friend WithEvents lbNomeFantasia As System.Windows.Forms.Label
    Friend WithEvents txtRua As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCEP As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEstado As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCnpjCpf As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRazaoSocial As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxClassificacao As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNomeFantasiaRF As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtRuaRF As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTelefoneRF As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtEmailRF As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtCepRF As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtBairroRF As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtCidadeRF As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtEstadoRF As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtCnpjCpfRF As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtRazaoSocialRF As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgCnaes As System.Windows.Forms.DataGridView
    Friend WithEvents txtPaisRF As System.Windows.Forms.TextBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents cCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSubClasse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cClasse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGrupo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDivisao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSecao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDescricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkAtualizarDados As System.Windows.Forms.CheckBox
    Friend WithEvents chkAtualizaTelefone As System.Windows.Forms.CheckBox
    Friend WithEvents chkAtualizarEmail As System.Windows.Forms.CheckBox
End Class
