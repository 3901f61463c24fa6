<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFechamentoCob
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
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFechamentoCob))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnGerarRelatorio = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.dtgGrupo = New System.Windows.Forms.DataGridView()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.cLicenciado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cClassificacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cReferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDescrição = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cQtde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cBaseCalc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRoy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPercRoy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPercMkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCOB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPercCOB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cBaseTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPercRepasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRepasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gLicenciado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gClassificacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gQtde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gBaseCalculo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gRoy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gPercRoy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gMkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gPercMkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gCOB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gPercCOB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gBaseTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gPercRepasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gRepasse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgGrupo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtpInicial
        '
        Me.dtpInicial.CustomFormat = "MM/yyyy"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(112, 41)
        Me.dtpInicial.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(139, 20)
        Me.dtpInicial.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Data Inicial:"
        '
        'btnGerarRelatorio
        '
        Me.btnGerarRelatorio.Image = CType(resources.GetObject("btnGerarRelatorio.Image"), System.Drawing.Image)
        Me.btnGerarRelatorio.Location = New System.Drawing.Point(1202, 13)
        Me.btnGerarRelatorio.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnGerarRelatorio.Name = "btnGerarRelatorio"
        Me.btnGerarRelatorio.Size = New System.Drawing.Size(109, 50)
        Me.btnGerarRelatorio.TabIndex = 23
        Me.btnGerarRelatorio.Text = "Gerar Relatório"
        Me.btnGerarRelatorio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGerarRelatorio.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Image = Global.SIM_Galrovio.My.Resources.Resources.search
        Me.btnConsultar.Location = New System.Drawing.Point(1087, 13)
        Me.btnConsultar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(109, 50)
        Me.btnConsultar.TabIndex = 24
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.btnExportarExcel)
        Me.GroupBox1.Controls.Add(Me.dtgGrupo)
        Me.GroupBox1.Controls.Add(Me.dtgDados)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1299, 473)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(1272, 189)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 24)
        Me.Button1.TabIndex = 31
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.Location = New System.Drawing.Point(1272, 19)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExportarExcel.TabIndex = 30
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'dtgGrupo
        '
        Me.dtgGrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgGrupo.BackgroundColor = System.Drawing.Color.White
        Me.dtgGrupo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgGrupo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gLicenciado, Me.gGrupo, Me.gClassificacao, Me.gQtde, Me.gBaseCalculo, Me.gRoy, Me.gPercRoy, Me.gMkt, Me.gPercMkt, Me.gCOB, Me.gPercCOB, Me.gBaseTotal, Me.gPercRepasse, Me.gRepasse})
        Me.dtgGrupo.Location = New System.Drawing.Point(6, 19)
        Me.dtgGrupo.Name = "dtgGrupo"
        Me.dtgGrupo.RowHeadersVisible = False
        Me.dtgGrupo.Size = New System.Drawing.Size(1263, 164)
        Me.dtgGrupo.TabIndex = 1
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cLicenciado, Me.cGrupo, Me.cClassificacao, Me.cReferencia, Me.cDescrição, Me.cQtde, Me.cBaseCalc, Me.cRoy, Me.cPercRoy, Me.cMkt, Me.cPercMkt, Me.cCOB, Me.cPercCOB, Me.cBaseTotal, Me.cPercRepasse, Me.cRepasse})
        Me.dtgDados.Location = New System.Drawing.Point(6, 189)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(1263, 278)
        Me.dtgDados.TabIndex = 0
        '
        'cLicenciado
        '
        Me.cLicenciado.HeaderText = "Licenciado"
        Me.cLicenciado.Name = "cLicenciado"
        Me.cLicenciado.ReadOnly = True
        '
        'cGrupo
        '
        Me.cGrupo.HeaderText = "Grupo"
        Me.cGrupo.Name = "cGrupo"
        Me.cGrupo.ReadOnly = True
        '
        'cClassificacao
        '
        Me.cClassificacao.HeaderText = "Classificação"
        Me.cClassificacao.Name = "cClassificacao"
        Me.cClassificacao.ReadOnly = True
        Me.cClassificacao.Visible = False
        '
        'cReferencia
        '
        Me.cReferencia.HeaderText = "Referência"
        Me.cReferencia.Name = "cReferencia"
        Me.cReferencia.ReadOnly = True
        '
        'cDescrição
        '
        Me.cDescrição.HeaderText = "Descrição"
        Me.cDescrição.Name = "cDescrição"
        Me.cDescrição.ReadOnly = True
        '
        'cQtde
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        Me.cQtde.DefaultCellStyle = DataGridViewCellStyle14
        Me.cQtde.HeaderText = "Qtde"
        Me.cQtde.Name = "cQtde"
        '
        'cBaseCalc
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        Me.cBaseCalc.DefaultCellStyle = DataGridViewCellStyle15
        Me.cBaseCalc.HeaderText = "Base Cálculo"
        Me.cBaseCalc.Name = "cBaseCalc"
        Me.cBaseCalc.ReadOnly = True
        '
        'cRoy
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        Me.cRoy.DefaultCellStyle = DataGridViewCellStyle16
        Me.cRoy.HeaderText = "Royalties"
        Me.cRoy.Name = "cRoy"
        Me.cRoy.ReadOnly = True
        '
        'cPercRoy
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        Me.cPercRoy.DefaultCellStyle = DataGridViewCellStyle17
        Me.cPercRoy.HeaderText = "% Royalties"
        Me.cPercRoy.Name = "cPercRoy"
        Me.cPercRoy.ReadOnly = True
        '
        'cMkt
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        Me.cMkt.DefaultCellStyle = DataGridViewCellStyle18
        Me.cMkt.HeaderText = "Marketing"
        Me.cMkt.Name = "cMkt"
        Me.cMkt.ReadOnly = True
        '
        'cPercMkt
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        Me.cPercMkt.DefaultCellStyle = DataGridViewCellStyle19
        Me.cPercMkt.HeaderText = "% Marketing"
        Me.cPercMkt.Name = "cPercMkt"
        Me.cPercMkt.ReadOnly = True
        '
        'cCOB
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        Me.cCOB.DefaultCellStyle = DataGridViewCellStyle20
        Me.cCOB.HeaderText = "COB"
        Me.cCOB.Name = "cCOB"
        Me.cCOB.ReadOnly = True
        '
        'cPercCOB
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        Me.cPercCOB.DefaultCellStyle = DataGridViewCellStyle21
        Me.cPercCOB.HeaderText = "% COB"
        Me.cPercCOB.Name = "cPercCOB"
        Me.cPercCOB.ReadOnly = True
        '
        'cBaseTotal
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        Me.cBaseTotal.DefaultCellStyle = DataGridViewCellStyle22
        Me.cBaseTotal.HeaderText = "Base Cálc. Repasse"
        Me.cBaseTotal.Name = "cBaseTotal"
        Me.cBaseTotal.ReadOnly = True
        '
        'cPercRepasse
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        Me.cPercRepasse.DefaultCellStyle = DataGridViewCellStyle23
        Me.cPercRepasse.HeaderText = "% Repasse"
        Me.cPercRepasse.Name = "cPercRepasse"
        Me.cPercRepasse.ReadOnly = True
        '
        'cRepasse
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N2"
        Me.cRepasse.DefaultCellStyle = DataGridViewCellStyle24
        Me.cRepasse.HeaderText = "Repasse"
        Me.cRepasse.Name = "cRepasse"
        Me.cRepasse.ReadOnly = True
        '
        'dtpFinal
        '
        Me.dtpFinal.CustomFormat = "MM/yyyy"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(112, 69)
        Me.dtpFinal.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(139, 20)
        Me.dtpFinal.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 16)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Data Final:"
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbxLicenciado.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(112, 11)
        Me.cbxLicenciado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(461, 24)
        Me.cbxLicenciado.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 16)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Licenciado:"
        '
        'gLicenciado
        '
        Me.gLicenciado.HeaderText = "Licenciado"
        Me.gLicenciado.Name = "gLicenciado"
        Me.gLicenciado.ReadOnly = True
        '
        'gGrupo
        '
        Me.gGrupo.HeaderText = "Grupo"
        Me.gGrupo.Name = "gGrupo"
        Me.gGrupo.ReadOnly = True
        '
        'gClassificacao
        '
        Me.gClassificacao.HeaderText = "Classificação"
        Me.gClassificacao.Name = "gClassificacao"
        Me.gClassificacao.ReadOnly = True
        Me.gClassificacao.Visible = False
        '
        'gQtde
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "N2"
        Me.gQtde.DefaultCellStyle = DataGridViewCellStyle25
        Me.gQtde.HeaderText = "Qtde"
        Me.gQtde.Name = "gQtde"
        Me.gQtde.ReadOnly = True
        '
        'gBaseCalculo
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "N2"
        Me.gBaseCalculo.DefaultCellStyle = DataGridViewCellStyle26
        Me.gBaseCalculo.HeaderText = "Base Cálculo"
        Me.gBaseCalculo.Name = "gBaseCalculo"
        Me.gBaseCalculo.ReadOnly = True
        '
        'gRoy
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N2"
        Me.gRoy.DefaultCellStyle = DataGridViewCellStyle27
        Me.gRoy.HeaderText = "Royalties"
        Me.gRoy.Name = "gRoy"
        Me.gRoy.ReadOnly = True
        '
        'gPercRoy
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "N2"
        Me.gPercRoy.DefaultCellStyle = DataGridViewCellStyle28
        Me.gPercRoy.HeaderText = "% Royalties"
        Me.gPercRoy.Name = "gPercRoy"
        Me.gPercRoy.ReadOnly = True
        Me.gPercRoy.Visible = False
        '
        'gMkt
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        Me.gMkt.DefaultCellStyle = DataGridViewCellStyle29
        Me.gMkt.HeaderText = "Marketing"
        Me.gMkt.Name = "gMkt"
        Me.gMkt.ReadOnly = True
        '
        'gPercMkt
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        Me.gPercMkt.DefaultCellStyle = DataGridViewCellStyle30
        Me.gPercMkt.HeaderText = "% Marketing"
        Me.gPercMkt.Name = "gPercMkt"
        Me.gPercMkt.ReadOnly = True
        Me.gPercMkt.Visible = False
        '
        'gCOB
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        Me.gCOB.DefaultCellStyle = DataGridViewCellStyle31
        Me.gCOB.HeaderText = "COB"
        Me.gCOB.Name = "gCOB"
        Me.gCOB.ReadOnly = True
        '
        'gPercCOB
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "N2"
        Me.gPercCOB.DefaultCellStyle = DataGridViewCellStyle32
        Me.gPercCOB.HeaderText = "% COB"
        Me.gPercCOB.Name = "gPercCOB"
        Me.gPercCOB.ReadOnly = True
        '
        'gBaseTotal
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "N2"
        Me.gBaseTotal.DefaultCellStyle = DataGridViewCellStyle33
        Me.gBaseTotal.HeaderText = "Base Total"
        Me.gBaseTotal.Name = "gBaseTotal"
        Me.gBaseTotal.ReadOnly = True
        '
        'gPercRepasse
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "N2"
        Me.gPercRepasse.DefaultCellStyle = DataGridViewCellStyle34
        Me.gPercRepasse.HeaderText = "% Repasse"
        Me.gPercRepasse.Name = "gPercRepasse"
        Me.gPercRepasse.ReadOnly = True
        '
        'gRepasse
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "N2"
        Me.gRepasse.DefaultCellStyle = DataGridViewCellStyle35
        Me.gRepasse.HeaderText = "Repasse"
        Me.gRepasse.Name = "gRepasse"
        Me.gRepasse.ReadOnly = True
        '
        'frmFechamentoCob
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1323, 573)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpFinal)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.btnGerarRelatorio)
        Me.Controls.Add(Me.dtpInicial)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmFechamentoCob"
        Me.Text = "Fechamento COB"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgGrupo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dtpInicial As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents btnGerarRelatorio As Button
    Friend WithEvents btnConsultar As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents dtgDados As DataGridView
    Friend WithEvents dtgGrupo As DataGridView
    Friend WithEvents dtpFinal As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents cbxLicenciado As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents btnExportarExcel As Button
    Friend WithEvents cLicenciado As DataGridViewTextBoxColumn
    Friend WithEvents cGrupo As DataGridViewTextBoxColumn
    Friend WithEvents cClassificacao As DataGridViewTextBoxColumn
    Friend WithEvents cReferencia As DataGridViewTextBoxColumn
    Friend WithEvents cDescrição As DataGridViewTextBoxColumn
    Friend WithEvents cQtde As DataGridViewTextBoxColumn
    Friend WithEvents cBaseCalc As DataGridViewTextBoxColumn
    Friend WithEvents cRoy As DataGridViewTextBoxColumn
    Friend WithEvents cPercRoy As DataGridViewTextBoxColumn
    Friend WithEvents cMkt As DataGridViewTextBoxColumn
    Friend WithEvents cPercMkt As DataGridViewTextBoxColumn
    Friend WithEvents cCOB As DataGridViewTextBoxColumn
    Friend WithEvents cPercCOB As DataGridViewTextBoxColumn
    Friend WithEvents cBaseTotal As DataGridViewTextBoxColumn
    Friend WithEvents cPercRepasse As DataGridViewTextBoxColumn
    Friend WithEvents cRepasse As DataGridViewTextBoxColumn
    Friend WithEvents gLicenciado As DataGridViewTextBoxColumn
    Friend WithEvents gGrupo As DataGridViewTextBoxColumn
    Friend WithEvents gClassificacao As DataGridViewTextBoxColumn
    Friend WithEvents gQtde As DataGridViewTextBoxColumn
    Friend WithEvents gBaseCalculo As DataGridViewTextBoxColumn
    Friend WithEvents gRoy As DataGridViewTextBoxColumn
    Friend WithEvents gPercRoy As DataGridViewTextBoxColumn
    Friend WithEvents gMkt As DataGridViewTextBoxColumn
    Friend WithEvents gPercMkt As DataGridViewTextBoxColumn
    Friend WithEvents gCOB As DataGridViewTextBoxColumn
    Friend WithEvents gPercCOB As DataGridViewTextBoxColumn
    Friend WithEvents gBaseTotal As DataGridViewTextBoxColumn
    Friend WithEvents gPercRepasse As DataGridViewTextBoxColumn
    Friend WithEvents gRepasse As DataGridViewTextBoxColumn
End Class
