<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmConsultaComissoes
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsultaComissoes))
        Me.cbxComissionados = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.cComissionado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.licenciado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ano = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFaturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDevolucao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRoyalties = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cComissoes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFixo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cObsComissao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnAdicionarManual = New System.Windows.Forms.Button()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnRecalcularComissoes = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbxComissionados
        '
        Me.cbxComissionados.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxComissionados.FormattingEnabled = True
        Me.cbxComissionados.Location = New System.Drawing.Point(109, 13)
        Me.cbxComissionados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxComissionados.Name = "cbxComissionados"
        Me.cbxComissionados.Size = New System.Drawing.Size(461, 24)
        Me.cbxComissionados.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Comissionado:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dtgDados)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 130)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(970, 616)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Comissões:"
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cComissionado, Me.licenciado, Me.ano, Me.mes, Me.cFaturado, Me.cDevolucao, Me.cRoyalties, Me.cComissoes, Me.cFixo, Me.cNota, Me.cTipo, Me.cObsComissao})
        Me.dtgDados.Location = New System.Drawing.Point(7, 25)
        Me.dtgDados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(957, 584)
        Me.dtgDados.TabIndex = 0
        '
        'cComissionado
        '
        Me.cComissionado.HeaderText = "Comissionado"
        Me.cComissionado.Name = "cComissionado"
        Me.cComissionado.ReadOnly = True
        Me.cComissionado.Width = 300
        '
        'licenciado
        '
        Me.licenciado.HeaderText = "Licenciado"
        Me.licenciado.Name = "licenciado"
        Me.licenciado.ReadOnly = True
        Me.licenciado.Width = 400
        '
        'ano
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ano.DefaultCellStyle = DataGridViewCellStyle1
        Me.ano.HeaderText = "Ano"
        Me.ano.Name = "ano"
        Me.ano.ReadOnly = True
        Me.ano.Width = 40
        '
        'mes
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.mes.DefaultCellStyle = DataGridViewCellStyle2
        Me.mes.HeaderText = "Mês"
        Me.mes.Name = "mes"
        Me.mes.ReadOnly = True
        '
        'cFaturado
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        Me.cFaturado.DefaultCellStyle = DataGridViewCellStyle3
        Me.cFaturado.HeaderText = "Faturado"
        Me.cFaturado.Name = "cFaturado"
        Me.cFaturado.ReadOnly = True
        '
        'cDevolucao
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        Me.cDevolucao.DefaultCellStyle = DataGridViewCellStyle4
        Me.cDevolucao.HeaderText = "Devolução"
        Me.cDevolucao.Name = "cDevolucao"
        Me.cDevolucao.ReadOnly = True
        '
        'cRoyalties
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "n2"
        Me.cRoyalties.DefaultCellStyle = DataGridViewCellStyle5
        Me.cRoyalties.HeaderText = "Royalties"
        Me.cRoyalties.Name = "cRoyalties"
        Me.cRoyalties.ReadOnly = True
        '
        'cComissoes
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        Me.cComissoes.DefaultCellStyle = DataGridViewCellStyle6
        Me.cComissoes.HeaderText = "Comissões"
        Me.cComissoes.Name = "cComissoes"
        Me.cComissoes.ReadOnly = True
        '
        'cFixo
        '
        Me.cFixo.HeaderText = "Valor Fixo"
        Me.cFixo.Name = "cFixo"
        Me.cFixo.ReadOnly = True
        '
        'cNota
        '
        Me.cNota.HeaderText = "Nota"
        Me.cNota.Name = "cNota"
        Me.cNota.ReadOnly = True
        '
        'cTipo
        '
        Me.cTipo.HeaderText = "Tipo"
        Me.cTipo.Name = "cTipo"
        Me.cTipo.ReadOnly = True
        '
        'cObsComissao
        '
        Me.cObsComissao.HeaderText = "Observação"
        Me.cObsComissao.Name = "cObsComissao"
        Me.cObsComissao.ReadOnly = True
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportarExcel.Image = My.Resources.Resources.microsoft_excel1
        Me.btnExportarExcel.Location = New System.Drawing.Point(822, 96)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(23, 27)
        Me.btnExportarExcel.TabIndex = 27
        Me.btnExportarExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsultar.Image = My.Resources.Resources.search
        Me.btnConsultar.Location = New System.Drawing.Point(851, 65)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(130, 58)
        Me.btnConsultar.TabIndex = 26
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'btnAdicionarManual
        '
        Me.btnAdicionarManual.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdicionarManual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdicionarManual.Image = CType(resources.GetObject("btnAdicionarManual.Image"), System.Drawing.Image)
        Me.btnAdicionarManual.Location = New System.Drawing.Point(851, 16)
        Me.btnAdicionarManual.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.btnAdicionarManual.Name = "btnAdicionarManual"
        Me.btnAdicionarManual.Size = New System.Drawing.Size(130, 37)
        Me.btnAdicionarManual.TabIndex = 28
        Me.btnAdicionarManual.Text = "Incluir Manual"
        Me.btnAdicionarManual.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdicionarManual.UseVisualStyleBackColor = True
        '
        'dtpFinal
        '
        Me.dtpFinal.CustomFormat = "dd/MM/yyyy"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(109, 103)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(139, 20)
        Me.dtpFinal.TabIndex = 35
        '
        'dtpInicial
        '
        Me.dtpInicial.CustomFormat = "dd/MM/yyyy"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(109, 76)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(139, 20)
        Me.dtpInicial.TabIndex = 33
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 16)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Data Final:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Data Inicial:"
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxLicenciado.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(109, 45)
        Me.cbxLicenciado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(461, 24)
        Me.cbxLicenciado.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Licenciado:"
        '
        'btnRecalcularComissoes
        '
        Me.btnRecalcularComissoes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRecalcularComissoes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRecalcularComissoes.Image = CType(resources.GetObject("btnRecalcularComissoes.Image"), System.Drawing.Image)
        Me.btnRecalcularComissoes.Location = New System.Drawing.Point(720, 16)
        Me.btnRecalcularComissoes.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.btnRecalcularComissoes.Name = "btnRecalcularComissoes"
        Me.btnRecalcularComissoes.Size = New System.Drawing.Size(125, 37)
        Me.btnRecalcularComissoes.TabIndex = 36
        Me.btnRecalcularComissoes.Text = "Recalcular Comis."
        Me.btnRecalcularComissoes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRecalcularComissoes.UseVisualStyleBackColor = True
        '
        'frmConsultaComissoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(993, 759)
        Me.Controls.Add(Me.btnRecalcularComissoes)
        Me.Controls.Add(Me.dtpFinal)
        Me.Controls.Add(Me.dtpInicial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnAdicionarManual)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cbxComissionados)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmConsultaComissoes"
        Me.Text = "Consulta Comissões"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxComissionados As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents btnExportarExcel As System.Windows.Forms.Button
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents btnAdicionarManual As System.Windows.Forms.Button
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cComissionado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents licenciado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ano As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFaturado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDevolucao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cRoyalties As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cComissoes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFixo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cObsComissao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnRecalcularComissoes As System.Windows.Forms.Button
End Class
