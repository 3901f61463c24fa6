<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPlanejamento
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlanejamento))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbxCadastrados = New System.Windows.Forms.GroupBox()
        Me.dtgPlanejamento = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.editar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.visualizar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.licenciada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ano = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.licensed_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPesquisa = New System.Windows.Forms.TextBox()
        Me.btnPesquisa = New System.Windows.Forms.Button()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtAno = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.gbxCadastrados.SuspendLayout()
        CType(Me.dtgPlanejamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxCadastrados
        '
        Me.gbxCadastrados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxCadastrados.Controls.Add(Me.dtgPlanejamento)
        Me.gbxCadastrados.Location = New System.Drawing.Point(12, 69)
        Me.gbxCadastrados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxCadastrados.Name = "gbxCadastrados"
        Me.gbxCadastrados.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxCadastrados.Size = New System.Drawing.Size(1217, 589)
        Me.gbxCadastrados.TabIndex = 3
        Me.gbxCadastrados.TabStop = False
        Me.gbxCadastrados.Text = "Planejamentos Cadastrados"
        '
        'dtgPlanejamento
        '
        Me.dtgPlanejamento.AllowUserToAddRows = False
        Me.dtgPlanejamento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgPlanejamento.BackgroundColor = System.Drawing.Color.White
        Me.dtgPlanejamento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgPlanejamento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.editar, Me.visualizar, Me.licenciada, Me.ano, Me.licensed_id})
        Me.dtgPlanejamento.Location = New System.Drawing.Point(7, 25)
        Me.dtgPlanejamento.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgPlanejamento.Name = "dtgPlanejamento"
        Me.dtgPlanejamento.ReadOnly = True
        Me.dtgPlanejamento.RowHeadersWidth = 10
        Me.dtgPlanejamento.Size = New System.Drawing.Size(1204, 556)
        Me.dtgPlanejamento.TabIndex = 0
        '
        'id
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Lavender
        Me.id.DefaultCellStyle = DataGridViewCellStyle5
        Me.id.Frozen = True
        Me.id.HeaderText = "ID"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'editar
        '
        Me.editar.HeaderText = ""
        Me.editar.Image = CType(resources.GetObject("editar.Image"), System.Drawing.Image)
        Me.editar.Name = "editar"
        Me.editar.ReadOnly = True
        Me.editar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'visualizar
        '
        Me.visualizar.HeaderText = ""
        Me.visualizar.Image = CType(resources.GetObject("visualizar.Image"), System.Drawing.Image)
        Me.visualizar.Name = "visualizar"
        Me.visualizar.ReadOnly = True
        '
        'licenciada
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Lavender
        Me.licenciada.DefaultCellStyle = DataGridViewCellStyle4
        Me.licenciada.HeaderText = "Licenciada"
        Me.licenciada.Name = "licenciada"
        Me.licenciada.ReadOnly = True
        '
        'ano
        '
        Me.ano.HeaderText = "Ano"
        Me.ano.Name = "ano"
        Me.ano.ReadOnly = True
        '
        'licensed_id
        '
        Me.licensed_id.HeaderText = "*licensed_id"
        Me.licensed_id.Name = "licensed_id"
        Me.licensed_id.ReadOnly = True
        Me.licensed_id.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(360, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pesquisar:"
        '
        'txtPesquisa
        '
        Me.txtPesquisa.Location = New System.Drawing.Point(420, 44)
        Me.txtPesquisa.Name = "txtPesquisa"
        Me.txtPesquisa.Size = New System.Drawing.Size(340, 20)
        Me.txtPesquisa.TabIndex = 1
        '
        'btnPesquisa
        '
        Me.btnPesquisa.Image = CType(resources.GetObject("btnPesquisa.Image"), System.Drawing.Image)
        Me.btnPesquisa.Location = New System.Drawing.Point(766, 43)
        Me.btnPesquisa.Name = "btnPesquisa"
        Me.btnPesquisa.Size = New System.Drawing.Size(22, 22)
        Me.btnPesquisa.TabIndex = 2
        Me.btnPesquisa.UseVisualStyleBackColor = True
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.Location = New System.Drawing.Point(1199, 12)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExportarExcel.TabIndex = 34
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'btnNovo
        '
        Me.btnNovo.Image = CType(resources.GetObject("btnNovo.Image"), System.Drawing.Image)
        Me.btnNovo.Location = New System.Drawing.Point(12, 13)
        Me.btnNovo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(150, 49)
        Me.btnNovo.TabIndex = 35
        Me.btnNovo.Text = "Novo"
        Me.btnNovo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNovo.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "attach.png")
        Me.ImageList1.Images.SetKeyName(1, "page.png")
        '
        'txtAno
        '
        Me.txtAno.Location = New System.Drawing.Point(204, 44)
        Me.txtAno.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAno.Name = "txtAno"
        Me.txtAno.Size = New System.Drawing.Size(72, 20)
        Me.txtAno.TabIndex = 36
        Me.txtAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(168, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 16)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Ano:"
        '
        'frmPlanejamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1241, 734)
        Me.Controls.Add(Me.txtAno)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.btnPesquisa)
        Me.Controls.Add(Me.txtPesquisa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gbxCadastrados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmPlanejamento"
        Me.Text = "Planejamento"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.gbxCadastrados.ResumeLayout(False)
        CType(Me.dtgPlanejamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxCadastrados As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtPesquisa As TextBox
    Friend WithEvents btnPesquisa As Button
    Friend WithEvents dtgPlanejamento As DataGridView
    Friend WithEvents btnExportarExcel As Button
    Friend WithEvents btnNovo As Button
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents id As DataGridViewTextBoxColumn
    Friend WithEvents editar As DataGridViewImageColumn
    Friend WithEvents visualizar As DataGridViewImageColumn
    Friend WithEvents licenciada As DataGridViewTextBoxColumn
    Friend WithEvents ano As DataGridViewTextBoxColumn
    Friend WithEvents licensed_id As DataGridViewTextBoxColumn
    Friend WithEvents txtAno As TextBox
    Friend WithEvents Label9 As Label
End Class
