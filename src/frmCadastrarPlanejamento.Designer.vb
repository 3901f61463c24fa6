<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarPlanejamento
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarPlanejamento))
        Me.gbxPlanejamento = New System.Windows.Forms.GroupBox()
        Me.dtgPlanejamento = New System.Windows.Forms.DataGridView()
        Me.janeiro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fevereiro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.marco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.abril = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.junho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.julho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.agosto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.setembro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.outubro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.novembro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dezembro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.lbLicenciado = New System.Windows.Forms.Label()
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.cbxAno = New System.Windows.Forms.ComboBox()
        Me.txtplanejamentoID = New System.Windows.Forms.TextBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.gbxPlanejamento.SuspendLayout()
        CType(Me.dtgPlanejamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxDados.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxPlanejamento
        '
        Me.gbxPlanejamento.Controls.Add(Me.dtgPlanejamento)
        Me.gbxPlanejamento.Location = New System.Drawing.Point(12, 111)
        Me.gbxPlanejamento.Name = "gbxPlanejamento"
        Me.gbxPlanejamento.Size = New System.Drawing.Size(1213, 112)
        Me.gbxPlanejamento.TabIndex = 20
        Me.gbxPlanejamento.TabStop = False
        Me.gbxPlanejamento.Text = "Planejamento"
        '
        'dtgPlanejamento
        '
        Me.dtgPlanejamento.AllowUserToAddRows = False
        Me.dtgPlanejamento.AllowUserToDeleteRows = False
        Me.dtgPlanejamento.AllowUserToResizeColumns = False
        Me.dtgPlanejamento.AllowUserToResizeRows = False
        Me.dtgPlanejamento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgPlanejamento.BackgroundColor = System.Drawing.Color.White
        Me.dtgPlanejamento.CausesValidation = False
        Me.dtgPlanejamento.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dtgPlanejamento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dtgPlanejamento.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.janeiro, Me.fevereiro, Me.marco, Me.abril, Me.maio, Me.junho, Me.julho, Me.agosto, Me.setembro, Me.outubro, Me.novembro, Me.dezembro, Me.total})
        Me.dtgPlanejamento.Location = New System.Drawing.Point(7, 19)
        Me.dtgPlanejamento.MultiSelect = False
        Me.dtgPlanejamento.Name = "dtgPlanejamento"
        Me.dtgPlanejamento.RowHeadersVisible = False
        Me.dtgPlanejamento.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dtgPlanejamento.Size = New System.Drawing.Size(1200, 86)
        Me.dtgPlanejamento.StandardTab = True
        Me.dtgPlanejamento.TabIndex = 0
        '
        'janeiro
        '
        DataGridViewCellStyle1.Format = "C2"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.janeiro.DefaultCellStyle = DataGridViewCellStyle1
        Me.janeiro.HeaderText = "Janeiro"
        Me.janeiro.Name = "janeiro"
        Me.janeiro.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'fevereiro
        '
        DataGridViewCellStyle2.Format = "C2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.fevereiro.DefaultCellStyle = DataGridViewCellStyle2
        Me.fevereiro.HeaderText = "Fevereiro"
        Me.fevereiro.Name = "fevereiro"
        '
        'marco
        '
        DataGridViewCellStyle3.Format = "C2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.marco.DefaultCellStyle = DataGridViewCellStyle3
        Me.marco.HeaderText = "Março"
        Me.marco.Name = "marco"
        '
        'abril
        '
        DataGridViewCellStyle4.Format = "C2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.abril.DefaultCellStyle = DataGridViewCellStyle4
        Me.abril.HeaderText = "Abril"
        Me.abril.Name = "abril"
        '
        'maio
        '
        DataGridViewCellStyle5.Format = "C2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.maio.DefaultCellStyle = DataGridViewCellStyle5
        Me.maio.HeaderText = "Maio"
        Me.maio.Name = "maio"
        Me.maio.Width = 90
        '
        'junho
        '
        DataGridViewCellStyle6.Format = "C2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.junho.DefaultCellStyle = DataGridViewCellStyle6
        Me.junho.HeaderText = "Junho"
        Me.junho.Name = "junho"
        '
        'julho
        '
        DataGridViewCellStyle7.Format = "C2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.julho.DefaultCellStyle = DataGridViewCellStyle7
        Me.julho.HeaderText = "julho"
        Me.julho.Name = "julho"
        '
        'agosto
        '
        DataGridViewCellStyle8.Format = "C2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.agosto.DefaultCellStyle = DataGridViewCellStyle8
        Me.agosto.HeaderText = "Agosto"
        Me.agosto.Name = "agosto"
        '
        'setembro
        '
        DataGridViewCellStyle9.Format = "C2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.setembro.DefaultCellStyle = DataGridViewCellStyle9
        Me.setembro.HeaderText = "Setembro"
        Me.setembro.Name = "setembro"
        '
        'outubro
        '
        DataGridViewCellStyle10.Format = "C2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.outubro.DefaultCellStyle = DataGridViewCellStyle10
        Me.outubro.HeaderText = "Outubro"
        Me.outubro.Name = "outubro"
        '
        'novembro
        '
        DataGridViewCellStyle11.Format = "C2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.novembro.DefaultCellStyle = DataGridViewCellStyle11
        Me.novembro.HeaderText = "Novembro"
        Me.novembro.Name = "novembro"
        '
        'dezembro
        '
        DataGridViewCellStyle12.Format = "C2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.dezembro.DefaultCellStyle = DataGridViewCellStyle12
        Me.dezembro.HeaderText = "Dezembro"
        Me.dezembro.Name = "dezembro"
        '
        'total
        '
        DataGridViewCellStyle13.Format = "C2"
        Me.total.DefaultCellStyle = DataGridViewCellStyle13
        Me.total.HeaderText = "Total"
        Me.total.Name = "total"
        Me.total.ReadOnly = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 16)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Ano:"
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(87, 19)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(320, 24)
        Me.cbxLicenciado.TabIndex = 18
        '
        'lbLicenciado
        '
        Me.lbLicenciado.AutoSize = True
        Me.lbLicenciado.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLicenciado.Location = New System.Drawing.Point(11, 25)
        Me.lbLicenciado.Name = "lbLicenciado"
        Me.lbLicenciado.Size = New System.Drawing.Size(55, 16)
        Me.lbLicenciado.TabIndex = 19
        Me.lbLicenciado.Text = "Licenças:"
        '
        'gbxDados
        '
        Me.gbxDados.Controls.Add(Me.cbxAno)
        Me.gbxDados.Controls.Add(Me.lbLicenciado)
        Me.gbxDados.Controls.Add(Me.cbxLicenciado)
        Me.gbxDados.Controls.Add(Me.Label10)
        Me.gbxDados.Location = New System.Drawing.Point(12, 12)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(456, 93)
        Me.gbxDados.TabIndex = 0
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados Gerais"
        '
        'cbxAno
        '
        Me.cbxAno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAno.FormattingEnabled = True
        Me.cbxAno.Location = New System.Drawing.Point(87, 50)
        Me.cbxAno.Name = "cbxAno"
        Me.cbxAno.Size = New System.Drawing.Size(114, 24)
        Me.cbxAno.TabIndex = 20
        '
        'txtplanejamentoID
        '
        Me.txtplanejamentoID.Location = New System.Drawing.Point(487, 22)
        Me.txtplanejamentoID.Name = "txtplanejamentoID"
        Me.txtplanejamentoID.Size = New System.Drawing.Size(56, 20)
        Me.txtplanejamentoID.TabIndex = 21
        Me.txtplanejamentoID.Visible = False
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(1076, 228)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 40)
        Me.btnSalvar.TabIndex = 1
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'frmCadastrarPlanejamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1238, 280)
        Me.Controls.Add(Me.txtplanejamentoID)
        Me.Controls.Add(Me.gbxPlanejamento)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.gbxDados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarPlanejamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastrar Planejamento"
        Me.gbxPlanejamento.ResumeLayout(False)
        CType(Me.dtgPlanejamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents gbxPlanejamento As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents lbLicenciado As System.Windows.Forms.Label
    Friend WithEvents gbxDados As System.Windows.Forms.GroupBox
    Friend WithEvents cbxAno As System.Windows.Forms.ComboBox
    Friend WithEvents dtgPlanejamento As System.Windows.Forms.DataGridView
    Friend WithEvents txtplanejamentoID As System.Windows.Forms.TextBox
    Friend WithEvents janeiro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fevereiro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents marco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents abril As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents maio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents junho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents julho As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents agosto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents setembro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents outubro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents novembro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dezembro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
