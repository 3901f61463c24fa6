<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultaFechamentosEcomRealizados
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
        Me.gbxPendentes = New System.Windows.Forms.GroupBox()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxDoca = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.cAnoMes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCnpj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cValorFinalRepasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxPendentes.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxPendentes
        '
        Me.gbxPendentes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxPendentes.Controls.Add(Me.dtgDados)
        Me.gbxPendentes.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.gbxPendentes.Location = New System.Drawing.Point(13, 82)
        Me.gbxPendentes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxPendentes.Name = "gbxPendentes"
        Me.gbxPendentes.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxPendentes.Size = New System.Drawing.Size(775, 457)
        Me.gbxPendentes.TabIndex = 0
        Me.gbxPendentes.TabStop = False
        Me.gbxPendentes.Text = "Fechamentos Pendentes"
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cAnoMes, Me.cCnpj, Me.cNome, Me.cValorFinalRepasse})
        Me.dtgDados.Location = New System.Drawing.Point(6, 20)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(762, 430)
        Me.dtgDados.TabIndex = 0
        '
        'dtpFinal
        '
        Me.dtpFinal.CustomFormat = "dd/MM/yyyy"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(113, 61)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(139, 20)
        Me.dtpFinal.TabIndex = 43
        '
        'dtpInicial
        '
        Me.dtpInicial.CustomFormat = "dd/MM/yyyy"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(113, 37)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(139, 20)
        Me.dtpInicial.TabIndex = 41
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 16)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Data Final:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Data Inicial:"
        '
        'cbxDoca
        '
        Me.cbxDoca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxDoca.FormattingEnabled = True
        Me.cbxDoca.Location = New System.Drawing.Point(113, 5)
        Me.cbxDoca.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxDoca.Name = "cbxDoca"
        Me.cbxDoca.Size = New System.Drawing.Size(461, 24)
        Me.cbxDoca.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 16)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Doca:"
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsultar.Image = Global.SIM_Galrovio.My.Resources.Resources.search16
        Me.btnConsultar.Location = New System.Drawing.Point(658, 49)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(130, 30)
        Me.btnConsultar.TabIndex = 39
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'cAnoMes
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cAnoMes.DefaultCellStyle = DataGridViewCellStyle1
        Me.cAnoMes.HeaderText = "Data"
        Me.cAnoMes.Name = "cAnoMes"
        Me.cAnoMes.ReadOnly = True
        '
        'cCnpj
        '
        Me.cCnpj.HeaderText = "Cnpj"
        Me.cCnpj.Name = "cCnpj"
        Me.cCnpj.ReadOnly = True
        '
        'cNome
        '
        Me.cNome.HeaderText = "Nome"
        Me.cNome.Name = "cNome"
        Me.cNome.ReadOnly = True
        '
        'cValorFinalRepasse
        '
        Me.cValorFinalRepasse.HeaderText = "Valor Repasse"
        Me.cValorFinalRepasse.Name = "cValorFinalRepasse"
        Me.cValorFinalRepasse.ReadOnly = True
        '
        'frmConsultaFechamentosEcomRealizados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 554)
        Me.Controls.Add(Me.dtpFinal)
        Me.Controls.Add(Me.dtpInicial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.cbxDoca)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gbxPendentes)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmConsultaFechamentosEcomRealizados"
        Me.Text = "Consulta Fechamento Ecommerce Realizados"
        Me.gbxPendentes.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gbxPendentes As GroupBox
    Friend WithEvents dtgDados As DataGridView
    Friend WithEvents dtpFinal As DateTimePicker
    Friend WithEvents dtpInicial As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents btnConsultar As Button
    Friend WithEvents cbxDoca As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cAnoMes As DataGridViewTextBoxColumn
    Friend WithEvents cCnpj As DataGridViewTextBoxColumn
    Friend WithEvents cNome As DataGridViewTextBoxColumn
    Friend WithEvents cValorFinalRepasse As DataGridViewTextBoxColumn
End Class
