<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarComplementoFechamento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarComplementoFechamento))
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gbxEmprestimos = New System.Windows.Forms.GroupBox()
        Me.cbxTipo = New System.Windows.Forms.ComboBox()
        Me.cbxParcela = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dtpEmpMesInicial = New System.Windows.Forms.DateTimePicker()
        Me.txtValorMensal = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.dtpEmpMesFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.gbxVencimentos = New System.Windows.Forms.GroupBox()
        Me.txtVencRep = New System.Windows.Forms.TextBox()
        Me.txtVencPrt = New System.Windows.Forms.TextBox()
        Me.txtVencMkt = New System.Windows.Forms.TextBox()
        Me.txtVencRoy = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.txtNomeNota = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtCodCliente = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtPlanoDeContas = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtMillenium = New System.Windows.Forms.TextBox()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtUf = New System.Windows.Forms.TextBox()
        Me.cbxPais = New System.Windows.Forms.ComboBox()
        Me.txtEmailRep = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEmailPrt = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEmailMkt = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEmailRoy = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtFone = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCep = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtComplemento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxLicenciados = New System.Windows.Forms.ComboBox()
        Me.dtpDataModificacao = New System.Windows.Forms.DateTimePicker()
        Me.dtpDataRegistro = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.TabPage1.SuspendLayout()
        Me.gbxEmprestimos.SuspendLayout()
        Me.gbxVencimentos.SuspendLayout()
        Me.gbxDados.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.gbxEmprestimos)
        Me.TabPage1.Controls.Add(Me.gbxVencimentos)
        Me.TabPage1.Controls.Add(Me.gbxDados)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1069, 456)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados"
        '
        'gbxEmprestimos
        '
        Me.gbxEmprestimos.Controls.Add(Me.cbxTipo)
        Me.gbxEmprestimos.Controls.Add(Me.cbxParcela)
        Me.gbxEmprestimos.Controls.Add(Me.Label25)
        Me.gbxEmprestimos.Controls.Add(Me.Label24)
        Me.gbxEmprestimos.Controls.Add(Me.Label23)
        Me.gbxEmprestimos.Controls.Add(Me.dtpEmpMesInicial)
        Me.gbxEmprestimos.Controls.Add(Me.txtValorMensal)
        Me.gbxEmprestimos.Controls.Add(Me.Label21)
        Me.gbxEmprestimos.Controls.Add(Me.dtpEmpMesFinal)
        Me.gbxEmprestimos.Controls.Add(Me.Label22)
        Me.gbxEmprestimos.Location = New System.Drawing.Point(631, 206)
        Me.gbxEmprestimos.Name = "gbxEmprestimos"
        Me.gbxEmprestimos.Size = New System.Drawing.Size(432, 244)
        Me.gbxEmprestimos.TabIndex = 2
        Me.gbxEmprestimos.TabStop = False
        Me.gbxEmprestimos.Text = "Empréstimos"
        '
        'cbxTipo
        '
        Me.cbxTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipo.FormattingEnabled = True
        Me.cbxTipo.Location = New System.Drawing.Point(155, 152)
        Me.cbxTipo.Name = "cbxTipo"
        Me.cbxTipo.Size = New System.Drawing.Size(167, 24)
        Me.cbxTipo.TabIndex = 10
        '
        'cbxParcela
        '
        Me.cbxParcela.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxParcela.FormattingEnabled = True
        Me.cbxParcela.Location = New System.Drawing.Point(155, 193)
        Me.cbxParcela.Name = "cbxParcela"
        Me.cbxParcela.Size = New System.Drawing.Size(167, 24)
        Me.cbxParcela.TabIndex = 11
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(94, 198)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(47, 16)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "Parcela:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(108, 158)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(32, 16)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Tipo:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(46, 119)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(95, 16)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "Valor Mensal (R$):"
        '
        'dtpEmpMesInicial
        '
        Me.dtpEmpMesInicial.CustomFormat = Global.Microsoft.VisualBasic.ChrW(34) & Global.Microsoft.VisualBasic.ChrW(34)
        Me.dtpEmpMesInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEmpMesInicial.Location = New System.Drawing.Point(155, 38)
        Me.dtpEmpMesInicial.Name = "dtpEmpMesInicial"
        Me.dtpEmpMesInicial.Size = New System.Drawing.Size(167, 20)
        Me.dtpEmpMesInicial.TabIndex = 6
        '
        'txtValorMensal
        '
        Me.txtValorMensal.Location = New System.Drawing.Point(155, 115)
        Me.txtValorMensal.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtValorMensal.Name = "txtValorMensal"
        Me.txtValorMensal.Size = New System.Drawing.Size(167, 20)
        Me.txtValorMensal.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(71, 42)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 16)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Data  Inicial:"
        '
        'dtpEmpMesFinal
        '
        Me.dtpEmpMesFinal.CustomFormat = Global.Microsoft.VisualBasic.ChrW(34) & Global.Microsoft.VisualBasic.ChrW(34)
        Me.dtpEmpMesFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEmpMesFinal.Location = New System.Drawing.Point(155, 77)
        Me.dtpEmpMesFinal.Name = "dtpEmpMesFinal"
        Me.dtpEmpMesFinal.Size = New System.Drawing.Size(167, 20)
        Me.dtpEmpMesFinal.TabIndex = 7
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(77, 81)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 16)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Data  Final:"
        '
        'gbxVencimentos
        '
        Me.gbxVencimentos.Controls.Add(Me.txtVencRep)
        Me.gbxVencimentos.Controls.Add(Me.txtVencPrt)
        Me.gbxVencimentos.Controls.Add(Me.txtVencMkt)
        Me.gbxVencimentos.Controls.Add(Me.txtVencRoy)
        Me.gbxVencimentos.Controls.Add(Me.Label17)
        Me.gbxVencimentos.Controls.Add(Me.Label18)
        Me.gbxVencimentos.Controls.Add(Me.Label19)
        Me.gbxVencimentos.Controls.Add(Me.Label20)
        Me.gbxVencimentos.Location = New System.Drawing.Point(631, 4)
        Me.gbxVencimentos.Name = "gbxVencimentos"
        Me.gbxVencimentos.Size = New System.Drawing.Size(432, 196)
        Me.gbxVencimentos.TabIndex = 1
        Me.gbxVencimentos.TabStop = False
        Me.gbxVencimentos.Text = "Vencimentos"
        '
        'txtVencRep
        '
        Me.txtVencRep.Location = New System.Drawing.Point(155, 146)
        Me.txtVencRep.Name = "txtVencRep"
        Me.txtVencRep.Size = New System.Drawing.Size(167, 20)
        Me.txtVencRep.TabIndex = 29
        '
        'txtVencPrt
        '
        Me.txtVencPrt.Location = New System.Drawing.Point(155, 107)
        Me.txtVencPrt.Name = "txtVencPrt"
        Me.txtVencPrt.Size = New System.Drawing.Size(167, 20)
        Me.txtVencPrt.TabIndex = 28
        '
        'txtVencMkt
        '
        Me.txtVencMkt.Location = New System.Drawing.Point(155, 69)
        Me.txtVencMkt.Name = "txtVencMkt"
        Me.txtVencMkt.Size = New System.Drawing.Size(167, 20)
        Me.txtVencMkt.TabIndex = 27
        '
        'txtVencRoy
        '
        Me.txtVencRoy.Location = New System.Drawing.Point(155, 36)
        Me.txtVencRoy.Name = "txtVencRoy"
        Me.txtVencRoy.Size = New System.Drawing.Size(167, 20)
        Me.txtVencRoy.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(88, 146)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 16)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "Venc. Rep:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(87, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 16)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "Venc. Mkt:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(91, 110)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 16)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "Venc. Prt:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(87, 36)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 16)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "Venc. Roy:"
        '
        'gbxDados
        '
        Me.gbxDados.Controls.Add(Me.txtNomeNota)
        Me.gbxDados.Controls.Add(Me.Label29)
        Me.gbxDados.Controls.Add(Me.txtCodCliente)
        Me.gbxDados.Controls.Add(Me.Label28)
        Me.gbxDados.Controls.Add(Me.txtCidade)
        Me.gbxDados.Controls.Add(Me.txtUf)
        Me.gbxDados.Controls.Add(Me.cbxPais)
        Me.gbxDados.Controls.Add(Me.txtEmailRep)
        Me.gbxDados.Controls.Add(Me.Label11)
        Me.gbxDados.Controls.Add(Me.txtEmailPrt)
        Me.gbxDados.Controls.Add(Me.Label12)
        Me.gbxDados.Controls.Add(Me.txtEmailMkt)
        Me.gbxDados.Controls.Add(Me.Label13)
        Me.gbxDados.Controls.Add(Me.txtEmailRoy)
        Me.gbxDados.Controls.Add(Me.Label14)
        Me.gbxDados.Controls.Add(Me.txtFone)
        Me.gbxDados.Controls.Add(Me.Label10)
        Me.gbxDados.Controls.Add(Me.txtCep)
        Me.gbxDados.Controls.Add(Me.Label8)
        Me.gbxDados.Controls.Add(Me.Label9)
        Me.gbxDados.Controls.Add(Me.txtBairro)
        Me.gbxDados.Controls.Add(Me.Label6)
        Me.gbxDados.Controls.Add(Me.Label7)
        Me.gbxDados.Controls.Add(Me.Label4)
        Me.gbxDados.Controls.Add(Me.txtComplemento)
        Me.gbxDados.Controls.Add(Me.Label5)
        Me.gbxDados.Controls.Add(Me.txtNumero)
        Me.gbxDados.Controls.Add(Me.Label2)
        Me.gbxDados.Controls.Add(Me.txtEndereco)
        Me.gbxDados.Controls.Add(Me.Label3)
        Me.gbxDados.Controls.Add(Me.Label1)
        Me.gbxDados.Controls.Add(Me.cbxLicenciados)
        Me.gbxDados.Location = New System.Drawing.Point(7, 4)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(618, 446)
        Me.gbxDados.TabIndex = 0
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados Atuais"
        '
        'txtNomeNota
        '
        Me.txtNomeNota.Location = New System.Drawing.Point(113, 62)
        Me.txtNomeNota.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtNomeNota.Name = "txtNomeNota"
        Me.txtNomeNota.Size = New System.Drawing.Size(451, 20)
        Me.txtNomeNota.TabIndex = 39
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(16, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(79, 16)
        Me.Label29.TabIndex = 38
        Me.Label29.Text = "Nome da nota:"
        '
        'txtCodCliente
        '
        Me.txtCodCliente.Location = New System.Drawing.Point(113, 402)
        Me.txtCodCliente.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtCodCliente.Name = "txtCodCliente"
        Me.txtCodCliente.Size = New System.Drawing.Size(164, 20)
        Me.txtCodCliente.TabIndex = 34
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(14, 405)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(83, 16)
        Me.Label28.TabIndex = 35
        Me.Label28.Text = "Código Cliente:"
        '
        'txtPlanoDeContas
        '
        Me.txtPlanoDeContas.Enabled = False
        Me.txtPlanoDeContas.Location = New System.Drawing.Point(745, 542)
        Me.txtPlanoDeContas.Name = "txtPlanoDeContas"
        Me.txtPlanoDeContas.Size = New System.Drawing.Size(164, 20)
        Me.txtPlanoDeContas.TabIndex = 37
        Me.txtPlanoDeContas.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(644, 545)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(89, 16)
        Me.Label27.TabIndex = 36
        Me.Label27.Text = "Plano de contas:"
        Me.Label27.Visible = False
        '
        'txtMillenium
        '
        Me.txtMillenium.Enabled = False
        Me.txtMillenium.Location = New System.Drawing.Point(457, 542)
        Me.txtMillenium.Name = "txtMillenium"
        Me.txtMillenium.Size = New System.Drawing.Size(164, 20)
        Me.txtMillenium.TabIndex = 35
        Me.txtMillenium.Visible = False
        '
        'txtCidade
        '
        Me.txtCidade.Location = New System.Drawing.Point(113, 185)
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(164, 20)
        Me.txtCidade.TabIndex = 12
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(369, 542)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 16)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "ID Millenium:"
        Me.Label26.Visible = False
        '
        'txtUf
        '
        Me.txtUf.Location = New System.Drawing.Point(113, 223)
        Me.txtUf.MaxLength = 2
        Me.txtUf.Name = "txtUf"
        Me.txtUf.Size = New System.Drawing.Size(164, 20)
        Me.txtUf.TabIndex = 15
        '
        'cbxPais
        '
        Me.cbxPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPais.FormattingEnabled = True
        Me.cbxPais.Location = New System.Drawing.Point(400, 220)
        Me.cbxPais.Name = "cbxPais"
        Me.cbxPais.Size = New System.Drawing.Size(164, 24)
        Me.cbxPais.TabIndex = 16
        '
        'txtEmailRep
        '
        Me.txtEmailRep.Location = New System.Drawing.Point(400, 351)
        Me.txtEmailRep.Name = "txtEmailRep"
        Me.txtEmailRep.Size = New System.Drawing.Size(164, 20)
        Me.txtEmailRep.TabIndex = 28
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(327, 351)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 16)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Email Rep:"
        '
        'txtEmailPrt
        '
        Me.txtEmailPrt.Location = New System.Drawing.Point(113, 350)
        Me.txtEmailPrt.Name = "txtEmailPrt"
        Me.txtEmailPrt.Size = New System.Drawing.Size(164, 20)
        Me.txtEmailPrt.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(41, 350)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 16)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Email Prt:"
        '
        'txtEmailMkt
        '
        Me.txtEmailMkt.Location = New System.Drawing.Point(400, 315)
        Me.txtEmailMkt.Name = "txtEmailMkt"
        Me.txtEmailMkt.Size = New System.Drawing.Size(164, 20)
        Me.txtEmailMkt.TabIndex = 24
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(326, 317)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 16)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Email Mkt:"
        '
        'txtEmailRoy
        '
        Me.txtEmailRoy.Location = New System.Drawing.Point(113, 314)
        Me.txtEmailRoy.Name = "txtEmailRoy"
        Me.txtEmailRoy.Size = New System.Drawing.Size(164, 20)
        Me.txtEmailRoy.TabIndex = 22
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(37, 314)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 16)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Email Roy:"
        '
        'txtFone
        '
        Me.txtFone.Location = New System.Drawing.Point(400, 259)
        Me.txtFone.Name = "txtFone"
        Me.txtFone.Size = New System.Drawing.Size(164, 20)
        Me.txtFone.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(332, 259)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 16)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Telefone:"
        '
        'txtCep
        '
        Me.txtCep.Location = New System.Drawing.Point(400, 149)
        Me.txtCep.Name = "txtCep"
        Me.txtCep.Size = New System.Drawing.Size(164, 20)
        Me.txtCep.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(354, 149)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 16)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "CEP:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(353, 222)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 16)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "País:"
        '
        'txtBairro
        '
        Me.txtBairro.Location = New System.Drawing.Point(400, 183)
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(164, 20)
        Me.txtBairro.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(342, 183)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Bairro:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(51, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 16)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Cidade:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(72, 226)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "UF:"
        '
        'txtComplemento
        '
        Me.txtComplemento.Location = New System.Drawing.Point(113, 149)
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.Size = New System.Drawing.Size(164, 20)
        Me.txtComplemento.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 149)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Complemento:"
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(400, 114)
        Me.txtNumero.MaxLength = 5
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(164, 20)
        Me.txtNumero.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(334, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Número:"
        '
        'txtEndereco
        '
        Me.txtEndereco.Location = New System.Drawing.Point(113, 113)
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(164, 20)
        Me.txtEndereco.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(36, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Endereço:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Licenciado:"
        '
        'cbxLicenciados
        '
        Me.cbxLicenciados.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciados.FormattingEnabled = True
        Me.cbxLicenciados.Location = New System.Drawing.Point(113, 24)
        Me.cbxLicenciados.Name = "cbxLicenciados"
        Me.cbxLicenciados.Size = New System.Drawing.Size(451, 24)
        Me.cbxLicenciados.TabIndex = 0
        '
        'dtpDataModificacao
        '
        Me.dtpDataModificacao.CustomFormat = Global.Microsoft.VisualBasic.ChrW(34) & Global.Microsoft.VisualBasic.ChrW(34)
        Me.dtpDataModificacao.Enabled = False
        Me.dtpDataModificacao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataModificacao.Location = New System.Drawing.Point(131, 541)
        Me.dtpDataModificacao.Name = "dtpDataModificacao"
        Me.dtpDataModificacao.Size = New System.Drawing.Size(164, 20)
        Me.dtpDataModificacao.TabIndex = 33
        Me.dtpDataModificacao.Visible = False
        '
        'dtpDataRegistro
        '
        Me.dtpDataRegistro.CustomFormat = Global.Microsoft.VisualBasic.ChrW(34) & Global.Microsoft.VisualBasic.ChrW(34)
        Me.dtpDataRegistro.Enabled = False
        Me.dtpDataRegistro.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataRegistro.Location = New System.Drawing.Point(131, 516)
        Me.dtpDataRegistro.Name = "dtpDataRegistro"
        Me.dtpDataRegistro.Size = New System.Drawing.Size(164, 20)
        Me.dtpDataRegistro.TabIndex = 32
        Me.dtpDataRegistro.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(17, 542)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(113, 16)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Data de modificação:"
        Me.Label15.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(29, 518)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(94, 16)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Data de registro:"
        Me.Label16.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1077, 485)
        Me.TabControl1.TabIndex = 0
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(937, 515)
        Me.btnSalvar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 49)
        Me.btnSalvar.TabIndex = 9
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'frmCadastrarComplementoFechamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1097, 577)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.dtpDataRegistro)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtPlanoDeContas)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtMillenium)
        Me.Controls.Add(Me.dtpDataModificacao)
        Me.Controls.Add(Me.Label26)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarComplementoFechamento"
        Me.Text = "Cadastrar Complemento Fechamento"
        Me.TabPage1.ResumeLayout(False)
        Me.gbxEmprestimos.ResumeLayout(False)
        Me.gbxEmprestimos.PerformLayout()
        Me.gbxVencimentos.ResumeLayout(False)
        Me.gbxVencimentos.PerformLayout()
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents gbxDados As GroupBox
    Friend WithEvents btnSalvar As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents cbxLicenciados As ComboBox
    Friend WithEvents gbxEmprestimos As GroupBox
    Friend WithEvents gbxVencimentos As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtCep As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txtBairro As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtComplemento As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtNumero As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtEndereco As TextBox
    Friend WithEvents txtEmailRep As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtEmailPrt As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtEmailMkt As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtEmailRoy As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtFone As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents dtpEmpMesInicial As DateTimePicker
    Friend WithEvents txtValorMensal As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents dtpEmpMesFinal As DateTimePicker
    Friend WithEvents Label22 As Label
    Friend WithEvents cbxPais As ComboBox
    Friend WithEvents txtCidade As TextBox
    Friend WithEvents txtUf As TextBox
    Friend WithEvents dtpDataModificacao As DateTimePicker
    Friend WithEvents dtpDataRegistro As DateTimePicker
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents txtVencRep As TextBox
    Friend WithEvents txtVencPrt As TextBox
    Friend WithEvents txtVencMkt As TextBox
    Friend WithEvents txtVencRoy As TextBox
    Friend WithEvents cbxTipo As ComboBox
    Friend WithEvents cbxParcela As ComboBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents txtMillenium As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents txtPlanoDeContas As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents txtCodCliente As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents txtNomeNota As TextBox
    Friend WithEvents Label29 As Label
End Class
