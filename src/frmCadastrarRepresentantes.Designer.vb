<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarRepresentantes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarRepresentantes))
        Me.gbxEstados = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnLimparEst = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSelecionarTdEst = New System.Windows.Forms.Button()
        Me.chkEstados = New System.Windows.Forms.CheckedListBox()
        Me.gbxCidades = New System.Windows.Forms.GroupBox()
        Me.txtCidadeFiltro = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnLimparCid = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSelecionarTdCid = New System.Windows.Forms.Button()
        Me.chkCidades = New System.Windows.Forms.CheckedListBox()
        Me.gbxLicenciados = New System.Windows.Forms.GroupBox()
        Me.ltvLicenciados = New System.Windows.Forms.ListView()
        Me.Licenciados = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.gbxAtual = New System.Windows.Forms.GroupBox()
        Me.lbNomeFantasia = New System.Windows.Forms.Label()
        Me.txtNomeFantasia = New System.Windows.Forms.TextBox()
        Me.ckAtivo = New System.Windows.Forms.CheckBox()
        Me.lbInformações = New System.Windows.Forms.Label()
        Me.txtInformacoes = New System.Windows.Forms.TextBox()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtRua = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnConsultarReceita = New System.Windows.Forms.Button()
        Me.txtTelefone = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.txtCEP = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDataAlteracao = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDataCadastro = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCnpjCpf = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtRazaoSocial = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkConsultarReceita = New System.Windows.Forms.CheckBox()
        Me.gbxEstados.SuspendLayout()
        Me.gbxCidades.SuspendLayout()
        Me.gbxLicenciados.SuspendLayout()
        Me.gbxAtual.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxEstados
        '
        Me.gbxEstados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxEstados.Controls.Add(Me.Label3)
        Me.gbxEstados.Controls.Add(Me.btnLimparEst)
        Me.gbxEstados.Controls.Add(Me.Label4)
        Me.gbxEstados.Controls.Add(Me.btnSelecionarTdEst)
        Me.gbxEstados.Controls.Add(Me.chkEstados)
        Me.gbxEstados.Location = New System.Drawing.Point(333, 203)
        Me.gbxEstados.Name = "gbxEstados"
        Me.gbxEstados.Size = New System.Drawing.Size(310, 419)
        Me.gbxEstados.TabIndex = 24
        Me.gbxEstados.TabStop = False
        Me.gbxEstados.Text = "Estados"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(147, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 16)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Limpar"
        '
        'btnLimparEst
        '
        Me.btnLimparEst.Image = My.Resources.Resources.erase16
        Me.btnLimparEst.Location = New System.Drawing.Point(122, 14)
        Me.btnLimparEst.Name = "btnLimparEst"
        Me.btnLimparEst.Size = New System.Drawing.Size(22, 22)
        Me.btnLimparEst.TabIndex = 13
        Me.btnLimparEst.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(31, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Selecionar Todos"
        '
        'btnSelecionarTdEst
        '
        Me.btnSelecionarTdEst.Image = CType(resources.GetObject("btnSelecionarTdEst.Image"), System.Drawing.Image)
        Me.btnSelecionarTdEst.Location = New System.Drawing.Point(6, 14)
        Me.btnSelecionarTdEst.Name = "btnSelecionarTdEst"
        Me.btnSelecionarTdEst.Size = New System.Drawing.Size(22, 22)
        Me.btnSelecionarTdEst.TabIndex = 11
        Me.btnSelecionarTdEst.UseVisualStyleBackColor = True
        '
        'chkEstados
        '
        Me.chkEstados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEstados.CheckOnClick = True
        Me.chkEstados.FormattingEnabled = True
        Me.chkEstados.Location = New System.Drawing.Point(6, 39)
        Me.chkEstados.Name = "chkEstados"
        Me.chkEstados.Size = New System.Drawing.Size(298, 364)
        Me.chkEstados.TabIndex = 0
        '
        'gbxCidades
        '
        Me.gbxCidades.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxCidades.Controls.Add(Me.txtCidadeFiltro)
        Me.gbxCidades.Controls.Add(Me.Label8)
        Me.gbxCidades.Controls.Add(Me.btnLimparCid)
        Me.gbxCidades.Controls.Add(Me.Label9)
        Me.gbxCidades.Controls.Add(Me.btnSelecionarTdCid)
        Me.gbxCidades.Controls.Add(Me.chkCidades)
        Me.gbxCidades.Location = New System.Drawing.Point(663, 203)
        Me.gbxCidades.Name = "gbxCidades"
        Me.gbxCidades.Size = New System.Drawing.Size(310, 419)
        Me.gbxCidades.TabIndex = 25
        Me.gbxCidades.TabStop = False
        Me.gbxCidades.Text = "Cidades"
        '
        'txtCidadeFiltro
        '
        Me.txtCidadeFiltro.Location = New System.Drawing.Point(195, 13)
        Me.txtCidadeFiltro.Name = "txtCidadeFiltro"
        Me.txtCidadeFiltro.Size = New System.Drawing.Size(109, 20)
        Me.txtCidadeFiltro.TabIndex = 37
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(147, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 16)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Limpar"
        '
        'btnLimparCid
        '
        Me.btnLimparCid.Image = My.Resources.Resources.erase16
        Me.btnLimparCid.Location = New System.Drawing.Point(122, 14)
        Me.btnLimparCid.Name = "btnLimparCid"
        Me.btnLimparCid.Size = New System.Drawing.Size(22, 22)
        Me.btnLimparCid.TabIndex = 13
        Me.btnLimparCid.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(31, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 16)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Selecionar Todos"
        '
        'btnSelecionarTdCid
        '
        Me.btnSelecionarTdCid.Image = CType(resources.GetObject("btnSelecionarTdCid.Image"), System.Drawing.Image)
        Me.btnSelecionarTdCid.Location = New System.Drawing.Point(6, 14)
        Me.btnSelecionarTdCid.Name = "btnSelecionarTdCid"
        Me.btnSelecionarTdCid.Size = New System.Drawing.Size(22, 22)
        Me.btnSelecionarTdCid.TabIndex = 11
        Me.btnSelecionarTdCid.UseVisualStyleBackColor = True
        '
        'chkCidades
        '
        Me.chkCidades.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCidades.CheckOnClick = True
        Me.chkCidades.FormattingEnabled = True
        Me.chkCidades.Location = New System.Drawing.Point(6, 39)
        Me.chkCidades.Name = "chkCidades"
        Me.chkCidades.Size = New System.Drawing.Size(298, 364)
        Me.chkCidades.TabIndex = 0
        '
        'gbxLicenciados
        '
        Me.gbxLicenciados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxLicenciados.Controls.Add(Me.ltvLicenciados)
        Me.gbxLicenciados.Location = New System.Drawing.Point(11, 203)
        Me.gbxLicenciados.Name = "gbxLicenciados"
        Me.gbxLicenciados.Size = New System.Drawing.Size(310, 419)
        Me.gbxLicenciados.TabIndex = 31
        Me.gbxLicenciados.TabStop = False
        Me.gbxLicenciados.Text = "Filtro por Licenciado"
        '
        'ltvLicenciados
        '
        Me.ltvLicenciados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ltvLicenciados.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Licenciados})
        Me.ltvLicenciados.Location = New System.Drawing.Point(16, 17)
        Me.ltvLicenciados.MultiSelect = False
        Me.ltvLicenciados.Name = "ltvLicenciados"
        Me.ltvLicenciados.Size = New System.Drawing.Size(288, 393)
        Me.ltvLicenciados.TabIndex = 0
        Me.ltvLicenciados.UseCompatibleStateImageBehavior = False
        Me.ltvLicenciados.View = System.Windows.Forms.View.Details
        '
        'Licenciados
        '
        Me.Licenciados.Text = "Licenciados"
        Me.Licenciados.Width = 290
        '
        'gbxAtual
        '
        Me.gbxAtual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxAtual.Controls.Add(Me.chkConsultarReceita)
        Me.gbxAtual.Controls.Add(Me.lbNomeFantasia)
        Me.gbxAtual.Controls.Add(Me.txtNomeFantasia)
        Me.gbxAtual.Controls.Add(Me.ckAtivo)
        Me.gbxAtual.Controls.Add(Me.lbInformações)
        Me.gbxAtual.Controls.Add(Me.txtInformacoes)
        Me.gbxAtual.Controls.Add(Me.lblId)
        Me.gbxAtual.Controls.Add(Me.Label5)
        Me.gbxAtual.Controls.Add(Me.txtRua)
        Me.gbxAtual.Controls.Add(Me.Label25)
        Me.gbxAtual.Controls.Add(Me.btnConsultarReceita)
        Me.gbxAtual.Controls.Add(Me.txtTelefone)
        Me.gbxAtual.Controls.Add(Me.Label1)
        Me.gbxAtual.Controls.Add(Me.txtEmail)
        Me.gbxAtual.Controls.Add(Me.Label2)
        Me.gbxAtual.Controls.Add(Me.btnSalvar)
        Me.gbxAtual.Controls.Add(Me.txtCEP)
        Me.gbxAtual.Controls.Add(Me.Label13)
        Me.gbxAtual.Controls.Add(Me.txtBairro)
        Me.gbxAtual.Controls.Add(Me.Label12)
        Me.gbxAtual.Controls.Add(Me.txtCidade)
        Me.gbxAtual.Controls.Add(Me.Label11)
        Me.gbxAtual.Controls.Add(Me.txtEstado)
        Me.gbxAtual.Controls.Add(Me.Label10)
        Me.gbxAtual.Controls.Add(Me.txtDataAlteracao)
        Me.gbxAtual.Controls.Add(Me.Label6)
        Me.gbxAtual.Controls.Add(Me.txtDataCadastro)
        Me.gbxAtual.Controls.Add(Me.Label7)
        Me.gbxAtual.Controls.Add(Me.txtCnpjCpf)
        Me.gbxAtual.Controls.Add(Me.Label15)
        Me.gbxAtual.Controls.Add(Me.txtRazaoSocial)
        Me.gbxAtual.Controls.Add(Me.Label16)
        Me.gbxAtual.Location = New System.Drawing.Point(12, 13)
        Me.gbxAtual.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxAtual.Name = "gbxAtual"
        Me.gbxAtual.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxAtual.Size = New System.Drawing.Size(1002, 183)
        Me.gbxAtual.TabIndex = 32
        Me.gbxAtual.TabStop = False
        Me.gbxAtual.Text = "Dados Atuais"
        '
        'lbNomeFantasia
        '
        Me.lbNomeFantasia.AutoSize = True
        Me.lbNomeFantasia.Location = New System.Drawing.Point(459, 24)
        Me.lbNomeFantasia.Name = "lbNomeFantasia"
        Me.lbNomeFantasia.Size = New System.Drawing.Size(85, 16)
        Me.lbNomeFantasia.TabIndex = 58
        Me.lbNomeFantasia.Text = "Nome Fantasia:"
        '
        'txtNomeFantasia
        '
        Me.txtNomeFantasia.BackColor = System.Drawing.Color.White
        Me.txtNomeFantasia.Location = New System.Drawing.Point(550, 20)
        Me.txtNomeFantasia.Name = "txtNomeFantasia"
        Me.txtNomeFantasia.Size = New System.Drawing.Size(167, 20)
        Me.txtNomeFantasia.TabIndex = 57
        '
        'ckAtivo
        '
        Me.ckAtivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckAtivo.AutoSize = True
        Me.ckAtivo.Location = New System.Drawing.Point(912, 70)
        Me.ckAtivo.Name = "ckAtivo"
        Me.ckAtivo.Size = New System.Drawing.Size(53, 20)
        Me.ckAtivo.TabIndex = 56
        Me.ckAtivo.Text = "Ativo"
        Me.ckAtivo.UseVisualStyleBackColor = True
        '
        'lbInformações
        '
        Me.lbInformações.AutoSize = True
        Me.lbInformações.Location = New System.Drawing.Point(6, 156)
        Me.lbInformações.Name = "lbInformações"
        Me.lbInformações.Size = New System.Drawing.Size(74, 16)
        Me.lbInformações.TabIndex = 38
        Me.lbInformações.Text = "Informações:"
        '
        'txtInformacoes
        '
        Me.txtInformacoes.Location = New System.Drawing.Point(96, 156)
        Me.txtInformacoes.Name = "txtInformacoes"
        Me.txtInformacoes.Size = New System.Drawing.Size(346, 20)
        Me.txtInformacoes.TabIndex = 37
        '
        'lblId
        '
        Me.lblId.AutoSize = True
        Me.lblId.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblId.Location = New System.Drawing.Point(93, 24)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(18, 16)
        Me.lblId.TabIndex = 36
        Me.lblId.Text = "Id"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 16)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Id:"
        '
        'txtRua
        '
        Me.txtRua.Location = New System.Drawing.Point(550, 153)
        Me.txtRua.Name = "txtRua"
        Me.txtRua.Size = New System.Drawing.Size(167, 20)
        Me.txtRua.TabIndex = 34
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(459, 156)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 16)
        Me.Label25.TabIndex = 33
        Me.Label25.Text = "Rua:"
        '
        'btnConsultarReceita
        '
        Me.btnConsultarReceita.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultarReceita.Image = CType(resources.GetObject("btnConsultarReceita.Image"), System.Drawing.Image)
        Me.btnConsultarReceita.Location = New System.Drawing.Point(815, 91)
        Me.btnConsultarReceita.Name = "btnConsultarReceita"
        Me.btnConsultarReceita.Size = New System.Drawing.Size(150, 40)
        Me.btnConsultarReceita.TabIndex = 32
        Me.btnConsultarReceita.Text = "Consultar Receita"
        Me.btnConsultarReceita.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultarReceita.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultarReceita.UseVisualStyleBackColor = True
        '
        'txtTelefone
        '
        Me.txtTelefone.Location = New System.Drawing.Point(550, 128)
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(167, 20)
        Me.txtTelefone.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(459, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Telefone:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(96, 130)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(346, 20)
        Me.txtEmail.TabIndex = 29
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 16)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Email:"
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(815, 136)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 40)
        Me.btnSalvar.TabIndex = 27
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'txtCEP
        '
        Me.txtCEP.BackColor = System.Drawing.Color.White
        Me.txtCEP.Location = New System.Drawing.Point(550, 101)
        Me.txtCEP.Name = "txtCEP"
        Me.txtCEP.Size = New System.Drawing.Size(167, 20)
        Me.txtCEP.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(459, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 16)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "CEP:"
        '
        'txtBairro
        '
        Me.txtBairro.BackColor = System.Drawing.Color.White
        Me.txtBairro.Location = New System.Drawing.Point(96, 102)
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(346, 20)
        Me.txtBairro.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 16)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Bairro:"
        '
        'txtCidade
        '
        Me.txtCidade.BackColor = System.Drawing.Color.White
        Me.txtCidade.Location = New System.Drawing.Point(550, 74)
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(167, 20)
        Me.txtCidade.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(459, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 16)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Cidade:"
        '
        'txtEstado
        '
        Me.txtEstado.BackColor = System.Drawing.Color.White
        Me.txtEstado.Location = New System.Drawing.Point(550, 47)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.Size = New System.Drawing.Size(167, 20)
        Me.txtEstado.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(459, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 16)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Estado:"
        '
        'txtDataAlteracao
        '
        Me.txtDataAlteracao.BackColor = System.Drawing.Color.White
        Me.txtDataAlteracao.Location = New System.Drawing.Point(817, 44)
        Me.txtDataAlteracao.Name = "txtDataAlteracao"
        Me.txtDataAlteracao.ReadOnly = True
        Me.txtDataAlteracao.Size = New System.Drawing.Size(148, 20)
        Me.txtDataAlteracao.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(723, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Data Alteração:"
        '
        'txtDataCadastro
        '
        Me.txtDataCadastro.BackColor = System.Drawing.Color.White
        Me.txtDataCadastro.Location = New System.Drawing.Point(817, 18)
        Me.txtDataCadastro.Name = "txtDataCadastro"
        Me.txtDataCadastro.ReadOnly = True
        Me.txtDataCadastro.Size = New System.Drawing.Size(148, 20)
        Me.txtDataCadastro.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(723, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Data Cadastro:"
        '
        'txtCnpjCpf
        '
        Me.txtCnpjCpf.BackColor = System.Drawing.Color.White
        Me.txtCnpjCpf.Location = New System.Drawing.Point(96, 76)
        Me.txtCnpjCpf.Name = "txtCnpjCpf"
        Me.txtCnpjCpf.Size = New System.Drawing.Size(346, 20)
        Me.txtCnpjCpf.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 16)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "CNPJ/CPF:"
        '
        'txtRazaoSocial
        '
        Me.txtRazaoSocial.BackColor = System.Drawing.Color.White
        Me.txtRazaoSocial.Location = New System.Drawing.Point(96, 48)
        Me.txtRazaoSocial.Name = "txtRazaoSocial"
        Me.txtRazaoSocial.Size = New System.Drawing.Size(346, 20)
        Me.txtRazaoSocial.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Razão Social:"
        '
        'chkConsultarReceita
        '
        Me.chkConsultarReceita.AutoSize = True
        Me.chkConsultarReceita.Location = New System.Drawing.Point(791, 70)
        Me.chkConsultarReceita.Name = "chkConsultarReceita"
        Me.chkConsultarReceita.Size = New System.Drawing.Size(115, 20)
        Me.chkConsultarReceita.TabIndex = 59
        Me.chkConsultarReceita.Text = "Consultar receita"
        Me.chkConsultarReceita.UseVisualStyleBackColor = True
        '
        'frmCadastrarRepresentantes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(985, 632)
        Me.Controls.Add(Me.gbxAtual)
        Me.Controls.Add(Me.gbxLicenciados)
        Me.Controls.Add(Me.gbxCidades)
        Me.Controls.Add(Me.gbxEstados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarRepresentantes"
        Me.Text = "Cadastrar Representantes"
        Me.gbxEstados.ResumeLayout(False)
        Me.gbxEstados.PerformLayout()
        Me.gbxCidades.ResumeLayout(False)
        Me.gbxCidades.PerformLayout()
        Me.gbxLicenciados.ResumeLayout(False)
        Me.gbxAtual.ResumeLayout(False)
        Me.gbxAtual.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxEstados As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnLimparEst As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSelecionarTdEst As System.Windows.Forms.Button
    Friend WithEvents chkEstados As System.Windows.Forms.CheckedListBox
    Friend WithEvents gbxCidades As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnLimparCid As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSelecionarTdCid As System.Windows.Forms.Button
    Friend WithEvents chkCidades As System.Windows.Forms.CheckedListBox
    Friend WithEvents gbxLicenciados As System.Windows.Forms.GroupBox
    Friend WithEvents ltvLicenciados As System.Windows.Forms.ListView
    Friend WithEvents gbxAtual As System.Windows.Forms.GroupBox
    Friend WithEvents txtRua As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnConsultarReceita As System.Windows.Forms.Button
    Friend WithEvents txtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents txtCEP As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEstado As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDataAlteracao As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDataCadastro As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCnpjCpf As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtRazaoSocial As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Licenciados As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtCidadeFiltro As System.Windows.Forms.TextBox
    Friend WithEvents lbInformações As Label
    Friend WithEvents txtInformacoes As TextBox
    Friend WithEvents ckAtivo As CheckBox
    Friend WithEvents lbNomeFantasia As Label
    Friend WithEvents txtNomeFantasia As TextBox
    Friend WithEvents chkConsultarReceita As CheckBox
End Class
