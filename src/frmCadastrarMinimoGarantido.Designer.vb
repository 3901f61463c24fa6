<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarMinimoGarantido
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarMinimoGarantido))
        Me.gbxCadastrados = New System.Windows.Forms.GroupBox()
        Me.dtgMinimos = New System.Windows.Forms.DataGridView()
        Me.cRemover = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cDataInicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDataFinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRoy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbLicenciado = New System.Windows.Forms.Label()
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMarketingAnual = New System.Windows.Forms.TextBox()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLicenciado = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRoyaltiesAnual = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFaturamentoAnual = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbxCadastrados.SuspendLayout()
        CType(Me.dtgMinimos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxDados.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxCadastrados
        '
        Me.gbxCadastrados.Controls.Add(Me.dtgMinimos)
        Me.gbxCadastrados.Location = New System.Drawing.Point(12, 177)
        Me.gbxCadastrados.Name = "gbxCadastrados"
        Me.gbxCadastrados.Size = New System.Drawing.Size(452, 379)
        Me.gbxCadastrados.TabIndex = 1
        Me.gbxCadastrados.TabStop = False
        Me.gbxCadastrados.Text = "Cadastrados:"
        '
        'dtgMinimos
        '
        Me.dtgMinimos.AllowUserToAddRows = False
        Me.dtgMinimos.AllowUserToDeleteRows = False
        Me.dtgMinimos.AllowUserToResizeColumns = False
        Me.dtgMinimos.AllowUserToResizeRows = False
        Me.dtgMinimos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgMinimos.BackgroundColor = System.Drawing.Color.White
        Me.dtgMinimos.CausesValidation = False
        Me.dtgMinimos.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dtgMinimos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dtgMinimos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cRemover, Me.cDataInicio, Me.cDataFinal, Me.cFat, Me.cRoy, Me.cMkt})
        Me.dtgMinimos.Location = New System.Drawing.Point(7, 19)
        Me.dtgMinimos.MultiSelect = False
        Me.dtgMinimos.Name = "dtgMinimos"
        Me.dtgMinimos.RowHeadersVisible = False
        Me.dtgMinimos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dtgMinimos.Size = New System.Drawing.Size(439, 353)
        Me.dtgMinimos.StandardTab = True
        Me.dtgMinimos.TabIndex = 0
        '
        'cRemover
        '
        Me.cRemover.HeaderText = ""
        Me.cRemover.Image = Global.SIM_Galrovio.My.Resources.Resources.cancel
        Me.cRemover.Name = "cRemover"
        Me.cRemover.ReadOnly = True
        '
        'cDataInicio
        '
        DataGridViewCellStyle5.Format = "dd/MM/yyyy"
        Me.cDataInicio.DefaultCellStyle = DataGridViewCellStyle5
        Me.cDataInicio.HeaderText = "Data Inicial"
        Me.cDataInicio.Name = "cDataInicio"
        Me.cDataInicio.ReadOnly = True
        '
        'cDataFinal
        '
        DataGridViewCellStyle6.Format = "dd/MM/yyyy"
        Me.cDataFinal.DefaultCellStyle = DataGridViewCellStyle6
        Me.cDataFinal.HeaderText = "Data Final"
        Me.cDataFinal.Name = "cDataFinal"
        Me.cDataFinal.ReadOnly = True
        '
        'cFat
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        Me.cFat.DefaultCellStyle = DataGridViewCellStyle7
        Me.cFat.HeaderText = "Faturamento"
        Me.cFat.Name = "cFat"
        Me.cFat.ReadOnly = True
        '
        'cRoy
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        Me.cRoy.DefaultCellStyle = DataGridViewCellStyle8
        Me.cRoy.HeaderText = "Royalties"
        Me.cRoy.Name = "cRoy"
        Me.cRoy.ReadOnly = True
        '
        'cMkt
        '
        DataGridViewCellStyle9.Format = "N2"
        Me.cMkt.DefaultCellStyle = DataGridViewCellStyle9
        Me.cMkt.HeaderText = "Marketing"
        Me.cMkt.Name = "cMkt"
        Me.cMkt.ReadOnly = True
        '
        'lbLicenciado
        '
        Me.lbLicenciado.AutoSize = True
        Me.lbLicenciado.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLicenciado.Location = New System.Drawing.Point(11, 28)
        Me.lbLicenciado.Name = "lbLicenciado"
        Me.lbLicenciado.Size = New System.Drawing.Size(55, 16)
        Me.lbLicenciado.TabIndex = 0
        Me.lbLicenciado.Text = "Licenças:"
        '
        'gbxDados
        '
        Me.gbxDados.Controls.Add(Me.Label5)
        Me.gbxDados.Controls.Add(Me.txtMarketingAnual)
        Me.gbxDados.Controls.Add(Me.dtpFinal)
        Me.gbxDados.Controls.Add(Me.btnSalvar)
        Me.gbxDados.Controls.Add(Me.dtpInicial)
        Me.gbxDados.Controls.Add(Me.Label4)
        Me.gbxDados.Controls.Add(Me.txtLicenciado)
        Me.gbxDados.Controls.Add(Me.Label3)
        Me.gbxDados.Controls.Add(Me.txtRoyaltiesAnual)
        Me.gbxDados.Controls.Add(Me.Label2)
        Me.gbxDados.Controls.Add(Me.txtFaturamentoAnual)
        Me.gbxDados.Controls.Add(Me.Label1)
        Me.gbxDados.Controls.Add(Me.lbLicenciado)
        Me.gbxDados.Location = New System.Drawing.Point(12, 12)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(452, 159)
        Me.gbxDados.TabIndex = 0
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados Gerais"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(288, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Mkt. Anual:"
        '
        'txtMarketingAnual
        '
        Me.txtMarketingAnual.Location = New System.Drawing.Point(356, 84)
        Me.txtMarketingAnual.Name = "txtMarketingAnual"
        Me.txtMarketingAnual.Size = New System.Drawing.Size(88, 20)
        Me.txtMarketingAnual.TabIndex = 11
        '
        'dtpFinal
        '
        Me.dtpFinal.CustomFormat = "dd/MM/yyyy"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(357, 54)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(87, 20)
        Me.dtpFinal.TabIndex = 5
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(283, 112)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(162, 40)
        Me.btnSalvar.TabIndex = 12
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'dtpInicial
        '
        Me.dtpInicial.CustomFormat = "dd/MM/yyyy"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(87, 54)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(87, 20)
        Me.dtpInicial.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Data Inicio:"
        '
        'txtLicenciado
        '
        Me.txtLicenciado.Location = New System.Drawing.Point(87, 25)
        Me.txtLicenciado.Name = "txtLicenciado"
        Me.txtLicenciado.Size = New System.Drawing.Size(357, 20)
        Me.txtLicenciado.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Roy. Anual:"
        '
        'txtRoyaltiesAnual
        '
        Me.txtRoyaltiesAnual.Location = New System.Drawing.Point(87, 114)
        Me.txtRoyaltiesAnual.Name = "txtRoyaltiesAnual"
        Me.txtRoyaltiesAnual.Size = New System.Drawing.Size(87, 20)
        Me.txtRoyaltiesAnual.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Fat. Anual:"
        '
        'txtFaturamentoAnual
        '
        Me.txtFaturamentoAnual.Location = New System.Drawing.Point(87, 83)
        Me.txtFaturamentoAnual.Name = "txtFaturamentoAnual"
        Me.txtFaturamentoAnual.Size = New System.Drawing.Size(87, 20)
        Me.txtFaturamentoAnual.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(289, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Data Final:"
        '
        'frmCadastrarMinimoGarantido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(478, 564)
        Me.Controls.Add(Me.gbxCadastrados)
        Me.Controls.Add(Me.gbxDados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarMinimoGarantido"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastrar Mínimo Garantido"
        Me.gbxCadastrados.ResumeLayout(False)
        CType(Me.dtgMinimos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSalvar As Button
    Friend WithEvents gbxCadastrados As GroupBox
    Friend WithEvents lbLicenciado As Label
    Friend WithEvents gbxDados As GroupBox
    Friend WithEvents dtgMinimos As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtRoyaltiesAnual As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtFaturamentoAnual As TextBox
    Friend WithEvents txtLicenciado As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents dtpFinal As DateTimePicker
    Friend WithEvents dtpInicial As DateTimePicker
    Friend WithEvents Label5 As Label
    Friend WithEvents txtMarketingAnual As TextBox
    Friend WithEvents cRemover As DataGridViewImageColumn
    Friend WithEvents cDataInicio As DataGridViewTextBoxColumn
    Friend WithEvents cDataFinal As DataGridViewTextBoxColumn
    Friend WithEvents cFat As DataGridViewTextBoxColumn
    Friend WithEvents cRoy As DataGridViewTextBoxColumn
    Friend WithEvents cMkt As DataGridViewTextBoxColumn
End Class
