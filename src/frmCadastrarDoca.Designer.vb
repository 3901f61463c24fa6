<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarDoca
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarDoca))
        Me.txtDescricao = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCnpj = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkAtivo = New System.Windows.Forms.CheckBox
        Me.gbxDados = New System.Windows.Forms.GroupBox
        Me.dtgDados = New System.Windows.Forms.DataGridView
        Me.cCnpj = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cDescricao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cAtivo = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.cRemover = New System.Windows.Forms.DataGridViewImageColumn
        Me.btnSalvar = New System.Windows.Forms.Button
        Me.gbxDados.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDescricao
        '
        Me.txtDescricao.BackColor = System.Drawing.Color.White
        Me.txtDescricao.Location = New System.Drawing.Point(113, 44)
        Me.txtDescricao.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.ReadOnly = True
        Me.txtDescricao.Size = New System.Drawing.Size(346, 20)
        Me.txtDescricao.TabIndex = 33
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 16)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Descrição:"
        '
        'txtCnpj
        '
        Me.txtCnpj.BackColor = System.Drawing.Color.White
        Me.txtCnpj.Location = New System.Drawing.Point(113, 14)
        Me.txtCnpj.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.ReadOnly = True
        Me.txtCnpj.Size = New System.Drawing.Size(112, 20)
        Me.txtCnpj.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 16)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Cnpj Loja:"
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Location = New System.Drawing.Point(13, 77)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(52, 20)
        Me.chkAtivo.TabIndex = 35
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'gbxDados
        '
        Me.gbxDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDados.Controls.Add(Me.dtgDados)
        Me.gbxDados.Location = New System.Drawing.Point(13, 104)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(775, 438)
        Me.gbxDados.TabIndex = 42
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Cadastrados:"
        '
        'dtgDados
        '
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cRemover, Me.cCnpj, Me.cDescricao, Me.cAtivo})
        Me.dtgDados.Location = New System.Drawing.Point(6, 19)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(763, 413)
        Me.dtgDados.TabIndex = 0
        '
        'cCnpj
        '
        Me.cCnpj.HeaderText = "Cnpj"
        Me.cCnpj.Name = "cCnpj"
        Me.cCnpj.ReadOnly = True
        '
        'cDescricao
        '
        Me.cDescricao.HeaderText = "Descrição"
        Me.cDescricao.Name = "cDescricao"
        Me.cDescricao.ReadOnly = True
        Me.cDescricao.Width = 300
        '
        'cAtivo
        '
        Me.cAtivo.HeaderText = "Ativo"
        Me.cAtivo.Name = "cAtivo"
        Me.cAtivo.Width = 50
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.erase16
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 30
        '
        'cRemover
        '
        Me.cRemover.HeaderText = ""
        Me.cRemover.Image = My.Resources.Resources.erase16
        Me.cRemover.Name = "cRemover"
        Me.cRemover.Width = 30
        '
        'btnSalvar
        '
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(637, 50)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(151, 48)
        Me.btnSalvar.TabIndex = 41
        Me.btnSalvar.Text = "Salvar Loja"
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'frmCadastrarDoca
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 554)
        Me.Controls.Add(Me.gbxDados)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.chkAtivo)
        Me.Controls.Add(Me.txtDescricao)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCnpj)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarDoca"
        Me.Text = "Cadastrar Doca"
        Me.gbxDados.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCnpj As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAtivo As System.Windows.Forms.CheckBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents gbxDados As System.Windows.Forms.GroupBox
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents cRemover As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cCnpj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDescricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cAtivo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
End Class
