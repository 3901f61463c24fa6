<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCadastrarGrupoLoja
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarGrupoLoja))
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.gbxClientes = New System.Windows.Forms.GroupBox()
        Me.dtgClientes = New System.Windows.Forms.DataGridView()
        Me.cliID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clicnpj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cliNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxClientesGrupo = New System.Windows.Forms.GroupBox()
        Me.dtgGrupoClientes = New System.Windows.Forms.DataGridView()
        Me.gbxFiltrar = New System.Windows.Forms.GroupBox()
        Me.btReplicar = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnImportarExcel = New System.Windows.Forms.Button()
        Me.textDesconto = New System.Windows.Forms.TextBox()
        Me.lbDesconto = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFiltro1Nome = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFiltro1Cnpj = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFiltro2Nome = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFiltro2Cnpj = New System.Windows.Forms.TextBox()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFiltrar = New System.Windows.Forms.Button()
        Me.cnpj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.desconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ativo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.gbxDados.SuspendLayout()
        Me.gbxClientes.SuspendLayout()
        CType(Me.dtgClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxClientesGrupo.SuspendLayout()
        CType(Me.dtgGrupoClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxFiltrar.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxDados
        '
        Me.gbxDados.Controls.Add(Me.cbxLicenciado)
        Me.gbxDados.Controls.Add(Me.Label1)
        Me.gbxDados.Controls.Add(Me.Label4)
        Me.gbxDados.Controls.Add(Me.txtDescricao)
        Me.gbxDados.Controls.Add(Me.Label2)
        Me.gbxDados.Controls.Add(Me.txtName)
        Me.gbxDados.Controls.Add(Me.lblId)
        Me.gbxDados.Controls.Add(Me.Label5)
        Me.gbxDados.Location = New System.Drawing.Point(12, 12)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(580, 142)
        Me.gbxDados.TabIndex = 0
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados Gerais"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Descrição:"
        '
        'txtDescricao
        '
        Me.txtDescricao.Location = New System.Drawing.Point(120, 110)
        Me.txtDescricao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(454, 20)
        Me.txtDescricao.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nome:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(120, 82)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(454, 20)
        Me.txtName.TabIndex = 5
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
        Me.btnSalvar.Location = New System.Drawing.Point(848, 542)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 40)
        Me.btnSalvar.TabIndex = 1
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'gbxClientes
        '
        Me.gbxClientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxClientes.Controls.Add(Me.dtgClientes)
        Me.gbxClientes.Location = New System.Drawing.Point(598, 122)
        Me.gbxClientes.Name = "gbxClientes"
        Me.gbxClientes.Size = New System.Drawing.Size(400, 414)
        Me.gbxClientes.TabIndex = 18
        Me.gbxClientes.TabStop = False
        Me.gbxClientes.Text = "Clientes (duplo clique para selecionar o cliente como pertencente ao grupo)"
        '
        'dtgClientes
        '
        Me.dtgClientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgClientes.BackgroundColor = System.Drawing.Color.White
        Me.dtgClientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgClientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cliID, Me.clicnpj, Me.cliNome})
        Me.dtgClientes.Location = New System.Drawing.Point(6, 23)
        Me.dtgClientes.Name = "dtgClientes"
        Me.dtgClientes.Size = New System.Drawing.Size(388, 385)
        Me.dtgClientes.TabIndex = 1
        '
        'cliID
        '
        Me.cliID.HeaderText = "ID"
        Me.cliID.Name = "cliID"
        Me.cliID.ReadOnly = True
        Me.cliID.Visible = False
        '
        'clicnpj
        '
        Me.clicnpj.HeaderText = "CNPJ"
        Me.clicnpj.Name = "clicnpj"
        Me.clicnpj.ReadOnly = True
        '
        'cliNome
        '
        Me.cliNome.HeaderText = "Cliente"
        Me.cliNome.Name = "cliNome"
        Me.cliNome.ReadOnly = True
        '
        'gbxClientesGrupo
        '
        Me.gbxClientesGrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxClientesGrupo.Controls.Add(Me.dtgGrupoClientes)
        Me.gbxClientesGrupo.Location = New System.Drawing.Point(12, 249)
        Me.gbxClientesGrupo.Name = "gbxClientesGrupo"
        Me.gbxClientesGrupo.Size = New System.Drawing.Size(580, 333)
        Me.gbxClientesGrupo.TabIndex = 19
        Me.gbxClientesGrupo.TabStop = False
        Me.gbxClientesGrupo.Text = "Clientes do Grupo (obrigatório informar o desconto para todos os clientes)"
        '
        'dtgGrupoClientes
        '
        Me.dtgGrupoClientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgGrupoClientes.BackgroundColor = System.Drawing.Color.White
        Me.dtgGrupoClientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgGrupoClientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cnpj, Me.Nome, Me.desconto, Me.ativo})
        Me.dtgGrupoClientes.Location = New System.Drawing.Point(7, 20)
        Me.dtgGrupoClientes.Name = "dtgGrupoClientes"
        Me.dtgGrupoClientes.Size = New System.Drawing.Size(567, 307)
        Me.dtgGrupoClientes.TabIndex = 0
        '
        'gbxFiltrar
        '
        Me.gbxFiltrar.Controls.Add(Me.btReplicar)
        Me.gbxFiltrar.Controls.Add(Me.Label9)
        Me.gbxFiltrar.Controls.Add(Me.btnImportarExcel)
        Me.gbxFiltrar.Controls.Add(Me.textDesconto)
        Me.gbxFiltrar.Controls.Add(Me.lbDesconto)
        Me.gbxFiltrar.Controls.Add(Me.Label6)
        Me.gbxFiltrar.Controls.Add(Me.txtFiltro1Nome)
        Me.gbxFiltrar.Controls.Add(Me.Label3)
        Me.gbxFiltrar.Controls.Add(Me.txtFiltro1Cnpj)
        Me.gbxFiltrar.Location = New System.Drawing.Point(12, 161)
        Me.gbxFiltrar.Name = "gbxFiltrar"
        Me.gbxFiltrar.Size = New System.Drawing.Size(580, 82)
        Me.gbxFiltrar.TabIndex = 20
        Me.gbxFiltrar.TabStop = False
        Me.gbxFiltrar.Text = "Filtrar"
        '
        'btReplicar
        '
        Me.btReplicar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btReplicar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btReplicar.Image = CType(resources.GetObject("btReplicar.Image"), System.Drawing.Image)
        Me.btReplicar.Location = New System.Drawing.Point(244, 48)
        Me.btReplicar.Name = "btReplicar"
        Me.btReplicar.Size = New System.Drawing.Size(80, 28)
        Me.btReplicar.TabIndex = 37
        Me.btReplicar.Text = "Replicar"
        Me.btReplicar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btReplicar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btReplicar.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(356, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 16)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Importar CNPJ"
        '
        'btnImportarExcel
        '
        Me.btnImportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportarExcel.Image = CType(resources.GetObject("btnImportarExcel.Image"), System.Drawing.Image)
        Me.btnImportarExcel.Location = New System.Drawing.Point(443, 47)
        Me.btnImportarExcel.Name = "btnImportarExcel"
        Me.btnImportarExcel.Size = New System.Drawing.Size(26, 24)
        Me.btnImportarExcel.TabIndex = 35
        Me.btnImportarExcel.UseVisualStyleBackColor = True
        '
        'textDesconto
        '
        Me.textDesconto.Location = New System.Drawing.Point(120, 48)
        Me.textDesconto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.textDesconto.Name = "textDesconto"
        Me.textDesconto.Size = New System.Drawing.Size(118, 20)
        Me.textDesconto.TabIndex = 11
        '
        'lbDesconto
        '
        Me.lbDesconto.AutoSize = True
        Me.lbDesconto.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDesconto.Location = New System.Drawing.Point(11, 52)
        Me.lbDesconto.Name = "lbDesconto"
        Me.lbDesconto.Size = New System.Drawing.Size(59, 16)
        Me.lbDesconto.TabIndex = 10
        Me.lbDesconto.Text = "Desconto:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(250, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Nome:"
        '
        'txtFiltro1Nome
        '
        Me.txtFiltro1Nome.Location = New System.Drawing.Point(359, 20)
        Me.txtFiltro1Nome.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFiltro1Nome.Name = "txtFiltro1Nome"
        Me.txtFiltro1Nome.Size = New System.Drawing.Size(217, 20)
        Me.txtFiltro1Nome.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "CNPJ:"
        '
        'txtFiltro1Cnpj
        '
        Me.txtFiltro1Cnpj.Location = New System.Drawing.Point(120, 20)
        Me.txtFiltro1Cnpj.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFiltro1Cnpj.Name = "txtFiltro1Cnpj"
        Me.txtFiltro1Cnpj.Size = New System.Drawing.Size(118, 20)
        Me.txtFiltro1Cnpj.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnFiltrar)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtFiltro2Nome)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtFiltro2Cnpj)
        Me.GroupBox1.Location = New System.Drawing.Point(598, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 104)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtrar"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Nome:"
        '
        'txtFiltro2Nome
        '
        Me.txtFiltro2Nome.Location = New System.Drawing.Point(120, 48)
        Me.txtFiltro2Nome.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFiltro2Nome.Name = "txtFiltro2Nome"
        Me.txtFiltro2Nome.Size = New System.Drawing.Size(268, 20)
        Me.txtFiltro2Nome.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 16)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "CNPJ:"
        '
        'txtFiltro2Cnpj
        '
        Me.txtFiltro2Cnpj.Location = New System.Drawing.Point(120, 20)
        Me.txtFiltro2Cnpj.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtFiltro2Cnpj.Name = "txtFiltro2Cnpj"
        Me.txtFiltro2Cnpj.Size = New System.Drawing.Size(118, 20)
        Me.txtFiltro2Cnpj.TabIndex = 7
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(120, 51)
        Me.cbxLicenciado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(454, 24)
        Me.cbxLicenciado.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Licenciado:"
        '
        'btnFiltrar
        '
        Me.btnFiltrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFiltrar.Image = CType(resources.GetObject("btnFiltrar.Image"), System.Drawing.Image)
        Me.btnFiltrar.Location = New System.Drawing.Point(292, 73)
        Me.btnFiltrar.Name = "btnFiltrar"
        Me.btnFiltrar.Size = New System.Drawing.Size(96, 25)
        Me.btnFiltrar.TabIndex = 10
        Me.btnFiltrar.Text = "Pesquisar"
        Me.btnFiltrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFiltrar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFiltrar.UseVisualStyleBackColor = True
        '
        'cnpj
        '
        Me.cnpj.HeaderText = "CNPJ"
        Me.cnpj.Name = "cnpj"
        Me.cnpj.ReadOnly = True
        '
        'Nome
        '
        Me.Nome.HeaderText = "Cliente"
        Me.Nome.Name = "Nome"
        Me.Nome.ReadOnly = True
        Me.Nome.Width = 300
        '
        'desconto
        '
        Me.desconto.HeaderText = "Desconto (%)"
        Me.desconto.Name = "desconto"
        Me.desconto.Width = 90
        '
        'ativo
        '
        Me.ativo.HeaderText = "Ativo"
        Me.ativo.Name = "ativo"
        Me.ativo.Width = 50
        '
        'frmCadastrarGrupoLoja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1009, 594)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbxFiltrar)
        Me.Controls.Add(Me.gbxClientesGrupo)
        Me.Controls.Add(Me.gbxClientes)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.gbxDados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarGrupoLoja"
        Me.Text = "Cadastrar Grupo de Loja"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.gbxClientes.ResumeLayout(False)
        CType(Me.dtgClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxClientesGrupo.ResumeLayout(False)
        CType(Me.dtgGrupoClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxFiltrar.ResumeLayout(False)
        Me.gbxFiltrar.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxDados As System.Windows.Forms.GroupBox
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents gbxClientes As System.Windows.Forms.GroupBox
    Friend WithEvents gbxClientesGrupo As System.Windows.Forms.GroupBox
    Friend WithEvents dtgClientes As System.Windows.Forms.DataGridView
    Friend WithEvents dtgGrupoClientes As System.Windows.Forms.DataGridView
    Friend WithEvents gbxFiltrar As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFiltro1Nome As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFiltro1Cnpj As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFiltro2Nome As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFiltro2Cnpj As System.Windows.Forms.TextBox
    Friend WithEvents textDesconto As System.Windows.Forms.TextBox
    Friend WithEvents lbDesconto As System.Windows.Forms.Label
    Friend WithEvents btnImportarExcel As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btReplicar As System.Windows.Forms.Button
    Friend WithEvents cliID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clicnpj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cliNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnFiltrar As System.Windows.Forms.Button
    Friend WithEvents cnpj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents desconto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ativo As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
