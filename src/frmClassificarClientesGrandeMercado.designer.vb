<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClassificarClientesGrandeMercado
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClassificarClientesGrandeMercado))
        Me.gbxClassificar = New System.Windows.Forms.GroupBox()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.cCnpj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRazaoSocial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFantasia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cClassificacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cBairro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEstado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDataEmissao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cBloqueio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxEstado = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbxClassificacao = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.cbxBloqueado = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnConsultaLote = New System.Windows.Forms.Button()
        Me.gbxClassificar.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxClassificar
        '
        Me.gbxClassificar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxClassificar.Controls.Add(Me.dtgDados)
        Me.gbxClassificar.Location = New System.Drawing.Point(12, 83)
        Me.gbxClassificar.Name = "gbxClassificar"
        Me.gbxClassificar.Size = New System.Drawing.Size(956, 521)
        Me.gbxClassificar.TabIndex = 0
        Me.gbxClassificar.TabStop = False
        Me.gbxClassificar.Text = "Clientes a Classificar:"
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cCnpj, Me.cRazaoSocial, Me.cFantasia, Me.cCidade, Me.cClassificacao, Me.cBairro, Me.cEstado, Me.cDataEmissao, Me.cBloqueio})
        Me.dtgDados.Location = New System.Drawing.Point(6, 19)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(944, 496)
        Me.dtgDados.TabIndex = 0
        '
        'cCnpj
        '
        Me.cCnpj.HeaderText = "Cnoj"
        Me.cCnpj.Name = "cCnpj"
        '
        'cRazaoSocial
        '
        Me.cRazaoSocial.HeaderText = "Razão Social"
        Me.cRazaoSocial.Name = "cRazaoSocial"
        Me.cRazaoSocial.ReadOnly = True
        '
        'cFantasia
        '
        Me.cFantasia.HeaderText = "Fantasia"
        Me.cFantasia.Name = "cFantasia"
        Me.cFantasia.ReadOnly = True
        '
        'cCidade
        '
        Me.cCidade.HeaderText = "Cidade"
        Me.cCidade.Name = "cCidade"
        Me.cCidade.ReadOnly = True
        '
        'cClassificacao
        '
        Me.cClassificacao.HeaderText = "Classificação"
        Me.cClassificacao.Name = "cClassificacao"
        Me.cClassificacao.ReadOnly = True
        '
        'cBairro
        '
        Me.cBairro.HeaderText = "Bairro"
        Me.cBairro.Name = "cBairro"
        Me.cBairro.ReadOnly = True
        '
        'cEstado
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cEstado.DefaultCellStyle = DataGridViewCellStyle5
        Me.cEstado.HeaderText = "Estado"
        Me.cEstado.Name = "cEstado"
        Me.cEstado.ReadOnly = True
        '
        'cDataEmissao
        '
        DataGridViewCellStyle6.Format = "dd/MM/yyyy"
        Me.cDataEmissao.DefaultCellStyle = DataGridViewCellStyle6
        Me.cDataEmissao.HeaderText = "Data"
        Me.cDataEmissao.Name = "cDataEmissao"
        Me.cDataEmissao.ReadOnly = True
        '
        'cBloqueio
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cBloqueio.DefaultCellStyle = DataGridViewCellStyle7
        Me.cBloqueio.HeaderText = "Bloqueio"
        Me.cBloqueio.Name = "cBloqueio"
        Me.cBloqueio.ReadOnly = True
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportarExcel.Image = My.Resources.Resources.microsoft_excel1
        Me.btnExportarExcel.Location = New System.Drawing.Point(851, 59)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(23, 27)
        Me.btnExportarExcel.TabIndex = 20
        Me.btnExportarExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'dtpFinal
        '
        Me.dtpFinal.CustomFormat = "dd/MM/yyyy"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(362, 12)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(87, 20)
        Me.dtpFinal.TabIndex = 24
        '
        'dtpInicial
        '
        Me.dtpInicial.CustomFormat = "dd/MM/yyyy"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(119, 12)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(87, 20)
        Me.dtpInicial.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(263, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 16)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Data Final:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 16)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Data Inicial:"
        '
        'cbxEstado
        '
        Me.cbxEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxEstado.FormattingEnabled = True
        Me.cbxEstado.Location = New System.Drawing.Point(119, 38)
        Me.cbxEstado.Name = "cbxEstado"
        Me.cbxEstado.Size = New System.Drawing.Size(52, 24)
        Me.cbxEstado.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(20, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 16)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Estado:"
        '
        'cbxClassificacao
        '
        Me.cbxClassificacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxClassificacao.FormattingEnabled = True
        Me.cbxClassificacao.Location = New System.Drawing.Point(362, 38)
        Me.cbxClassificacao.Name = "cbxClassificacao"
        Me.cbxClassificacao.Size = New System.Drawing.Size(220, 24)
        Me.cbxClassificacao.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(263, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 16)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Classificação:"
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackColor = System.Drawing.Color.White
        Me.btnConsultar.Image = CType(resources.GetObject("btnConsultar.Image"), System.Drawing.Image)
        Me.btnConsultar.Location = New System.Drawing.Point(880, 50)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(88, 36)
        Me.btnConsultar.TabIndex = 29
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = False
        '
        'cbxBloqueado
        '
        Me.cbxBloqueado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxBloqueado.FormattingEnabled = True
        Me.cbxBloqueado.Location = New System.Drawing.Point(685, 38)
        Me.cbxBloqueado.Name = "cbxBloqueado"
        Me.cbxBloqueado.Size = New System.Drawing.Size(109, 24)
        Me.cbxBloqueado.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(606, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 16)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Bloqueado:"
        '
        'btnConsultaLote
        '
        Me.btnConsultaLote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultaLote.BackColor = System.Drawing.Color.White
        Me.btnConsultaLote.Location = New System.Drawing.Point(880, 3)
        Me.btnConsultaLote.Name = "btnConsultaLote"
        Me.btnConsultaLote.Size = New System.Drawing.Size(88, 44)
        Me.btnConsultaLote.TabIndex = 37
        Me.btnConsultaLote.Text = "Consulta RF Lote"
        Me.btnConsultaLote.UseVisualStyleBackColor = False
        '
        'frmClassificarClientesGrandeMercado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(980, 616)
        Me.Controls.Add(Me.btnConsultaLote)
        Me.Controls.Add(Me.cbxBloqueado)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.cbxClassificacao)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbxEstado)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.dtpFinal)
        Me.Controls.Add(Me.dtpInicial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.gbxClassificar)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmClassificarClientesGrandeMercado"
        Me.Text = "Classificar Clientes Atlas Proteção"
        Me.gbxClassificar.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxClassificar As System.Windows.Forms.GroupBox
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents btnExportarExcel As System.Windows.Forms.Button
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxEstado As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cbxClassificacao As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents cCnpj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cRazaoSocial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFantasia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCidade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cClassificacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cBairro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEstado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDataEmissao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cBloqueio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cbxBloqueado As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnConsultaLote As System.Windows.Forms.Button
End Class
