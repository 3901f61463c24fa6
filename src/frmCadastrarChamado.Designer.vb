<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarChamado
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarChamado))
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.txtTempoRealizado = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTempoCobrado = New System.Windows.Forms.TextBox()
        Me.lblServico = New System.Windows.Forms.Label()
        Me.dtpPrevisao = New System.Windows.Forms.DateTimePicker()
        Me.lblPrevisao = New System.Windows.Forms.Label()
        Me.cbxTipo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cbxGrupo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAssunto = New System.Windows.Forms.TextBox()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbxInteracoes = New System.Windows.Forms.GroupBox()
        Me.dtgInteracao = New System.Windows.Forms.DataGridView()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.servico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anexo = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnEncerrado = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.gbxDados.SuspendLayout()
        Me.gbxInteracoes.SuspendLayout()
        CType(Me.dtgInteracao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(1001, 418)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 40)
        Me.btnSalvar.TabIndex = 2
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'gbxDados
        '
        Me.gbxDados.Controls.Add(Me.txtTempoRealizado)
        Me.gbxDados.Controls.Add(Me.Label4)
        Me.gbxDados.Controls.Add(Me.txtTempoCobrado)
        Me.gbxDados.Controls.Add(Me.lblServico)
        Me.gbxDados.Controls.Add(Me.dtpPrevisao)
        Me.gbxDados.Controls.Add(Me.lblPrevisao)
        Me.gbxDados.Controls.Add(Me.cbxTipo)
        Me.gbxDados.Controls.Add(Me.Label3)
        Me.gbxDados.Controls.Add(Me.Button1)
        Me.gbxDados.Controls.Add(Me.cbxGrupo)
        Me.gbxDados.Controls.Add(Me.Label2)
        Me.gbxDados.Controls.Add(Me.txtAssunto)
        Me.gbxDados.Controls.Add(Me.lblId)
        Me.gbxDados.Controls.Add(Me.Label5)
        Me.gbxDados.Controls.Add(Me.Label1)
        Me.gbxDados.Location = New System.Drawing.Point(12, 12)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(421, 400)
        Me.gbxDados.TabIndex = 0
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Incluir Interação"
        '
        'txtTempoRealizado
        '
        Me.txtTempoRealizado.Location = New System.Drawing.Point(120, 337)
        Me.txtTempoRealizado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTempoRealizado.Name = "txtTempoRealizado"
        Me.txtTempoRealizado.Size = New System.Drawing.Size(76, 20)
        Me.txtTempoRealizado.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 340)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Tempo Realizado (m):"
        '
        'txtTempoCobrado
        '
        Me.txtTempoCobrado.Location = New System.Drawing.Point(120, 365)
        Me.txtTempoCobrado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTempoCobrado.Name = "txtTempoCobrado"
        Me.txtTempoCobrado.Size = New System.Drawing.Size(76, 20)
        Me.txtTempoCobrado.TabIndex = 16
        '
        'lblServico
        '
        Me.lblServico.AutoSize = True
        Me.lblServico.Location = New System.Drawing.Point(9, 368)
        Me.lblServico.Name = "lblServico"
        Me.lblServico.Size = New System.Drawing.Size(107, 16)
        Me.lblServico.TabIndex = 11
        Me.lblServico.Text = "Tempo Cobrado (m):"
        '
        'dtpPrevisao
        '
        Me.dtpPrevisao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpPrevisao.Location = New System.Drawing.Point(120, 278)
        Me.dtpPrevisao.Name = "dtpPrevisao"
        Me.dtpPrevisao.ShowCheckBox = True
        Me.dtpPrevisao.Size = New System.Drawing.Size(117, 20)
        Me.dtpPrevisao.TabIndex = 9
        '
        'lblPrevisao
        '
        Me.lblPrevisao.AutoSize = True
        Me.lblPrevisao.Location = New System.Drawing.Point(9, 280)
        Me.lblPrevisao.Name = "lblPrevisao"
        Me.lblPrevisao.Size = New System.Drawing.Size(54, 16)
        Me.lblPrevisao.TabIndex = 8
        Me.lblPrevisao.Text = "Previsão:"
        '
        'cbxTipo
        '
        Me.cbxTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipo.FormattingEnabled = True
        Me.cbxTipo.Location = New System.Drawing.Point(120, 81)
        Me.cbxTipo.Name = "cbxTipo"
        Me.cbxTipo.Size = New System.Drawing.Size(189, 24)
        Me.cbxTipo.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Tipo:"
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(292, 225)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(123, 28)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Anexar Arquivo"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cbxGrupo
        '
        Me.cbxGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxGrupo.FormattingEnabled = True
        Me.cbxGrupo.Location = New System.Drawing.Point(120, 51)
        Me.cbxGrupo.Name = "cbxGrupo"
        Me.cbxGrupo.Size = New System.Drawing.Size(189, 24)
        Me.cbxGrupo.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Descrição:"
        '
        'txtAssunto
        '
        Me.txtAssunto.Location = New System.Drawing.Point(120, 110)
        Me.txtAssunto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAssunto.Multiline = True
        Me.txtAssunto.Name = "txtAssunto"
        Me.txtAssunto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAssunto.Size = New System.Drawing.Size(295, 108)
        Me.txtAssunto.TabIndex = 7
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
        Me.Label5.Size = New System.Drawing.Size(50, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Número:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Grupo:"
        '
        'gbxInteracoes
        '
        Me.gbxInteracoes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxInteracoes.Controls.Add(Me.dtgInteracao)
        Me.gbxInteracoes.Location = New System.Drawing.Point(439, 12)
        Me.gbxInteracoes.Name = "gbxInteracoes"
        Me.gbxInteracoes.Size = New System.Drawing.Size(712, 400)
        Me.gbxInteracoes.TabIndex = 1
        Me.gbxInteracoes.TabStop = False
        Me.gbxInteracoes.Text = "Interações"
        '
        'dtgInteracao
        '
        Me.dtgInteracao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgInteracao.BackgroundColor = System.Drawing.Color.White
        Me.dtgInteracao.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgInteracao.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.data, Me.usuario, Me.descricao, Me.servico, Me.anexo})
        Me.dtgInteracao.Location = New System.Drawing.Point(7, 20)
        Me.dtgInteracao.Name = "dtgInteracao"
        Me.dtgInteracao.RowHeadersVisible = False
        Me.dtgInteracao.Size = New System.Drawing.Size(699, 374)
        Me.dtgInteracao.TabIndex = 0
        '
        'data
        '
        Me.data.HeaderText = "Data"
        Me.data.Name = "data"
        Me.data.ReadOnly = True
        Me.data.Width = 120
        '
        'usuario
        '
        Me.usuario.HeaderText = "Usuário"
        Me.usuario.Name = "usuario"
        Me.usuario.ReadOnly = True
        '
        'descricao
        '
        Me.descricao.HeaderText = "Descrição"
        Me.descricao.Name = "descricao"
        Me.descricao.Width = 400
        '
        'servico
        '
        Me.servico.HeaderText = "Serviço"
        Me.servico.Name = "servico"
        Me.servico.ReadOnly = True
        Me.servico.Width = 50
        '
        'anexo
        '
        Me.anexo.HeaderText = ""
        Me.anexo.Name = "anexo"
        Me.anexo.ReadOnly = True
        Me.anexo.Width = 25
        '
        'btnEncerrado
        '
        Me.btnEncerrado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEncerrado.Image = CType(resources.GetObject("btnEncerrado.Image"), System.Drawing.Image)
        Me.btnEncerrado.Location = New System.Drawing.Point(439, 418)
        Me.btnEncerrado.Name = "btnEncerrado"
        Me.btnEncerrado.Size = New System.Drawing.Size(150, 40)
        Me.btnEncerrado.TabIndex = 3
        Me.btnEncerrado.Text = "Encerrar Chamado"
        Me.btnEncerrado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEncerrado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEncerrado.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "attach.png")
        Me.ImageList1.Images.SetKeyName(1, "page.png")
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.BackColor = System.Drawing.Color.White
        Me.btnExportarExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.Location = New System.Drawing.Point(971, 418)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExportarExcel.TabIndex = 20
        Me.btnExportarExcel.UseVisualStyleBackColor = False
        '
        'frmCadastrarChamado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1163, 470)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.btnEncerrado)
        Me.Controls.Add(Me.gbxInteracoes)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.gbxDados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarChamado"
        Me.Text = "Cadastrar Chamados"
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.gbxInteracoes.ResumeLayout(False)
        CType(Me.dtgInteracao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents gbxDados As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAssunto As System.Windows.Forms.TextBox
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbxInteracoes As System.Windows.Forms.GroupBox
    Friend WithEvents dtgInteracao As System.Windows.Forms.DataGridView
    Friend WithEvents cbxGrupo As System.Windows.Forms.ComboBox
    Friend WithEvents btnEncerrado As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cbxTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpPrevisao As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPrevisao As System.Windows.Forms.Label
    Friend WithEvents lblServico As System.Windows.Forms.Label
    Friend WithEvents data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents servico As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anexo As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents txtTempoCobrado As System.Windows.Forms.TextBox
    Friend WithEvents txtTempoRealizado As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnExportarExcel As System.Windows.Forms.Button
End Class
