<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaxaDeAdesao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTaxaDeAdesao))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.gbxCadastrados = New System.Windows.Forms.GroupBox()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.cRemover = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cLicenciado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDataInicial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDataFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cValorTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cParcelas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cValorParcela = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cObservacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxCadastrados.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnNovo
        '
        Me.btnNovo.Image = CType(resources.GetObject("btnNovo.Image"), System.Drawing.Image)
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
        Me.gbxCadastrados.Size = New System.Drawing.Size(1211, 676)
        Me.gbxCadastrados.TabIndex = 3
        Me.gbxCadastrados.TabStop = False
        Me.gbxCadastrados.Text = "Cadastrados:"
        '
        'dtgDados
        '
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cRemover, Me.cLicenciado, Me.cDataInicial, Me.cDataFinal, Me.cValorTotal, Me.cParcelas, Me.cValorParcela, Me.cNota, Me.cObservacao})
        Me.dtgDados.Location = New System.Drawing.Point(7, 25)
        Me.dtgDados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.RowHeadersWidth = 10
        Me.dtgDados.Size = New System.Drawing.Size(1198, 644)
        Me.dtgDados.TabIndex = 0
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.Location = New System.Drawing.Point(1199, 43)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExportarExcel.TabIndex = 34
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'cRemover
        '
        Me.cRemover.HeaderText = ""
        Me.cRemover.Image = My.Resources.Resources.erase16
        Me.cRemover.Name = "cRemover"
        Me.cRemover.ReadOnly = True
        Me.cRemover.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'cLicenciado
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Lavender
        Me.cLicenciado.DefaultCellStyle = DataGridViewCellStyle1
        Me.cLicenciado.HeaderText = "Licenciado"
        Me.cLicenciado.Name = "cLicenciado"
        Me.cLicenciado.ReadOnly = True
        '
        'cDataInicial
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "dd/MM/yyyy"
        Me.cDataInicial.DefaultCellStyle = DataGridViewCellStyle2
        Me.cDataInicial.HeaderText = "Data Inicial"
        Me.cDataInicial.Name = "cDataInicial"
        Me.cDataInicial.ReadOnly = True
        '
        'cDataFinal
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.cDataFinal.DefaultCellStyle = DataGridViewCellStyle3
        Me.cDataFinal.HeaderText = "Data Final"
        Me.cDataFinal.Name = "cDataFinal"
        Me.cDataFinal.ReadOnly = True
        '
        'cValorTotal
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle4.Format = "n2"
        Me.cValorTotal.DefaultCellStyle = DataGridViewCellStyle4
        Me.cValorTotal.HeaderText = "Valor Total"
        Me.cValorTotal.Name = "cValorTotal"
        Me.cValorTotal.ReadOnly = True
        '
        'cParcelas
        '
        Me.cParcelas.HeaderText = "Parcelas"
        Me.cParcelas.Name = "cParcelas"
        Me.cParcelas.ReadOnly = True
        '
        'cValorParcela
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle5.Format = "n2"
        Me.cValorParcela.DefaultCellStyle = DataGridViewCellStyle5
        Me.cValorParcela.HeaderText = "Valor Parcela"
        Me.cValorParcela.Name = "cValorParcela"
        Me.cValorParcela.ReadOnly = True
        '
        'cNota
        '
        Me.cNota.HeaderText = "Nota Fiscal"
        Me.cNota.Name = "cNota"
        Me.cNota.ReadOnly = True
        '
        'cObservacao
        '
        Me.cObservacao.HeaderText = "Observação"
        Me.cObservacao.Name = "cObservacao"
        Me.cObservacao.ReadOnly = True
        '
        'frmTaxaDeAdesao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1241, 758)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.gbxCadastrados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmTaxaDeAdesao"
        Me.Text = "Taxa de Adesão"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.gbxCadastrados.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents gbxCadastrados As System.Windows.Forms.GroupBox
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents btnExportarExcel As System.Windows.Forms.Button
    Friend WithEvents cRemover As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cLicenciado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDataInicial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDataFinal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cValorTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cParcelas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cValorParcela As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cObservacao As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
