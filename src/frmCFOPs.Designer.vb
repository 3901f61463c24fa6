<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCFOPs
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCFOPs))
        Me.gbxCadastrados = New System.Windows.Forms.GroupBox()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.editar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.codigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPesquisa = New System.Windows.Forms.TextBox()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.btnPesquisa = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.gbxCadastrados.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxCadastrados
        '
        Me.gbxCadastrados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxCadastrados.Controls.Add(Me.dtgDados)
        Me.gbxCadastrados.Location = New System.Drawing.Point(12, 69)
        Me.gbxCadastrados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxCadastrados.Name = "gbxCadastrados"
        Me.gbxCadastrados.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxCadastrados.Size = New System.Drawing.Size(1217, 676)
        Me.gbxCadastrados.TabIndex = 3
        Me.gbxCadastrados.TabStop = False
        Me.gbxCadastrados.Text = "CFOP's Cadastradas"
        '
        'dtgDados
        '
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.editar, Me.codigo, Me.descricao, Me.tipo})
        Me.dtgDados.Location = New System.Drawing.Point(7, 25)
        Me.dtgDados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.RowHeadersWidth = 10
        Me.dtgDados.Size = New System.Drawing.Size(1204, 644)
        Me.dtgDados.TabIndex = 0
        '
        'id
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Lavender
        Me.id.DefaultCellStyle = DataGridViewCellStyle9
        Me.id.Frozen = True
        Me.id.HeaderText = "ID"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'editar
        '
        Me.editar.HeaderText = ""
        Me.editar.Image = My.Resources.Resources.edit
        Me.editar.Name = "editar"
        Me.editar.ReadOnly = True
        Me.editar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'codigo
        '
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Lavender
        Me.codigo.DefaultCellStyle = DataGridViewCellStyle10
        Me.codigo.HeaderText = "Código"
        Me.codigo.Name = "codigo"
        Me.codigo.ReadOnly = True
        '
        'descricao
        '
        Me.descricao.HeaderText = "Descrição"
        Me.descricao.Name = "descricao"
        Me.descricao.ReadOnly = True
        '
        'tipo
        '
        Me.tipo.HeaderText = "Tipo Nota"
        Me.tipo.Name = "tipo"
        Me.tipo.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(170, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pesquisar:"
        '
        'txtPesquisa
        '
        Me.txtPesquisa.Location = New System.Drawing.Point(230, 42)
        Me.txtPesquisa.Name = "txtPesquisa"
        Me.txtPesquisa.Size = New System.Drawing.Size(340, 20)
        Me.txtPesquisa.TabIndex = 1
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.Location = New System.Drawing.Point(1205, 43)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExportarExcel.TabIndex = 34
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'btnPesquisa
        '
        Me.btnPesquisa.Image = My.Resources.Resources.search16
        Me.btnPesquisa.Location = New System.Drawing.Point(576, 37)
        Me.btnPesquisa.Name = "btnPesquisa"
        Me.btnPesquisa.Size = New System.Drawing.Size(33, 25)
        Me.btnPesquisa.TabIndex = 2
        Me.btnPesquisa.UseVisualStyleBackColor = True
        '
        'btnNovo
        '
        Me.btnNovo.Image = My.Resources.Resources.add
        Me.btnNovo.Location = New System.Drawing.Point(12, 13)
        Me.btnNovo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(150, 49)
        Me.btnNovo.TabIndex = 4
        Me.btnNovo.Text = "Novo"
        Me.btnNovo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNovo.UseVisualStyleBackColor = True
        '
        'frmCFOPs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1241, 758)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.btnPesquisa)
        Me.Controls.Add(Me.txtPesquisa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.gbxCadastrados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCFOPs"
        Me.Text = "CFOP"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.gbxCadastrados.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnNovo As Button
    Friend WithEvents gbxCadastrados As GroupBox
    Friend WithEvents dtgDados As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents txtPesquisa As TextBox
    Friend WithEvents btnPesquisa As Button
    Friend WithEvents btnExportarExcel As Button
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents tipo As DataGridViewTextBoxColumn
    Friend WithEvents descricao As DataGridViewTextBoxColumn
    Friend WithEvents codigo As DataGridViewTextBoxColumn
    Friend WithEvents editar As DataGridViewImageColumn
    Friend WithEvents id As DataGridViewTextBoxColumn
End Class
