<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarComplementoFranquia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarComplementoFranquia))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtNomeNota = New System.Windows.Forms.TextBox()
        Me.cbxFranquia = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtEmailRep = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEmailPrt = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEmailMkt = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEmailRoy = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtVencRep = New System.Windows.Forms.TextBox()
        Me.txtVencPrt = New System.Windows.Forms.TextBox()
        Me.txtVencMkt = New System.Windows.Forms.TextBox()
        Me.txtVencRoy = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbxTipo = New System.Windows.Forms.ComboBox()
        Me.dtpEmpMesFinal = New System.Windows.Forms.DateTimePicker()
        Me.cbxParcela = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtValorMensal = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dtpEmpMesInicial = New System.Windows.Forms.DateTimePicker()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtMillenium = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodCliente = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(783, 500)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.txtNomeNota)
        Me.TabPage1.Controls.Add(Me.cbxFranquia)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(775, 474)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados"
        '
        'txtNomeNota
        '
        Me.txtNomeNota.Location = New System.Drawing.Point(153, 47)
        Me.txtNomeNota.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtNomeNota.Name = "txtNomeNota"
        Me.txtNomeNota.Size = New System.Drawing.Size(484, 20)
        Me.txtNomeNota.TabIndex = 33
        '
        'cbxFranquia
        '
        Me.cbxFranquia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFranquia.FormattingEnabled = True
        Me.cbxFranquia.Location = New System.Drawing.Point(153, 16)
        Me.cbxFranquia.Name = "cbxFranquia"
        Me.cbxFranquia.Size = New System.Drawing.Size(484, 21)
        Me.cbxFranquia.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(62, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Nome da nota:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(88, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Franquia:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtEmailRep)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtEmailPrt)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.txtEmailMkt)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtEmailRoy)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 313)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(761, 155)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Emails"
        '
        'txtEmailRep
        '
        Me.txtEmailRep.Location = New System.Drawing.Point(458, 90)
        Me.txtEmailRep.Name = "txtEmailRep"
        Me.txtEmailRep.Size = New System.Drawing.Size(240, 20)
        Me.txtEmailRep.TabIndex = 36
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(383, 90)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Email Rep:"
        '
        'txtEmailPrt
        '
        Me.txtEmailPrt.Location = New System.Drawing.Point(104, 89)
        Me.txtEmailPrt.Name = "txtEmailPrt"
        Me.txtEmailPrt.Size = New System.Drawing.Size(215, 20)
        Me.txtEmailPrt.TabIndex = 34
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(32, 89)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Email Prt:"
        '
        'txtEmailMkt
        '
        Me.txtEmailMkt.Location = New System.Drawing.Point(458, 54)
        Me.txtEmailMkt.Name = "txtEmailMkt"
        Me.txtEmailMkt.Size = New System.Drawing.Size(240, 20)
        Me.txtEmailMkt.TabIndex = 32
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(382, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Email Mkt:"
        '
        'txtEmailRoy
        '
        Me.txtEmailRoy.Location = New System.Drawing.Point(104, 53)
        Me.txtEmailRoy.Name = "txtEmailRoy"
        Me.txtEmailRoy.Size = New System.Drawing.Size(215, 20)
        Me.txtEmailRoy.TabIndex = 30
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(28, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Email Roy:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtVencRep)
        Me.GroupBox2.Controls.Add(Me.txtVencPrt)
        Me.GroupBox2.Controls.Add(Me.txtVencMkt)
        Me.GroupBox2.Controls.Add(Me.txtVencRoy)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Location = New System.Drawing.Point(381, 78)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(386, 231)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Vencimentos"
        '
        'txtVencRep
        '
        Me.txtVencRep.Location = New System.Drawing.Point(140, 174)
        Me.txtVencRep.Name = "txtVencRep"
        Me.txtVencRep.Size = New System.Drawing.Size(167, 20)
        Me.txtVencRep.TabIndex = 37
        '
        'txtVencPrt
        '
        Me.txtVencPrt.Location = New System.Drawing.Point(140, 128)
        Me.txtVencPrt.Name = "txtVencPrt"
        Me.txtVencPrt.Size = New System.Drawing.Size(167, 20)
        Me.txtVencPrt.TabIndex = 36
        '
        'txtVencMkt
        '
        Me.txtVencMkt.Location = New System.Drawing.Point(140, 83)
        Me.txtVencMkt.Name = "txtVencMkt"
        Me.txtVencMkt.Size = New System.Drawing.Size(167, 20)
        Me.txtVencMkt.TabIndex = 35
        '
        'txtVencRoy
        '
        Me.txtVencRoy.Location = New System.Drawing.Point(140, 44)
        Me.txtVencRoy.Name = "txtVencRoy"
        Me.txtVencRoy.Size = New System.Drawing.Size(167, 20)
        Me.txtVencRoy.TabIndex = 34
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(71, 174)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 13)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Venc. Rep:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(72, 86)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 13)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Venc. Mkt:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(77, 131)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(54, 13)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Venc. Prt:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(72, 44)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 13)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "Venc. Roy:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbxTipo)
        Me.GroupBox1.Controls.Add(Me.dtpEmpMesFinal)
        Me.GroupBox1.Controls.Add(Me.cbxParcela)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.txtValorMensal)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.dtpEmpMesInicial)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 78)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(369, 231)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Empréstimos"
        '
        'cbxTipo
        '
        Me.cbxTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipo.FormattingEnabled = True
        Me.cbxTipo.Location = New System.Drawing.Point(129, 137)
        Me.cbxTipo.Name = "cbxTipo"
        Me.cbxTipo.Size = New System.Drawing.Size(167, 21)
        Me.cbxTipo.TabIndex = 20
        '
        'dtpEmpMesFinal
        '
        Me.dtpEmpMesFinal.CustomFormat = """"""
        Me.dtpEmpMesFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEmpMesFinal.Location = New System.Drawing.Point(129, 68)
        Me.dtpEmpMesFinal.Name = "dtpEmpMesFinal"
        Me.dtpEmpMesFinal.Size = New System.Drawing.Size(167, 20)
        Me.dtpEmpMesFinal.TabIndex = 17
        '
        'cbxParcela
        '
        Me.cbxParcela.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxParcela.FormattingEnabled = True
        Me.cbxParcela.Location = New System.Drawing.Point(129, 175)
        Me.cbxParcela.Name = "cbxParcela"
        Me.cbxParcela.Size = New System.Drawing.Size(167, 21)
        Me.cbxParcela.TabIndex = 22
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(51, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 16)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "Data  Final:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(68, 180)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(47, 16)
        Me.Label25.TabIndex = 25
        Me.Label25.Text = "Parcela:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(45, 36)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 16)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Data  Inicial:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(82, 143)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(32, 16)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "Tipo:"
        '
        'txtValorMensal
        '
        Me.txtValorMensal.Location = New System.Drawing.Point(129, 103)
        Me.txtValorMensal.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtValorMensal.Name = "txtValorMensal"
        Me.txtValorMensal.Size = New System.Drawing.Size(167, 20)
        Me.txtValorMensal.TabIndex = 18
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(20, 107)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(95, 16)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "Valor Mensal (R$):"
        '
        'dtpEmpMesInicial
        '
        Me.dtpEmpMesInicial.CustomFormat = """"""
        Me.dtpEmpMesInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEmpMesInicial.Location = New System.Drawing.Point(129, 32)
        Me.dtpEmpMesInicial.Name = "dtpEmpMesInicial"
        Me.dtpEmpMesInicial.Size = New System.Drawing.Size(167, 20)
        Me.dtpEmpMesInicial.TabIndex = 16
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(642, 540)
        Me.btnSalvar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 49)
        Me.btnSalvar.TabIndex = 10
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'txtMillenium
        '
        Me.txtMillenium.Enabled = False
        Me.txtMillenium.Location = New System.Drawing.Point(205, 564)
        Me.txtMillenium.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtMillenium.Name = "txtMillenium"
        Me.txtMillenium.Size = New System.Drawing.Size(148, 20)
        Me.txtMillenium.TabIndex = 26
        Me.txtMillenium.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(202, 543)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 16)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "ID Millenium:"
        Me.Label2.Visible = False
        '
        'txtCodCliente
        '
        Me.txtCodCliente.Location = New System.Drawing.Point(22, 564)
        Me.txtCodCliente.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtCodCliente.Name = "txtCodCliente"
        Me.txtCodCliente.Size = New System.Drawing.Size(148, 20)
        Me.txtCodCliente.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 543)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Código Cliente:"
        '
        'frmCadastrarComplementoFranquia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(802, 598)
        Me.Controls.Add(Me.txtCodCliente)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtMillenium)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCadastrarComplementoFranquia"
        Me.Text = "Cadastrar Complemento Franquia"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents txtVencRep As System.Windows.Forms.TextBox
    Friend WithEvents txtVencPrt As System.Windows.Forms.TextBox
    Friend WithEvents txtVencMkt As System.Windows.Forms.TextBox
    Friend WithEvents txtVencRoy As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cbxTipo As System.Windows.Forms.ComboBox
    Friend WithEvents dtpEmpMesFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbxParcela As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtValorMensal As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents dtpEmpMesInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtEmailRep As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEmailPrt As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEmailMkt As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEmailRoy As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cbxFranquia As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMillenium As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNomeNota As System.Windows.Forms.TextBox
End Class
