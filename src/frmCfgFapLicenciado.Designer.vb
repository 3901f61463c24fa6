<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCfgFapLicenciado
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCfgFapLicenciado))
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCaracteresLimiteDescricao = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtDiasSemCadastro = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cbxNotificaProdutoSemCadastro = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtEmailProdutosSemCadastro = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtEmailComercial = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCaminhoImagens = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbxTipoFap = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEmail3 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEmail2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEmail1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbxFap1Obrigatoria = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtEmailNotificacao = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDiasStatus3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDiasStatus2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDiasStatus1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxImgFap2 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbxImgFap1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtSellIn = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtSellOut = New System.Windows.Forms.TextBox()
        Me.gbxDados.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(298, 557)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 40)
        Me.btnSalvar.TabIndex = 15
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'gbxDados
        '
        Me.gbxDados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbxDados.Controls.Add(Me.Label21)
        Me.gbxDados.Controls.Add(Me.txtSellOut)
        Me.gbxDados.Controls.Add(Me.Label20)
        Me.gbxDados.Controls.Add(Me.txtSellIn)
        Me.gbxDados.Controls.Add(Me.Label19)
        Me.gbxDados.Controls.Add(Me.txtCaracteresLimiteDescricao)
        Me.gbxDados.Controls.Add(Me.Label18)
        Me.gbxDados.Controls.Add(Me.txtDiasSemCadastro)
        Me.gbxDados.Controls.Add(Me.Label17)
        Me.gbxDados.Controls.Add(Me.cbxNotificaProdutoSemCadastro)
        Me.gbxDados.Controls.Add(Me.Label16)
        Me.gbxDados.Controls.Add(Me.txtEmailProdutosSemCadastro)
        Me.gbxDados.Controls.Add(Me.Label15)
        Me.gbxDados.Controls.Add(Me.txtEmailComercial)
        Me.gbxDados.Controls.Add(Me.Label14)
        Me.gbxDados.Controls.Add(Me.txtCaminhoImagens)
        Me.gbxDados.Controls.Add(Me.Label13)
        Me.gbxDados.Controls.Add(Me.cbxTipoFap)
        Me.gbxDados.Controls.Add(Me.Label12)
        Me.gbxDados.Controls.Add(Me.txtEmail3)
        Me.gbxDados.Controls.Add(Me.Label11)
        Me.gbxDados.Controls.Add(Me.txtEmail2)
        Me.gbxDados.Controls.Add(Me.Label10)
        Me.gbxDados.Controls.Add(Me.txtEmail1)
        Me.gbxDados.Controls.Add(Me.Label9)
        Me.gbxDados.Controls.Add(Me.cbxFap1Obrigatoria)
        Me.gbxDados.Controls.Add(Me.Label8)
        Me.gbxDados.Controls.Add(Me.txtEmailNotificacao)
        Me.gbxDados.Controls.Add(Me.Label7)
        Me.gbxDados.Controls.Add(Me.txtDiasStatus3)
        Me.gbxDados.Controls.Add(Me.Label4)
        Me.gbxDados.Controls.Add(Me.txtDiasStatus2)
        Me.gbxDados.Controls.Add(Me.Label3)
        Me.gbxDados.Controls.Add(Me.txtDiasStatus1)
        Me.gbxDados.Controls.Add(Me.Label1)
        Me.gbxDados.Controls.Add(Me.cbxImgFap2)
        Me.gbxDados.Controls.Add(Me.btnSalvar)
        Me.gbxDados.Controls.Add(Me.Label6)
        Me.gbxDados.Controls.Add(Me.cbxImgFap1)
        Me.gbxDados.Controls.Add(Me.Label2)
        Me.gbxDados.Controls.Add(Me.txtNome)
        Me.gbxDados.Controls.Add(Me.lblId)
        Me.gbxDados.Controls.Add(Me.Label5)
        Me.gbxDados.Location = New System.Drawing.Point(12, 12)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(465, 607)
        Me.gbxDados.TabIndex = 0
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados Gerais"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 518)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(103, 16)
        Me.Label19.TabIndex = 38
        Me.Label19.Text = "Carac. Lmite Desc."
        '
        'txtCaracteresLimiteDescricao
        '
        Me.txtCaracteresLimiteDescricao.Location = New System.Drawing.Point(144, 516)
        Me.txtCaracteresLimiteDescricao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCaracteresLimiteDescricao.Name = "txtCaracteresLimiteDescricao"
        Me.txtCaracteresLimiteDescricao.Size = New System.Drawing.Size(51, 20)
        Me.txtCaracteresLimiteDescricao.TabIndex = 37
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 266)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(94, 16)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "Dias s/ cadastro:"
        '
        'txtDiasSemCadastro
        '
        Me.txtDiasSemCadastro.Location = New System.Drawing.Point(145, 264)
        Me.txtDiasSemCadastro.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDiasSemCadastro.Name = "txtDiasSemCadastro"
        Me.txtDiasSemCadastro.Size = New System.Drawing.Size(51, 20)
        Me.txtDiasSemCadastro.TabIndex = 35
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(8, 212)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(132, 16)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Alerta Itens s/ cadastro:"
        '
        'cbxNotificaProdutoSemCadastro
        '
        Me.cbxNotificaProdutoSemCadastro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxNotificaProdutoSemCadastro.FormattingEnabled = True
        Me.cbxNotificaProdutoSemCadastro.Location = New System.Drawing.Point(145, 210)
        Me.cbxNotificaProdutoSemCadastro.Name = "cbxNotificaProdutoSemCadastro"
        Me.cbxNotificaProdutoSemCadastro.Size = New System.Drawing.Size(50, 21)
        Me.cbxNotificaProdutoSemCadastro.TabIndex = 33
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 238)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(133, 16)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Emails Itens s/ Cadastro:"
        '
        'txtEmailProdutosSemCadastro
        '
        Me.txtEmailProdutosSemCadastro.Location = New System.Drawing.Point(145, 238)
        Me.txtEmailProdutosSemCadastro.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmailProdutosSemCadastro.Multiline = True
        Me.txtEmailProdutosSemCadastro.Name = "txtEmailProdutosSemCadastro"
        Me.txtEmailProdutosSemCadastro.Size = New System.Drawing.Size(303, 20)
        Me.txtEmailProdutosSemCadastro.TabIndex = 31
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 292)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(93, 16)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Emails Comercial:"
        '
        'txtEmailComercial
        '
        Me.txtEmailComercial.Location = New System.Drawing.Point(145, 292)
        Me.txtEmailComercial.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmailComercial.Multiline = True
        Me.txtEmailComercial.Name = "txtEmailComercial"
        Me.txtEmailComercial.Size = New System.Drawing.Size(303, 20)
        Me.txtEmailComercial.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 129)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 16)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Caminho Imagens:"
        '
        'txtCaminhoImagens
        '
        Me.txtCaminhoImagens.Location = New System.Drawing.Point(145, 127)
        Me.txtCaminhoImagens.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCaminhoImagens.Name = "txtCaminhoImagens"
        Me.txtCaminhoImagens.Size = New System.Drawing.Size(303, 20)
        Me.txtCaminhoImagens.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 16)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Tipo Fap:"
        '
        'cbxTipoFap
        '
        Me.cbxTipoFap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipoFap.FormattingEnabled = True
        Me.cbxTipoFap.Location = New System.Drawing.Point(145, 72)
        Me.cbxTipoFap.Name = "cbxTipoFap"
        Me.cbxTipoFap.Size = New System.Drawing.Size(50, 21)
        Me.cbxTipoFap.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 488)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 16)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Emails Após Status 3:"
        '
        'txtEmail3
        '
        Me.txtEmail3.Location = New System.Drawing.Point(144, 488)
        Me.txtEmail3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmail3.Name = "txtEmail3"
        Me.txtEmail3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmail3.Size = New System.Drawing.Size(303, 20)
        Me.txtEmail3.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 432)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 16)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Emails Após Status 2:"
        '
        'txtEmail2
        '
        Me.txtEmail2.Location = New System.Drawing.Point(144, 432)
        Me.txtEmail2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmail2.Name = "txtEmail2"
        Me.txtEmail2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmail2.Size = New System.Drawing.Size(303, 20)
        Me.txtEmail2.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 376)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(110, 16)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Emails Após Status 1:"
        '
        'txtEmail1
        '
        Me.txtEmail1.Location = New System.Drawing.Point(145, 376)
        Me.txtEmail1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmail1.Size = New System.Drawing.Size(303, 20)
        Me.txtEmail1.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 16)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Exige Fap 1:"
        '
        'cbxFap1Obrigatoria
        '
        Me.cbxFap1Obrigatoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFap1Obrigatoria.FormattingEnabled = True
        Me.cbxFap1Obrigatoria.Location = New System.Drawing.Point(145, 99)
        Me.cbxFap1Obrigatoria.Name = "cbxFap1Obrigatoria"
        Me.cbxFap1Obrigatoria.Size = New System.Drawing.Size(50, 21)
        Me.cbxFap1Obrigatoria.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 320)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 16)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Emails Fap Pendente:"
        '
        'txtEmailNotificacao
        '
        Me.txtEmailNotificacao.Location = New System.Drawing.Point(144, 320)
        Me.txtEmailNotificacao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEmailNotificacao.Name = "txtEmailNotificacao"
        Me.txtEmailNotificacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmailNotificacao.Size = New System.Drawing.Size(303, 20)
        Me.txtEmailNotificacao.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 462)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Dias Status 3:"
        '
        'txtDiasStatus3
        '
        Me.txtDiasStatus3.Location = New System.Drawing.Point(145, 460)
        Me.txtDiasStatus3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDiasStatus3.Name = "txtDiasStatus3"
        Me.txtDiasStatus3.Size = New System.Drawing.Size(51, 20)
        Me.txtDiasStatus3.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 406)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Dias Status 2:"
        '
        'txtDiasStatus2
        '
        Me.txtDiasStatus2.Location = New System.Drawing.Point(145, 404)
        Me.txtDiasStatus2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDiasStatus2.Name = "txtDiasStatus2"
        Me.txtDiasStatus2.Size = New System.Drawing.Size(51, 20)
        Me.txtDiasStatus2.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 350)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Dias Status 1:"
        '
        'txtDiasStatus1
        '
        Me.txtDiasStatus1.Location = New System.Drawing.Point(145, 348)
        Me.txtDiasStatus1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDiasStatus1.Name = "txtDiasStatus1"
        Me.txtDiasStatus1.Size = New System.Drawing.Size(51, 20)
        Me.txtDiasStatus1.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 185)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Imagens Fap 2:"
        '
        'cbxImgFap2
        '
        Me.cbxImgFap2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxImgFap2.FormattingEnabled = True
        Me.cbxImgFap2.Location = New System.Drawing.Point(145, 183)
        Me.cbxImgFap2.Name = "cbxImgFap2"
        Me.cbxImgFap2.Size = New System.Drawing.Size(50, 21)
        Me.cbxImgFap2.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Imagens Fap 1:"
        '
        'cbxImgFap1
        '
        Me.cbxImgFap1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxImgFap1.FormattingEnabled = True
        Me.cbxImgFap1.Location = New System.Drawing.Point(145, 154)
        Me.cbxImgFap1.Name = "cbxImgFap1"
        Me.cbxImgFap1.Size = New System.Drawing.Size(50, 21)
        Me.cbxImgFap1.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nome:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(145, 45)
        Me.txtNome.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(303, 20)
        Me.txtNome.TabIndex = 1
        '
        'lblId
        '
        Me.lblId.AutoSize = True
        Me.lblId.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblId.Location = New System.Drawing.Point(142, 23)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(17, 16)
        Me.lblId.TabIndex = 0
        Me.lblId.Text = "Id"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Id:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(8, 546)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(107, 16)
        Me.Label20.TabIndex = 40
        Me.Label20.Text = "Preço Mínimo Sell In:"
        '
        'txtSellIn
        '
        Me.txtSellIn.Location = New System.Drawing.Point(144, 544)
        Me.txtSellIn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSellIn.Name = "txtSellIn"
        Me.txtSellIn.Size = New System.Drawing.Size(51, 20)
        Me.txtSellIn.TabIndex = 39
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(8, 574)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(116, 16)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Preço Mínimo Sell Out:"
        '
        'txtSellOut
        '
        Me.txtSellOut.Location = New System.Drawing.Point(144, 572)
        Me.txtSellOut.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtSellOut.Name = "txtSellOut"
        Me.txtSellOut.Size = New System.Drawing.Size(51, 20)
        Me.txtSellOut.TabIndex = 41
        '
        'frmCfgFapLicenciado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(489, 641)
        Me.Controls.Add(Me.gbxDados)
        Me.Name = "frmCfgFapLicenciado"
        Me.Text = "Configuração de Faps Por Licenciado"
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents gbxDados As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxImgFap2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbxImgFap1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtEmailNotificacao As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDiasStatus3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDiasStatus2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDiasStatus1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbxFap1Obrigatoria As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEmail3 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEmail2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEmail1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cbxTipoFap As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtCaminhoImagens As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtEmailComercial As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cbxNotificaProdutoSemCadastro As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtEmailProdutosSemCadastro As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtDiasSemCadastro As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtCaracteresLimiteDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtSellOut As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtSellIn As System.Windows.Forms.TextBox
End Class
