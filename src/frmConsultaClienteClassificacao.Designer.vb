<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultaClienteClassificacao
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpAtualizacao = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.cCpfCnpj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCaracteres = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbxClassificacao = New System.Windows.Forms.ComboBox()
        Me.txtCnpj = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data Inicia Pedido/Notal:"
        '
        'dtpInicial
        '
        Me.dtpInicial.CustomFormat = "dd/MM/yyyy"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(162, 7)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(106, 20)
        Me.dtpInicial.TabIndex = 1
        '
        'dtpFinal
        '
        Me.dtpFinal.CustomFormat = "dd/MM/yyyy"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(162, 33)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(106, 20)
        Me.dtpFinal.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Data Final Pdido/Nota:"
        '
        'dtpAtualizacao
        '
        Me.dtpAtualizacao.CustomFormat = "dd/MM/yyyy"
        Me.dtpAtualizacao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAtualizacao.Location = New System.Drawing.Point(433, 12)
        Me.dtpAtualizacao.Name = "dtpAtualizacao"
        Me.dtpAtualizacao.Size = New System.Drawing.Size(106, 20)
        Me.dtpAtualizacao.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(291, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Data Atualização Receita:"
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportarExcel.Image = My.Resources.Resources.microsoft_excel1
        Me.btnExportarExcel.Location = New System.Drawing.Point(629, 67)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(23, 27)
        Me.btnExportarExcel.TabIndex = 13
        Me.btnExportarExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsultar.Image = My.Resources.Resources.search16
        Me.btnConsultar.Location = New System.Drawing.Point(658, 65)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(130, 30)
        Me.btnConsultar.TabIndex = 12
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dtgDados)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 100)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(776, 469)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados:"
        '
        'dtgDados
        '
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cCpfCnpj, Me.cNome})
        Me.dtgDados.Location = New System.Drawing.Point(13, 19)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(758, 444)
        Me.dtgDados.TabIndex = 0
        '
        'cCpfCnpj
        '
        Me.cCpfCnpj.HeaderText = "Cpf/Cnpj"
        Me.cCpfCnpj.Name = "cCpfCnpj"
        Me.cCpfCnpj.ReadOnly = True
        '
        'cNome
        '
        Me.cNome.HeaderText = "Nome"
        Me.cNome.Name = "cNome"
        Me.cNome.ReadOnly = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(291, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Caracteres Inscription:"
        '
        'txtCaracteres
        '
        Me.txtCaracteres.Location = New System.Drawing.Point(433, 39)
        Me.txtCaracteres.Name = "txtCaracteres"
        Me.txtCaracteres.Size = New System.Drawing.Size(106, 20)
        Me.txtCaracteres.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Classificação:"
        '
        'cbxClassificacao
        '
        Me.cbxClassificacao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxClassificacao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxClassificacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClassificacao.FormattingEnabled = True
        Me.cbxClassificacao.Location = New System.Drawing.Point(100, 62)
        Me.cbxClassificacao.Name = "cbxClassificacao"
        Me.cbxClassificacao.Size = New System.Drawing.Size(179, 24)
        Me.cbxClassificacao.TabIndex = 5
        '
        'txtCnpj
        '
        Me.txtCnpj.Location = New System.Drawing.Point(331, 65)
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.Size = New System.Drawing.Size(208, 20)
        Me.txtCnpj.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(291, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Cnpj:"
        '
        'frmConsultaClienteClassificacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 581)
        Me.Controls.Add(Me.txtCnpj)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cbxClassificacao)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCaracteres)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.dtpAtualizacao)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpFinal)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpInicial)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmConsultaClienteClassificacao"
        Me.Text = "Consulta Cliente Classificação"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents dtpInicial As DateTimePicker
    Friend WithEvents dtpFinal As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents dtpAtualizacao As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents btnExportarExcel As Button
    Friend WithEvents btnConsultar As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents dtgDados As DataGridView
    Friend WithEvents Label4 As Label
    Friend WithEvents txtCaracteres As TextBox
    Friend WithEvents cCpfCnpj As DataGridViewTextBoxColumn
    Friend WithEvents cNome As DataGridViewTextBoxColumn
    Friend WithEvents Label5 As Label
    Friend WithEvents cbxClassificacao As ComboBox
    Friend WithEvents txtCnpj As TextBox
    Friend WithEvents Label6 As Label
End Class
