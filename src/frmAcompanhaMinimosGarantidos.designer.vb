<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAcompanhaMinimosGarantidos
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtAno = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.cDataInicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDataFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cValorFaturado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRoyaltiesMinimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFaturamentoRealizado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRoyaltiesRealizado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxDados.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtAno
        '
        Me.txtAno.Location = New System.Drawing.Point(115, 48)
        Me.txtAno.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAno.Name = "txtAno"
        Me.txtAno.Size = New System.Drawing.Size(72, 20)
        Me.txtAno.TabIndex = 3
        Me.txtAno.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(14, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 16)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Ano:"
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(115, 13)
        Me.cbxLicenciado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(461, 24)
        Me.cbxLicenciado.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Licenciado:"
        '
        'gbxDados
        '
        Me.gbxDados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbxDados.Controls.Add(Me.dtgDados)
        Me.gbxDados.Location = New System.Drawing.Point(12, 75)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(899, 472)
        Me.gbxDados.TabIndex = 6
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Resultados:"
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsultar.Image = My.Resources.Resources.search
        Me.btnConsultar.Location = New System.Drawing.Point(781, 17)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(130, 58)
        Me.btnConsultar.TabIndex = 4
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportarExcel.Image = My.Resources.Resources.microsoft_excel1
        Me.btnExportarExcel.Location = New System.Drawing.Point(752, 48)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(23, 27)
        Me.btnExportarExcel.TabIndex = 5
        Me.btnExportarExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cDataInicio, Me.cDataFinal, Me.cValorFaturado, Me.cRoyaltiesMinimo, Me.cFaturamentoRealizado, Me.cRoyaltiesRealizado})
        Me.dtgDados.Location = New System.Drawing.Point(6, 19)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(887, 447)
        Me.dtgDados.TabIndex = 0
        '
        'cDataInicio
        '
        Me.cDataInicio.HeaderText = "Data Inicial"
        Me.cDataInicio.Name = "cDataInicio"
        Me.cDataInicio.ReadOnly = True
        '
        'cDataFinal
        '
        Me.cDataFinal.HeaderText = "Data Final"
        Me.cDataFinal.Name = "cDataFinal"
        Me.cDataFinal.ReadOnly = True
        '
        'cValorFaturado
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "c2"
        Me.cValorFaturado.DefaultCellStyle = DataGridViewCellStyle1
        Me.cValorFaturado.HeaderText = "Faturado Mínimo"
        Me.cValorFaturado.Name = "cValorFaturado"
        Me.cValorFaturado.ReadOnly = True
        '
        'cRoyaltiesMinimo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "c2"
        Me.cRoyaltiesMinimo.DefaultCellStyle = DataGridViewCellStyle2
        Me.cRoyaltiesMinimo.HeaderText = "Royalties Mínimo"
        Me.cRoyaltiesMinimo.Name = "cRoyaltiesMinimo"
        Me.cRoyaltiesMinimo.ReadOnly = True
        '
        'cFaturamentoRealizado
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "c2"
        Me.cFaturamentoRealizado.DefaultCellStyle = DataGridViewCellStyle3
        Me.cFaturamentoRealizado.HeaderText = "Faturamento Realizado"
        Me.cFaturamentoRealizado.Name = "cFaturamentoRealizado"
        Me.cFaturamentoRealizado.ReadOnly = True
        '
        'cRoyaltiesRealizado
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "c2"
        Me.cRoyaltiesRealizado.DefaultCellStyle = DataGridViewCellStyle4
        Me.cRoyaltiesRealizado.HeaderText = "Royalties Realizado"
        Me.cRoyaltiesRealizado.Name = "cRoyaltiesRealizado"
        Me.cRoyaltiesRealizado.ReadOnly = True
        '
        'frmAcompanhaMinimosGarantidos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(923, 559)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.gbxDados)
        Me.Controls.Add(Me.txtAno)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmAcompanhaMinimosGarantidos"
        Me.Text = "Acompanha Mínimo Garantido"
        Me.gbxDados.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtAno As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cbxLicenciado As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents gbxDados As GroupBox
    Friend WithEvents btnConsultar As Button
    Friend WithEvents btnExportarExcel As Button
    Friend WithEvents dtgDados As DataGridView
    Friend WithEvents cDataInicio As DataGridViewTextBoxColumn
    Friend WithEvents cDataFinal As DataGridViewTextBoxColumn
    Friend WithEvents cValorFaturado As DataGridViewTextBoxColumn
    Friend WithEvents cRoyaltiesMinimo As DataGridViewTextBoxColumn
    Friend WithEvents cFaturamentoRealizado As DataGridViewTextBoxColumn
    Friend WithEvents cRoyaltiesRealizado As DataGridViewTextBoxColumn
End Class
