<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComissoes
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComissoes))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtPesquisa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbxCadastrados = New System.Windows.Forms.GroupBox()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnPesquisa = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.editar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCpfCnpj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cAtivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cObservacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxCadastrados.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPesquisa
        '
        Me.txtPesquisa.Location = New System.Drawing.Point(228, 45)
        Me.txtPesquisa.Name = "txtPesquisa"
        Me.txtPesquisa.Size = New System.Drawing.Size(340, 20)
        Me.txtPesquisa.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(168, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Pesquisar:"
        '
        'gbxCadastrados
        '
        Me.gbxCadastrados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxCadastrados.Controls.Add(Me.dtgDados)
        Me.gbxCadastrados.Location = New System.Drawing.Point(12, 70)
        Me.gbxCadastrados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxCadastrados.Name = "gbxCadastrados"
        Me.gbxCadastrados.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxCadastrados.Size = New System.Drawing.Size(946, 432)
        Me.gbxCadastrados.TabIndex = 20
        Me.gbxCadastrados.TabStop = False
        Me.gbxCadastrados.Text = "Comissionados Cadastrados"
        '
        'dtgDados
        '
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.editar, Me.nome, Me.cCpfCnpj, Me.cAtivo, Me.cObservacao})
        Me.dtgDados.Location = New System.Drawing.Point(7, 25)
        Me.dtgDados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.RowHeadersWidth = 10
        Me.dtgDados.Size = New System.Drawing.Size(933, 400)
        Me.dtgDados.TabIndex = 0
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'btnPesquisa
        '
        Me.btnPesquisa.Image = CType(resources.GetObject("btnPesquisa.Image"), System.Drawing.Image)
        Me.btnPesquisa.Location = New System.Drawing.Point(574, 44)
        Me.btnPesquisa.Name = "btnPesquisa"
        Me.btnPesquisa.Size = New System.Drawing.Size(22, 22)
        Me.btnPesquisa.TabIndex = 24
        Me.btnPesquisa.UseVisualStyleBackColor = True
        '
        'btnNovo
        '
        Me.btnNovo.Image = CType(resources.GetObject("btnNovo.Image"), System.Drawing.Image)
        Me.btnNovo.Location = New System.Drawing.Point(12, 13)
        Me.btnNovo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(150, 49)
        Me.btnNovo.TabIndex = 21
        Me.btnNovo.Text = "Novo"
        Me.btnNovo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNovo.UseVisualStyleBackColor = True
        '
        'id
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Lavender
        Me.id.DefaultCellStyle = DataGridViewCellStyle1
        Me.id.Frozen = True
        Me.id.HeaderText = "ID"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        Me.id.Width = 40
        '
        'editar
        '
        Me.editar.HeaderText = ""
        Me.editar.Image = CType(resources.GetObject("editar.Image"), System.Drawing.Image)
        Me.editar.Name = "editar"
        Me.editar.ReadOnly = True
        Me.editar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.editar.Width = 40
        '
        'nome
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Lavender
        Me.nome.DefaultCellStyle = DataGridViewCellStyle2
        Me.nome.HeaderText = "Nome"
        Me.nome.Name = "nome"
        Me.nome.ReadOnly = True
        Me.nome.Width = 300
        '
        'cCpfCnpj
        '
        Me.cCpfCnpj.HeaderText = "Cpf/Cnpj"
        Me.cCpfCnpj.Name = "cCpfCnpj"
        Me.cCpfCnpj.ReadOnly = True
        Me.cCpfCnpj.Width = 120
        '
        'cAtivo
        '
        Me.cAtivo.HeaderText = "Ativo"
        Me.cAtivo.Name = "cAtivo"
        Me.cAtivo.ReadOnly = True
        '
        'cObservacao
        '
        Me.cObservacao.HeaderText = "Observação"
        Me.cObservacao.Name = "cObservacao"
        Me.cObservacao.ReadOnly = True
        '
        'frmComissoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(970, 515)
        Me.Controls.Add(Me.btnPesquisa)
        Me.Controls.Add(Me.txtPesquisa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.gbxCadastrados)
        Me.Name = "frmComissoes"
        Me.Text = "Comissões"
        Me.gbxCadastrados.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnPesquisa As Windows.Forms.Button
    Friend WithEvents txtPesquisa As Windows.Forms.TextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents btnNovo As Windows.Forms.Button
    Friend WithEvents gbxCadastrados As Windows.Forms.GroupBox
    Friend WithEvents dtgDados As Windows.Forms.DataGridView
    Friend WithEvents DataGridViewImageColumn1 As Windows.Forms.DataGridViewImageColumn
    Friend WithEvents id As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents editar As Windows.Forms.DataGridViewImageColumn
    Friend WithEvents nome As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCpfCnpj As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cAtivo As Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cObservacao As Windows.Forms.DataGridViewTextBoxColumn
End Class
