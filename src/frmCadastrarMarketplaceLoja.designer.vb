<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarMarketplaceLoja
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarMarketplaceLoja))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.rbtMkt = New System.Windows.Forms.RadioButton()
        Me.rbtLojas = New System.Windows.Forms.RadioButton()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.cbxLoja = New System.Windows.Forms.ComboBox()
        Me.cbxMarketplace = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPercentual = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbxRetemRepassa = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxBaseComissao = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkReplicarMarketplaces = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.cRemover = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cIDLojas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIDMkt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDescricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPercentual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRetemRepassa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cBaseComissao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxDados.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 16)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Loja:"
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Location = New System.Drawing.Point(261, 136)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(52, 20)
        Me.chkAtivo.TabIndex = 35
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(637, 121)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(151, 48)
        Me.btnSalvar.TabIndex = 41
        Me.btnSalvar.Text = "Salvar Loja"
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'gbxDados
        '
        Me.gbxDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxDados.Controls.Add(Me.rbtMkt)
        Me.gbxDados.Controls.Add(Me.rbtLojas)
        Me.gbxDados.Controls.Add(Me.dtgDados)
        Me.gbxDados.Location = New System.Drawing.Point(13, 171)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(775, 371)
        Me.gbxDados.TabIndex = 42
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Cadastrados:"
        '
        'rbtMkt
        '
        Me.rbtMkt.AutoSize = True
        Me.rbtMkt.Location = New System.Drawing.Point(173, 19)
        Me.rbtMkt.Name = "rbtMkt"
        Me.rbtMkt.Size = New System.Drawing.Size(132, 20)
        Me.rbtMkt.TabIndex = 2
        Me.rbtMkt.TabStop = True
        Me.rbtMkt.Text = "Marketplaces da Loja"
        Me.rbtMkt.UseVisualStyleBackColor = True
        '
        'rbtLojas
        '
        Me.rbtLojas.AutoSize = True
        Me.rbtLojas.Location = New System.Drawing.Point(35, 20)
        Me.rbtLojas.Name = "rbtLojas"
        Me.rbtLojas.Size = New System.Drawing.Size(132, 20)
        Me.rbtLojas.TabIndex = 1
        Me.rbtLojas.TabStop = True
        Me.rbtLojas.Text = "Lojas do Marketplace"
        Me.rbtLojas.UseVisualStyleBackColor = True
        '
        'dtgDados
        '
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cRemover, Me.cIDLojas, Me.cIDMkt, Me.cDescricao, Me.cPercentual, Me.cRetemRepassa, Me.cBaseComissao})
        Me.dtgDados.Location = New System.Drawing.Point(6, 55)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(763, 310)
        Me.dtgDados.TabIndex = 0
        '
        'cbxLoja
        '
        Me.cbxLoja.FormattingEnabled = True
        Me.cbxLoja.Location = New System.Drawing.Point(113, 13)
        Me.cbxLoja.Name = "cbxLoja"
        Me.cbxLoja.Size = New System.Drawing.Size(200, 24)
        Me.cbxLoja.TabIndex = 43
        '
        'cbxMarketplace
        '
        Me.cbxMarketplace.FormattingEnabled = True
        Me.cbxMarketplace.Location = New System.Drawing.Point(113, 43)
        Me.cbxMarketplace.Name = "cbxMarketplace"
        Me.cbxMarketplace.Size = New System.Drawing.Size(200, 24)
        Me.cbxMarketplace.TabIndex = 45
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 16)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Marketplace:"
        '
        'txtPercentual
        '
        Me.txtPercentual.BackColor = System.Drawing.Color.White
        Me.txtPercentual.Location = New System.Drawing.Point(113, 75)
        Me.txtPercentual.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtPercentual.Name = "txtPercentual"
        Me.txtPercentual.ReadOnly = True
        Me.txtPercentual.Size = New System.Drawing.Size(61, 20)
        Me.txtPercentual.TabIndex = 46
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Percentual:"
        '
        'cbxRetemRepassa
        '
        Me.cbxRetemRepassa.FormattingEnabled = True
        Me.cbxRetemRepassa.Location = New System.Drawing.Point(113, 103)
        Me.cbxRetemRepassa.Name = "cbxRetemRepassa"
        Me.cbxRetemRepassa.Size = New System.Drawing.Size(107, 24)
        Me.cbxRetemRepassa.TabIndex = 49
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 16)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Retém/repasse:"
        '
        'cbxBaseComissao
        '
        Me.cbxBaseComissao.FormattingEnabled = True
        Me.cbxBaseComissao.Location = New System.Drawing.Point(113, 133)
        Me.cbxBaseComissao.Name = "cbxBaseComissao"
        Me.cbxBaseComissao.Size = New System.Drawing.Size(107, 24)
        Me.cbxBaseComissao.TabIndex = 51
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 16)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "Base comissão:"
        '
        'chkReplicarMarketplaces
        '
        Me.chkReplicarMarketplaces.AutoSize = True
        Me.chkReplicarMarketplaces.Location = New System.Drawing.Point(652, 95)
        Me.chkReplicarMarketplaces.Name = "chkReplicarMarketplaces"
        Me.chkReplicarMarketplaces.Size = New System.Drawing.Size(136, 20)
        Me.chkReplicarMarketplaces.TabIndex = 52
        Me.chkReplicarMarketplaces.Text = "Replicar Marketplaces"
        Me.chkReplicarMarketplaces.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(652, 69)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(96, 20)
        Me.CheckBox1.TabIndex = 53
        Me.CheckBox1.Text = "Replicar Lojas"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'cRemover
        '
        Me.cRemover.HeaderText = ""
        Me.cRemover.Image = Global.SIM_Galrovio.My.Resources.Resources.erase16
        Me.cRemover.Name = "cRemover"
        Me.cRemover.Width = 30
        '
        'cIDLojas
        '
        Me.cIDLojas.HeaderText = ""
        Me.cIDLojas.Name = "cIDLojas"
        Me.cIDLojas.ReadOnly = True
        Me.cIDLojas.Visible = False
        '
        'cIDMkt
        '
        Me.cIDMkt.HeaderText = ""
        Me.cIDMkt.Name = "cIDMkt"
        Me.cIDMkt.ReadOnly = True
        Me.cIDMkt.Visible = False
        '
        'cDescricao
        '
        Me.cDescricao.HeaderText = "Descrição"
        Me.cDescricao.Name = "cDescricao"
        Me.cDescricao.ReadOnly = True
        Me.cDescricao.Width = 300
        '
        'cPercentual
        '
        Me.cPercentual.HeaderText = "Percentual"
        Me.cPercentual.Name = "cPercentual"
        Me.cPercentual.ReadOnly = True
        '
        'cRetemRepassa
        '
        Me.cRetemRepassa.HeaderText = "Retem/Repassa"
        Me.cRetemRepassa.Name = "cRetemRepassa"
        Me.cRetemRepassa.ReadOnly = True
        '
        'cBaseComissao
        '
        Me.cBaseComissao.HeaderText = "Base Comissão"
        Me.cBaseComissao.Name = "cBaseComissao"
        Me.cBaseComissao.ReadOnly = True
        '
        'frmCadastrarMarketplaceLoja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 554)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.chkReplicarMarketplaces)
        Me.Controls.Add(Me.cbxBaseComissao)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbxRetemRepassa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPercentual)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbxMarketplace)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbxLoja)
        Me.Controls.Add(Me.gbxDados)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.chkAtivo)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarMarketplaceLoja"
        Me.Text = "Cadastrar Loja / Marketplace"
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents chkAtivo As CheckBox
    Friend WithEvents btnSalvar As Button
    Friend WithEvents gbxDados As GroupBox
    Friend WithEvents dtgDados As DataGridView
    Friend WithEvents cbxLoja As ComboBox
    Friend WithEvents cbxMarketplace As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtPercentual As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cbxRetemRepassa As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cbxBaseComissao As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents chkReplicarMarketplaces As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents rbtMkt As RadioButton
    Friend WithEvents rbtLojas As RadioButton
    Friend WithEvents cRemover As DataGridViewImageColumn
    Friend WithEvents cIDLojas As DataGridViewTextBoxColumn
    Friend WithEvents cIDMkt As DataGridViewTextBoxColumn
    Friend WithEvents cDescricao As DataGridViewTextBoxColumn
    Friend WithEvents cPercentual As DataGridViewTextBoxColumn
    Friend WithEvents cRetemRepassa As DataGridViewTextBoxColumn
    Friend WithEvents cBaseComissao As DataGridViewTextBoxColumn
End Class
