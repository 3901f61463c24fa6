<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlterarEanNotaPedido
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlterarEanNotaPedido))
        Me.txtEan = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnUmcheckNota = New System.Windows.Forms.Button()
        Me.btnCheckNota = New System.Windows.Forms.Button()
        Me.dtgNotas = New System.Windows.Forms.DataGridView()
        Me.cnCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cnCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cnData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cnNotaa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cnEan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cnQtde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cnValorUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cnFechamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnUncheckPed = New System.Windows.Forms.Button()
        Me.btnCheckPed = New System.Windows.Forms.Button()
        Me.dtgPedidos = New System.Windows.Forms.DataGridView()
        Me.cpCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cpCliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cpData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cpNumero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cpEan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cpQuantidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cpVlrUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cpFechamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtEanNovo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMotivo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnVerLog = New System.Windows.Forms.Button()
        Me.btnSalvarAsync = New System.Windows.Forms.Button()
        Me.txtNota = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dtgNotas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtEan
        '
        Me.txtEan.Location = New System.Drawing.Point(113, 47)
        Me.txtEan.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtEan.Name = "txtEan"
        Me.txtEan.Size = New System.Drawing.Size(121, 20)
        Me.txtEan.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ean:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(11, 100)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1014, 436)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.btnUmcheckNota)
        Me.GroupBox2.Controls.Add(Me.btnCheckNota)
        Me.GroupBox2.Controls.Add(Me.dtgNotas)
        Me.GroupBox2.Location = New System.Drawing.Point(510, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(501, 430)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Notas"
        '
        'btnUmcheckNota
        '
        Me.btnUmcheckNota.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUmcheckNota.Image = CType(resources.GetObject("btnUmcheckNota.Image"), System.Drawing.Image)
        Me.btnUmcheckNota.Location = New System.Drawing.Point(37, 19)
        Me.btnUmcheckNota.Name = "btnUmcheckNota"
        Me.btnUmcheckNota.Size = New System.Drawing.Size(25, 25)
        Me.btnUmcheckNota.TabIndex = 1
        Me.btnUmcheckNota.UseVisualStyleBackColor = True
        '
        'btnCheckNota
        '
        Me.btnCheckNota.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheckNota.Image = CType(resources.GetObject("btnCheckNota.Image"), System.Drawing.Image)
        Me.btnCheckNota.Location = New System.Drawing.Point(6, 19)
        Me.btnCheckNota.Name = "btnCheckNota"
        Me.btnCheckNota.Size = New System.Drawing.Size(25, 25)
        Me.btnCheckNota.TabIndex = 0
        Me.btnCheckNota.UseVisualStyleBackColor = True
        '
        'dtgNotas
        '
        Me.dtgNotas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dtgNotas.BackgroundColor = System.Drawing.Color.White
        Me.dtgNotas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgNotas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cnCheck, Me.cnCliente, Me.cnData, Me.cnNotaa, Me.cnEan, Me.cnQtde, Me.cnValorUnit, Me.cnFechamento})
        Me.dtgNotas.Location = New System.Drawing.Point(6, 49)
        Me.dtgNotas.Name = "dtgNotas"
        Me.dtgNotas.RowHeadersVisible = False
        Me.dtgNotas.Size = New System.Drawing.Size(489, 375)
        Me.dtgNotas.TabIndex = 2
        '
        'cnCheck
        '
        Me.cnCheck.HeaderText = ""
        Me.cnCheck.Name = "cnCheck"
        '
        'cnCliente
        '
        Me.cnCliente.HeaderText = "Cliente"
        Me.cnCliente.Name = "cnCliente"
        Me.cnCliente.ReadOnly = True
        '
        'cnData
        '
        Me.cnData.HeaderText = "Data"
        Me.cnData.Name = "cnData"
        Me.cnData.ReadOnly = True
        '
        'cnNotaa
        '
        Me.cnNotaa.HeaderText = "Nota"
        Me.cnNotaa.Name = "cnNotaa"
        Me.cnNotaa.ReadOnly = True
        Me.cnNotaa.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'cnEan
        '
        Me.cnEan.HeaderText = "EAN"
        Me.cnEan.Name = "cnEan"
        Me.cnEan.ReadOnly = True
        '
        'cnQtde
        '
        Me.cnQtde.HeaderText = "Qtde"
        Me.cnQtde.Name = "cnQtde"
        Me.cnQtde.ReadOnly = True
        '
        'cnValorUnit
        '
        Me.cnValorUnit.HeaderText = "Valor Unit."
        Me.cnValorUnit.Name = "cnValorUnit"
        Me.cnValorUnit.ReadOnly = True
        '
        'cnFechamento
        '
        Me.cnFechamento.HeaderText = "Fechamento"
        Me.cnFechamento.Name = "cnFechamento"
        Me.cnFechamento.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnUncheckPed)
        Me.GroupBox1.Controls.Add(Me.btnCheckPed)
        Me.GroupBox1.Controls.Add(Me.dtgPedidos)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(501, 430)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pedidos"
        '
        'btnUncheckPed
        '
        Me.btnUncheckPed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUncheckPed.Image = CType(resources.GetObject("btnUncheckPed.Image"), System.Drawing.Image)
        Me.btnUncheckPed.Location = New System.Drawing.Point(37, 19)
        Me.btnUncheckPed.Name = "btnUncheckPed"
        Me.btnUncheckPed.Size = New System.Drawing.Size(25, 25)
        Me.btnUncheckPed.TabIndex = 1
        Me.btnUncheckPed.UseVisualStyleBackColor = True
        '
        'btnCheckPed
        '
        Me.btnCheckPed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheckPed.Image = CType(resources.GetObject("btnCheckPed.Image"), System.Drawing.Image)
        Me.btnCheckPed.Location = New System.Drawing.Point(6, 19)
        Me.btnCheckPed.Name = "btnCheckPed"
        Me.btnCheckPed.Size = New System.Drawing.Size(25, 25)
        Me.btnCheckPed.TabIndex = 0
        Me.btnCheckPed.UseVisualStyleBackColor = True
        '
        'dtgPedidos
        '
        Me.dtgPedidos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dtgPedidos.BackgroundColor = System.Drawing.Color.White
        Me.dtgPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgPedidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cpCheck, Me.cpCliente, Me.cpData, Me.cpNumero, Me.cpEan, Me.cpQuantidade, Me.cpVlrUnit, Me.cpFechamento})
        Me.dtgPedidos.Location = New System.Drawing.Point(6, 49)
        Me.dtgPedidos.Name = "dtgPedidos"
        Me.dtgPedidos.RowHeadersVisible = False
        Me.dtgPedidos.Size = New System.Drawing.Size(489, 375)
        Me.dtgPedidos.TabIndex = 2
        '
        'cpCheck
        '
        Me.cpCheck.HeaderText = ""
        Me.cpCheck.Name = "cpCheck"
        '
        'cpCliente
        '
        Me.cpCliente.HeaderText = "Cliente"
        Me.cpCliente.Name = "cpCliente"
        Me.cpCliente.ReadOnly = True
        '
        'cpData
        '
        Me.cpData.HeaderText = "Data"
        Me.cpData.Name = "cpData"
        Me.cpData.ReadOnly = True
        '
        'cpNumero
        '
        Me.cpNumero.HeaderText = "Pedido"
        Me.cpNumero.Name = "cpNumero"
        Me.cpNumero.ReadOnly = True
        Me.cpNumero.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'cpEan
        '
        Me.cpEan.HeaderText = "EAN"
        Me.cpEan.Name = "cpEan"
        Me.cpEan.ReadOnly = True
        '
        'cpQuantidade
        '
        Me.cpQuantidade.HeaderText = "Qtde"
        Me.cpQuantidade.Name = "cpQuantidade"
        Me.cpQuantidade.ReadOnly = True
        '
        'cpVlrUnit
        '
        Me.cpVlrUnit.HeaderText = "Valor Unit."
        Me.cpVlrUnit.Name = "cpVlrUnit"
        Me.cpVlrUnit.ReadOnly = True
        '
        'cpFechamento
        '
        Me.cpFechamento.HeaderText = "Fechamento"
        Me.cpFechamento.Name = "cpFechamento"
        Me.cpFechamento.ReadOnly = True
        '
        'txtEanNovo
        '
        Me.txtEanNovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEanNovo.Location = New System.Drawing.Point(300, 545)
        Me.txtEanNovo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtEanNovo.Name = "txtEanNovo"
        Me.txtEanNovo.Size = New System.Drawing.Size(121, 20)
        Me.txtEanNovo.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(214, 547)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Substituir Por:"
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.BackColor = System.Drawing.Color.White
        Me.btnSalvar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(904, 543)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(121, 37)
        Me.btnSalvar.TabIndex = 14
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = False
        '
        'btnConsultar
        '
        Me.btnConsultar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsultar.BackColor = System.Drawing.Color.White
        Me.btnConsultar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConsultar.Image = My.Resources.Resources.search16
        Me.btnConsultar.Location = New System.Drawing.Point(904, 56)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(121, 37)
        Me.btnConsultar.TabIndex = 6
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConsultar.UseVisualStyleBackColor = False
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(113, 13)
        Me.cbxLicenciado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(393, 24)
        Me.cbxLicenciado.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Licenciado:"
        '
        'txtMotivo
        '
        Me.txtMotivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMotivo.Location = New System.Drawing.Point(518, 543)
        Me.txtMotivo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtMotivo.Multiline = True
        Me.txtMotivo.Name = "txtMotivo"
        Me.txtMotivo.Size = New System.Drawing.Size(249, 37)
        Me.txtMotivo.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(456, 547)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Motivo:"
        '
        'btnVerLog
        '
        Me.btnVerLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVerLog.BackColor = System.Drawing.Color.White
        Me.btnVerLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerLog.Image = My.Resources.Resources.search16
        Me.btnVerLog.Location = New System.Drawing.Point(904, 13)
        Me.btnVerLog.Name = "btnVerLog"
        Me.btnVerLog.Size = New System.Drawing.Size(121, 37)
        Me.btnVerLog.TabIndex = 7
        Me.btnVerLog.Text = "Ver Log"
        Me.btnVerLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnVerLog.UseVisualStyleBackColor = False
        '
        'btnSalvarAsync
        '
        Me.btnSalvarAsync.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvarAsync.BackColor = System.Drawing.Color.White
        Me.btnSalvarAsync.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalvarAsync.Image = CType(resources.GetObject("btnSalvarAsync.Image"), System.Drawing.Image)
        Me.btnSalvarAsync.Location = New System.Drawing.Point(777, 543)
        Me.btnSalvarAsync.Name = "btnSalvarAsync"
        Me.btnSalvarAsync.Size = New System.Drawing.Size(121, 37)
        Me.btnSalvarAsync.TabIndex = 13
        Me.btnSalvarAsync.Text = "Salvar Async"
        Me.btnSalvarAsync.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvarAsync.UseVisualStyleBackColor = False
        '
        'txtNota
        '
        Me.txtNota.Location = New System.Drawing.Point(113, 73)
        Me.txtNota.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtNota.Name = "txtNota"
        Me.txtNota.Size = New System.Drawing.Size(121, 20)
        Me.txtNota.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Pedido/Nota:"
        '
        'frmAlterarEanNotaPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1037, 592)
        Me.Controls.Add(Me.txtNota)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnSalvarAsync)
        Me.Controls.Add(Me.btnVerLog)
        Me.Controls.Add(Me.txtMotivo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.txtEanNovo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.txtEan)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmAlterarEanNotaPedido"
        Me.Text = "Altera EAN Nota/Pedido"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dtgNotas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtEan As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtEanNovo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgNotas As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgPedidos As System.Windows.Forms.DataGridView
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnUmcheckNota As System.Windows.Forms.Button
    Friend WithEvents btnCheckNota As System.Windows.Forms.Button
    Friend WithEvents btnUncheckPed As System.Windows.Forms.Button
    Friend WithEvents btnCheckPed As System.Windows.Forms.Button
    Friend WithEvents txtMotivo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnVerLog As System.Windows.Forms.Button
    Friend WithEvents btnSalvarAsync As System.Windows.Forms.Button
    Friend WithEvents cnCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cnCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cnData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cnNotaa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cnEan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cnQtde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cnValorUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cnFechamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cpCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cpCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cpData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cpNumero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cpEan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cpQuantidade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cpVlrUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cpFechamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtNota As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
