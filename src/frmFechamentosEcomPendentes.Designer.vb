<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFechamentosEcomPendentes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFechamentosEcomPendentes))
        Me.gbxPendentes = New System.Windows.Forms.GroupBox
        Me.dtgDados = New System.Windows.Forms.DataGridView
        Me.cAnoMes = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cCnpjDoca = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cNome = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cDataFechamento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker
        Me.btnConsultar = New System.Windows.Forms.Button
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
        Me.gbxPendentes.Location = New System.Drawing.Point(13, 49)
        Me.gbxPendentes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxPendentes.Name = "gbxPendentes"
        Me.gbxPendentes.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxPendentes.Size = New System.Drawing.Size(775, 490)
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
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cAnoMes, Me.cCnpjDoca, Me.cNome, Me.cDataFechamento})
        Me.dtgDados.Location = New System.Drawing.Point(6, 20)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(762, 463)
        Me.dtgDados.TabIndex = 0
        '
        'cAnoMes
        '
        Me.cAnoMes.HeaderText = "Data"
        Me.cAnoMes.Name = "cAnoMes"
        Me.cAnoMes.ReadOnly = True
        '
        'cCnpjDoca
        '
        Me.cCnpjDoca.HeaderText = "Cnpj"
        Me.cCnpjDoca.Name = "cCnpjDoca"
        Me.cCnpjDoca.ReadOnly = True
        '
        'cNome
        '
        Me.cNome.HeaderText = "Nome"
        Me.cNome.Name = "cNome"
        Me.cNome.ReadOnly = True
        '
        'cDataFechamento
        '
        Me.cDataFechamento.HeaderText = "Data Fechamento"
        Me.cDataFechamento.Name = "cDataFechamento"
        Me.cDataFechamento.ReadOnly = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Data Inicial:"
        '
        'dtpInicial
        '
        Me.dtpInicial.CustomFormat = "dd/MM/yyyy"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(108, 12)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(138, 20)
        Me.dtpInicial.TabIndex = 4
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.Image = CType(resources.GetObject("btnConsultar.Image"), System.Drawing.Image)
        Me.btnConsultar.Location = New System.Drawing.Point(672, 16)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(116, 33)
        Me.btnConsultar.TabIndex = 20
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'frmFechamentosEcomPendentes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 554)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtpInicial)
        Me.Controls.Add(Me.gbxPendentes)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmFechamentosEcomPendentes"
        Me.Text = "Fechamento Ecommerce Pendentes"
        Me.gbxPendentes.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxPendentes As System.Windows.Forms.GroupBox
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents cAnoMes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCnpjDoca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDataFechamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
End Class
