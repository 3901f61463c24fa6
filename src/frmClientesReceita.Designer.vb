<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientesReceita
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientesReceita))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.cCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.razaoSocial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cnpjCpf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.estado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDataUltimaAtualizacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxNotas = New System.Windows.Forms.GroupBox()
        Me.cbxCidade = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTipoPessoa = New System.Windows.Forms.Label()
        Me.txtCnpjCpf = New System.Windows.Forms.TextBox()
        Me.cbxEstado = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cbxClassificar = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnClassificar = New System.Windows.Forms.Button()
        Me.txtLimite = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkOcultar00 = New System.Windows.Forms.CheckBox()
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
        'btnConsultar
        '
        Me.btnConsultar.Image = CType(resources.GetObject("btnConsultar.Image"), System.Drawing.Image)
        Me.btnConsultar.Location = New System.Drawing.Point(910, 14)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(180, 54)
        Me.btnConsultar.TabIndex = 12
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cCheck, Me.razaoSocial, Me.cnpjCpf, Me.estado, Me.cidade, Me.cPais, Me.cDataUltimaAtualizacao})
        Me.dtgDados.Location = New System.Drawing.Point(7, 20)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(1144, 394)
        Me.dtgDados.TabIndex = 0
        '
        'cCheck
        '
        Me.cCheck.HeaderText = ""
        Me.cCheck.Name = "cCheck"
        Me.cCheck.Width = 20
        '
        'razaoSocial
        '
        Me.razaoSocial.HeaderText = "Razão Social/Nome"
        Me.razaoSocial.Name = "razaoSocial"
        '
        'cnpjCpf
        '
        Me.cnpjCpf.HeaderText = "CNPJ/CPF"
        Me.cnpjCpf.Name = "cnpjCpf"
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
        'cPais
        '
        Me.cPais.HeaderText = "País"
        Me.cPais.Name = "cPais"
        Me.cPais.ReadOnly = True
        '
        'cDataUltimaAtualizacao
        '
        Me.cDataUltimaAtualizacao.HeaderText = "Ultima Atualização"
        Me.cDataUltimaAtualizacao.Name = "cDataUltimaAtualizacao"
        Me.cDataUltimaAtualizacao.ReadOnly = True
        '
        'gbxNotas
        '
        Me.gbxNotas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxNotas.Controls.Add(Me.dtgDados)
        Me.gbxNotas.Location = New System.Drawing.Point(12, 106)
        Me.gbxNotas.Name = "gbxNotas"
        Me.gbxNotas.Size = New System.Drawing.Size(1157, 420)
        Me.gbxNotas.TabIndex = 13
        Me.gbxNotas.TabStop = False
        Me.gbxNotas.Text = "Clientes"
        '
        'cbxCidade
        '
        Me.cbxCidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCidade.FormattingEnabled = True
        Me.cbxCidade.Items.AddRange(New Object() {"Todos", "Válidos", "Inválidos"})
        Me.cbxCidade.Location = New System.Drawing.Point(84, 14)
        Me.cbxCidade.Name = "cbxCidade"
        Me.cbxCidade.Size = New System.Drawing.Size(180, 24)
        Me.cbxCidade.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(25, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cidade:"
        '
        'lblTipoPessoa
        '
        Me.lblTipoPessoa.AutoSize = True
        Me.lblTipoPessoa.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoPessoa.Location = New System.Drawing.Point(25, 77)
        Me.lblTipoPessoa.Name = "lblTipoPessoa"
        Me.lblTipoPessoa.Size = New System.Drawing.Size(36, 16)
        Me.lblTipoPessoa.TabIndex = 10
        Me.lblTipoPessoa.Text = "CNPJ:"
        '
        'txtCnpjCpf
        '
        Me.txtCnpjCpf.Location = New System.Drawing.Point(84, 75)
        Me.txtCnpjCpf.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtCnpjCpf.Name = "txtCnpjCpf"
        Me.txtCnpjCpf.Size = New System.Drawing.Size(180, 20)
        Me.txtCnpjCpf.TabIndex = 11
        '
        'cbxEstado
        '
        Me.cbxEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxEstado.FormattingEnabled = True
        Me.cbxEstado.Location = New System.Drawing.Point(84, 44)
        Me.cbxEstado.Name = "cbxEstado"
        Me.cbxEstado.Size = New System.Drawing.Size(180, 24)
        Me.cbxEstado.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(25, 49)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 16)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Estado:"
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.Location = New System.Drawing.Point(1145, 76)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExportarExcel.TabIndex = 35
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(1096, 14)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 54)
        Me.Button1.TabIndex = 36
        Me.Button1.Text = "Consulta RF Lote"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dtpFinal
        '
        Me.dtpFinal.CustomFormat = "dd/MM/yyyy"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(447, 40)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(139, 20)
        Me.dtpFinal.TabIndex = 44
        '
        'dtpInicial
        '
        Me.dtpInicial.CustomFormat = "dd/MM/yyyy"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(447, 14)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(139, 20)
        Me.dtpInicial.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(314, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 16)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "Dt. Ult. Receita Final:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(311, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 16)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Dt. Ult. Receita Inicial"
        '
        'cmsMenu
        '
        Me.cmsMenu.Name = "cmsMenu"
        Me.cmsMenu.Size = New System.Drawing.Size(61, 4)
        '
        'cbxClassificar
        '
        Me.cbxClassificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbxClassificar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClassificar.FormattingEnabled = True
        Me.cbxClassificar.Location = New System.Drawing.Point(127, 532)
        Me.cbxClassificar.Name = "cbxClassificar"
        Me.cbxClassificar.Size = New System.Drawing.Size(180, 24)
        Me.cbxClassificar.TabIndex = 47
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 535)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 16)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Classificar como:"
        '
        'btnClassificar
        '
        Me.btnClassificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClassificar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClassificar.Location = New System.Drawing.Point(314, 533)
        Me.btnClassificar.Name = "btnClassificar"
        Me.btnClassificar.Size = New System.Drawing.Size(91, 23)
        Me.btnClassificar.TabIndex = 48
        Me.btnClassificar.Text = "Alterar"
        Me.btnClassificar.UseVisualStyleBackColor = True
        '
        'txtLimite
        '
        Me.txtLimite.Location = New System.Drawing.Point(447, 67)
        Me.txtLimite.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtLimite.Name = "txtLimite"
        Me.txtLimite.Size = New System.Drawing.Size(139, 20)
        Me.txtLimite.TabIndex = 50
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(314, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 16)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Limite de Registros:"
        '
        'chkOcultar00
        '
        Me.chkOcultar00.AutoSize = True
        Me.chkOcultar00.Location = New System.Drawing.Point(592, 66)
        Me.chkOcultar00.Name = "chkOcultar00"
        Me.chkOcultar00.Size = New System.Drawing.Size(107, 20)
        Me.chkOcultar00.TabIndex = 51
        Me.chkOcultar00.Text = "Ocultar CNPJ 00"
        Me.chkOcultar00.UseVisualStyleBackColor = True
        '
        'frmClientesReceita
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1181, 603)
        Me.Controls.Add(Me.chkOcultar00)
        Me.Controls.Add(Me.txtLimite)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnClassificar)
        Me.Controls.Add(Me.cbxClassificar)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dtpFinal)
        Me.Controls.Add(Me.dtpInicial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCnpjCpf)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.lblTipoPessoa)
        Me.Controls.Add(Me.cbxEstado)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.gbxNotas)
        Me.Controls.Add(Me.cbxCidade)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmClientesReceita"
        Me.Text = "Consulta Clientes"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxNotas.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents gbxNotas As System.Windows.Forms.GroupBox
    Friend WithEvents cbxCidade As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTipoPessoa As System.Windows.Forms.Label
    Friend WithEvents txtCnpjCpf As System.Windows.Forms.TextBox
    Friend WithEvents cbxEstado As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents btnExportarExcel As System.Windows.Forms.Button
    Friend WithEvents Button1 As Button
    Friend WithEvents dtpFinal As DateTimePicker
    Friend WithEvents dtpInicial As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cmsMenu As ContextMenuStrip
    Friend WithEvents cbxClassificar As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents btnClassificar As Button
    Friend WithEvents cCheck As DataGridViewCheckBoxColumn
    Friend WithEvents razaoSocial As DataGridViewTextBoxColumn
    Friend WithEvents cnpjCpf As DataGridViewTextBoxColumn
    Friend WithEvents estado As DataGridViewTextBoxColumn
    Friend WithEvents cidade As DataGridViewTextBoxColumn
    Friend WithEvents cPais As DataGridViewTextBoxColumn
    Friend WithEvents cDataUltimaAtualizacao As DataGridViewTextBoxColumn
    Friend WithEvents txtLimite As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents chkOcultar00 As CheckBox
End Class
