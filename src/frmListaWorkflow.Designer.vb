<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListaWorkflow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListaWorkflow))
        Me.gbxCadastrados = New System.Windows.Forms.GroupBox()
        Me.dtgDadosPendentes = New System.Windows.Forms.DataGridView()
        Me.link = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sistema = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtgDadosFinalizadas = New System.Windows.Forms.DataGridView()
        Me.linkRealizada = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.FinalizadaExecucao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sistemaFinalizada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chaveFinalizada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FinalizadaWorkflow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dtgDadosConferidos = New System.Windows.Forms.DataGridView()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.linkConferidos = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.dataConferidos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sistemaConferidos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chaveConferidos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxCadastrados.SuspendLayout()
        CType(Me.dtgDadosPendentes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgDadosFinalizadas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dtgDadosConferidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxCadastrados
        '
        Me.gbxCadastrados.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.gbxCadastrados.Controls.Add(Me.dtgDadosPendentes)
        Me.gbxCadastrados.Location = New System.Drawing.Point(0, 54)
        Me.gbxCadastrados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxCadastrados.Name = "gbxCadastrados"
        Me.gbxCadastrados.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxCadastrados.Size = New System.Drawing.Size(441, 484)
        Me.gbxCadastrados.TabIndex = 3
        Me.gbxCadastrados.TabStop = False
        Me.gbxCadastrados.Text = "Pendentes"
        '
        'dtgDadosPendentes
        '
        Me.dtgDadosPendentes.AllowUserToAddRows = False
        Me.dtgDadosPendentes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dtgDadosPendentes.BackgroundColor = System.Drawing.Color.White
        Me.dtgDadosPendentes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDadosPendentes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.link, Me.data, Me.sistema, Me.chave})
        Me.dtgDadosPendentes.Location = New System.Drawing.Point(6, 21)
        Me.dtgDadosPendentes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgDadosPendentes.Name = "dtgDadosPendentes"
        Me.dtgDadosPendentes.ReadOnly = True
        Me.dtgDadosPendentes.RowHeadersWidth = 10
        Me.dtgDadosPendentes.Size = New System.Drawing.Size(428, 456)
        Me.dtgDadosPendentes.TabIndex = 0
        '
        'link
        '
        Me.link.HeaderText = "Link"
        Me.link.Name = "link"
        Me.link.ReadOnly = True
        '
        'data
        '
        Me.data.HeaderText = "Data"
        Me.data.Name = "data"
        Me.data.ReadOnly = True
        '
        'sistema
        '
        Me.sistema.HeaderText = "Sistema"
        Me.sistema.Name = "sistema"
        Me.sistema.ReadOnly = True
        '
        'chave
        '
        Me.chave.HeaderText = "Chave"
        Me.chave.Name = "chave"
        Me.chave.ReadOnly = True
        Me.chave.Width = 150
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.Controls.Add(Me.dtgDadosFinalizadas)
        Me.GroupBox1.Location = New System.Drawing.Point(894, 54)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(435, 484)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Finalizadas"
        '
        'dtgDadosFinalizadas
        '
        Me.dtgDadosFinalizadas.AllowUserToAddRows = False
        Me.dtgDadosFinalizadas.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dtgDadosFinalizadas.BackgroundColor = System.Drawing.Color.White
        Me.dtgDadosFinalizadas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDadosFinalizadas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.linkRealizada, Me.FinalizadaExecucao, Me.sistemaFinalizada, Me.chaveFinalizada, Me.FinalizadaWorkflow})
        Me.dtgDadosFinalizadas.Location = New System.Drawing.Point(6, 21)
        Me.dtgDadosFinalizadas.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgDadosFinalizadas.Name = "dtgDadosFinalizadas"
        Me.dtgDadosFinalizadas.ReadOnly = True
        Me.dtgDadosFinalizadas.RowHeadersWidth = 10
        Me.dtgDadosFinalizadas.Size = New System.Drawing.Size(411, 452)
        Me.dtgDadosFinalizadas.TabIndex = 0
        '
        'linkRealizada
        '
        Me.linkRealizada.HeaderText = "Link"
        Me.linkRealizada.Name = "linkRealizada"
        Me.linkRealizada.ReadOnly = True
        Me.linkRealizada.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.linkRealizada.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'FinalizadaExecucao
        '
        Me.FinalizadaExecucao.HeaderText = "Execução"
        Me.FinalizadaExecucao.Name = "FinalizadaExecucao"
        Me.FinalizadaExecucao.ReadOnly = True
        '
        'sistemaFinalizada
        '
        Me.sistemaFinalizada.HeaderText = "Sistema"
        Me.sistemaFinalizada.Name = "sistemaFinalizada"
        Me.sistemaFinalizada.ReadOnly = True
        '
        'chaveFinalizada
        '
        Me.chaveFinalizada.HeaderText = "Chave"
        Me.chaveFinalizada.Name = "chaveFinalizada"
        Me.chaveFinalizada.ReadOnly = True
        '
        'FinalizadaWorkflow
        '
        Me.FinalizadaWorkflow.HeaderText = "Workflow"
        Me.FinalizadaWorkflow.Name = "FinalizadaWorkflow"
        Me.FinalizadaWorkflow.ReadOnly = True
        '
        'dtpFinal
        '
        Me.dtpFinal.CustomFormat = "dd/MM/yyyy"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(337, 7)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(87, 20)
        Me.dtpFinal.TabIndex = 38
        '
        'dtpInicial
        '
        Me.dtpInicial.CustomFormat = "dd/MM/yyyy"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(110, 7)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(87, 20)
        Me.dtpInicial.TabIndex = 36
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(236, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 16)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Data Final:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 16)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Data Inicial:"
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.Image = CType(resources.GetObject("btnConsultar.Image"), System.Drawing.Image)
        Me.btnConsultar.Location = New System.Drawing.Point(1179, 7)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(150, 47)
        Me.btnConsultar.TabIndex = 39
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox2.Controls.Add(Me.dtgDadosConferidos)
        Me.GroupBox2.Location = New System.Drawing.Point(447, 54)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(441, 484)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Conferidos"
        '
        'dtgDadosConferidos
        '
        Me.dtgDadosConferidos.AllowUserToAddRows = False
        Me.dtgDadosConferidos.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dtgDadosConferidos.BackgroundColor = System.Drawing.Color.White
        Me.dtgDadosConferidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDadosConferidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.linkConferidos, Me.dataConferidos, Me.sistemaConferidos, Me.chaveConferidos})
        Me.dtgDadosConferidos.Location = New System.Drawing.Point(6, 21)
        Me.dtgDadosConferidos.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dtgDadosConferidos.Name = "dtgDadosConferidos"
        Me.dtgDadosConferidos.ReadOnly = True
        Me.dtgDadosConferidos.RowHeadersWidth = 10
        Me.dtgDadosConferidos.Size = New System.Drawing.Size(428, 456)
        Me.dtgDadosConferidos.TabIndex = 0
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.Location = New System.Drawing.Point(1305, 545)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExportarExcel.TabIndex = 41
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'linkConferidos
        '
        Me.linkConferidos.HeaderText = "Link"
        Me.linkConferidos.Name = "linkConferidos"
        Me.linkConferidos.ReadOnly = True
        '
        'dataConferidos
        '
        Me.dataConferidos.HeaderText = "Data"
        Me.dataConferidos.Name = "dataConferidos"
        Me.dataConferidos.ReadOnly = True
        '
        'sistemaConferidos
        '
        Me.sistemaConferidos.HeaderText = "Sistema"
        Me.sistemaConferidos.Name = "sistemaConferidos"
        Me.sistemaConferidos.ReadOnly = True
        '
        'chaveConferidos
        '
        Me.chaveConferidos.HeaderText = "Chave"
        Me.chaveConferidos.Name = "chaveConferidos"
        Me.chaveConferidos.ReadOnly = True
        Me.chaveConferidos.Width = 150
        '
        'frmListaWorkflow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1341, 581)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.dtpFinal)
        Me.Controls.Add(Me.dtpInicial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbxCadastrados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmListaWorkflow"
        Me.Text = "Workflow"
        Me.gbxCadastrados.ResumeLayout(False)
        CType(Me.dtgDadosPendentes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgDadosFinalizadas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dtgDadosConferidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxCadastrados As GroupBox
    Public WithEvents dtgDadosPendentes As DataGridView
    Friend WithEvents GroupBox1 As GroupBox
    Public WithEvents dtgDadosFinalizadas As DataGridView
    Friend WithEvents dtpFinal As DateTimePicker
    Friend WithEvents dtpInicial As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents btnConsultar As Button
    Friend WithEvents link As DataGridViewLinkColumn
    Friend WithEvents data As DataGridViewTextBoxColumn
    Friend WithEvents sistema As DataGridViewTextBoxColumn
    Friend WithEvents chave As DataGridViewTextBoxColumn
    Friend WithEvents linkRealizada As DataGridViewLinkColumn
    Friend WithEvents FinalizadaExecucao As DataGridViewTextBoxColumn
    Friend WithEvents sistemaFinalizada As DataGridViewTextBoxColumn
    Friend WithEvents chaveFinalizada As DataGridViewTextBoxColumn
    Friend WithEvents FinalizadaWorkflow As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As GroupBox
    Public WithEvents dtgDadosConferidos As DataGridView
    Friend WithEvents btnExportarExcel As Button
    Friend WithEvents linkConferidos As DataGridViewLinkColumn
    Friend WithEvents dataConferidos As DataGridViewTextBoxColumn
    Friend WithEvents sistemaConferidos As DataGridViewTextBoxColumn
    Friend WithEvents chaveConferidos As DataGridViewTextBoxColumn
End Class
