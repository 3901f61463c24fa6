<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultaCfgFapLicenciados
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsultaCfgFapLicenciados))
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gbxCadastrados = New System.Windows.Forms.GroupBox()
        Me.dtgLicenciados = New System.Windows.Forms.DataGridView()
        Me.btnPesquisa = New System.Windows.Forms.Button()
        Me.txtPesquisa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.editar = New System.Windows.Forms.DataGridViewImageColumn()
        Me.nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTipoFap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fap1obrigatoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imgfap1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imgfap2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tempo1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tempo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tempo3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEmailStatus1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEmailStatus2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEmailStatus3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.alertaSemCadastro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.emailSemCadastro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPrecoSellIn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPrecoSellOut = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbxCadastrados.SuspendLayout()
        CType(Me.dtgLicenciados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxCadastrados
        '
        Me.gbxCadastrados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxCadastrados.Controls.Add(Me.dtgLicenciados)
        Me.gbxCadastrados.Location = New System.Drawing.Point(12, 41)
        Me.gbxCadastrados.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.gbxCadastrados.Name = "gbxCadastrados"
        Me.gbxCadastrados.Padding = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.gbxCadastrados.Size = New System.Drawing.Size(1292, 659)
        Me.gbxCadastrados.TabIndex = 3
        Me.gbxCadastrados.TabStop = False
        Me.gbxCadastrados.Text = "Licenciados Cadastrados"
        '
        'dtgLicenciados
        '
        Me.dtgLicenciados.AllowUserToAddRows = False
        Me.dtgLicenciados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgLicenciados.BackgroundColor = System.Drawing.Color.White
        Me.dtgLicenciados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLicenciados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.editar, Me.nome, Me.cTipoFap, Me.fap1obrigatoria, Me.imgfap1, Me.imgfap2, Me.tempo1, Me.tempo2, Me.tempo3, Me.email, Me.cEmailStatus1, Me.cEmailStatus2, Me.cEmailStatus3, Me.alertaSemCadastro, Me.emailSemCadastro, Me.cPrecoSellIn, Me.cPrecoSellOut})
        Me.dtgLicenciados.Location = New System.Drawing.Point(7, 23)
        Me.dtgLicenciados.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.dtgLicenciados.Name = "dtgLicenciados"
        Me.dtgLicenciados.ReadOnly = True
        Me.dtgLicenciados.RowHeadersWidth = 10
        Me.dtgLicenciados.Size = New System.Drawing.Size(1279, 628)
        Me.dtgLicenciados.TabIndex = 0
        '
        'btnPesquisa
        '
        Me.btnPesquisa.Image = CType(resources.GetObject("btnPesquisa.Image"), System.Drawing.Image)
        Me.btnPesquisa.Location = New System.Drawing.Point(426, 12)
        Me.btnPesquisa.Name = "btnPesquisa"
        Me.btnPesquisa.Size = New System.Drawing.Size(22, 22)
        Me.btnPesquisa.TabIndex = 2
        Me.btnPesquisa.UseVisualStyleBackColor = True
        '
        'txtPesquisa
        '
        Me.txtPesquisa.Location = New System.Drawing.Point(80, 13)
        Me.txtPesquisa.Name = "txtPesquisa"
        Me.txtPesquisa.Size = New System.Drawing.Size(340, 20)
        Me.txtPesquisa.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pesquisar:"
        '
        'btnExportarExcel
        '
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.Image = CType(resources.GetObject("btnExportarExcel.Image"), System.Drawing.Image)
        Me.btnExportarExcel.Location = New System.Drawing.Point(1280, 9)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Size = New System.Drawing.Size(24, 24)
        Me.btnExportarExcel.TabIndex = 34
        Me.btnExportarExcel.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "attach.png")
        Me.ImageList1.Images.SetKeyName(1, "page.png")
        Me.ImageList1.Images.SetKeyName(2, "renovar16.png")
        '
        'id
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.Lavender
        Me.id.DefaultCellStyle = DataGridViewCellStyle19
        Me.id.Frozen = True
        Me.id.HeaderText = "ID"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'editar
        '
        Me.editar.HeaderText = ""
        Me.editar.Image = CType(resources.GetObject("editar.Image"), System.Drawing.Image)
        Me.editar.Name = "editar"
        Me.editar.ReadOnly = True
        Me.editar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'nome
        '
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.Lavender
        Me.nome.DefaultCellStyle = DataGridViewCellStyle20
        Me.nome.HeaderText = "Nome"
        Me.nome.Name = "nome"
        Me.nome.ReadOnly = True
        '
        'cTipoFap
        '
        Me.cTipoFap.HeaderText = "Tipo Fap"
        Me.cTipoFap.Name = "cTipoFap"
        Me.cTipoFap.ReadOnly = True
        '
        'fap1obrigatoria
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fap1obrigatoria.DefaultCellStyle = DataGridViewCellStyle22
        Me.fap1obrigatoria.HeaderText = "Exige Fap 1"
        Me.fap1obrigatoria.Name = "fap1obrigatoria"
        Me.fap1obrigatoria.ReadOnly = True
        '
        'imgfap1
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.imgfap1.DefaultCellStyle = DataGridViewCellStyle23
        Me.imgfap1.HeaderText = "Imgs Fap 1"
        Me.imgfap1.Name = "imgfap1"
        Me.imgfap1.ReadOnly = True
        '
        'imgfap2
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.imgfap2.DefaultCellStyle = DataGridViewCellStyle21
        Me.imgfap2.HeaderText = "Imgs Fap 2"
        Me.imgfap2.Name = "imgfap2"
        Me.imgfap2.ReadOnly = True
        '
        'tempo1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.tempo1.DefaultCellStyle = DataGridViewCellStyle1
        Me.tempo1.HeaderText = "Dias Status 1"
        Me.tempo1.Name = "tempo1"
        Me.tempo1.ReadOnly = True
        '
        'tempo2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.tempo2.DefaultCellStyle = DataGridViewCellStyle2
        Me.tempo2.HeaderText = "Dias Status 2"
        Me.tempo2.Name = "tempo2"
        Me.tempo2.ReadOnly = True
        '
        'tempo3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.tempo3.DefaultCellStyle = DataGridViewCellStyle3
        Me.tempo3.HeaderText = "Dias Status 3"
        Me.tempo3.Name = "tempo3"
        Me.tempo3.ReadOnly = True
        '
        'email
        '
        Me.email.HeaderText = "Email Notificação"
        Me.email.Name = "email"
        Me.email.ReadOnly = True
        '
        'cEmailStatus1
        '
        Me.cEmailStatus1.HeaderText = "Email Status 1"
        Me.cEmailStatus1.Name = "cEmailStatus1"
        Me.cEmailStatus1.ReadOnly = True
        '
        'cEmailStatus2
        '
        Me.cEmailStatus2.HeaderText = "Email Status 2"
        Me.cEmailStatus2.Name = "cEmailStatus2"
        Me.cEmailStatus2.ReadOnly = True
        '
        'cEmailStatus3
        '
        Me.cEmailStatus3.HeaderText = "Email Status 3"
        Me.cEmailStatus3.Name = "cEmailStatus3"
        Me.cEmailStatus3.ReadOnly = True
        '
        'alertaSemCadastro
        '
        Me.alertaSemCadastro.HeaderText = "Alerrta Itens S/ Cadastro"
        Me.alertaSemCadastro.Name = "alertaSemCadastro"
        Me.alertaSemCadastro.ReadOnly = True
        '
        'emailSemCadastro
        '
        Me.emailSemCadastro.HeaderText = "Email Itens S/ Cadastro"
        Me.emailSemCadastro.Name = "emailSemCadastro"
        Me.emailSemCadastro.ReadOnly = True
        '
        'cPrecoSellIn
        '
        Me.cPrecoSellIn.HeaderText = "Mínimo Sell In"
        Me.cPrecoSellIn.Name = "cPrecoSellIn"
        Me.cPrecoSellIn.ReadOnly = True
        '
        'cPrecoSellOut
        '
        Me.cPrecoSellOut.HeaderText = "Mínimo Sell Out"
        Me.cPrecoSellOut.Name = "cPrecoSellOut"
        Me.cPrecoSellOut.ReadOnly = True
        '
        'frmConsultaCfgFapLicenciados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1316, 716)
        Me.Controls.Add(Me.btnExportarExcel)
        Me.Controls.Add(Me.btnPesquisa)
        Me.Controls.Add(Me.txtPesquisa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gbxCadastrados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmConsultaCfgFapLicenciados"
        Me.Text = "Licenciados"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.gbxCadastrados.ResumeLayout(False)
        CType(Me.dtgLicenciados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gbxCadastrados As GroupBox
    Friend WithEvents dtgLicenciados As DataGridView
    Friend WithEvents btnPesquisa As Button
    Friend WithEvents txtPesquisa As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnExportarExcel As Button
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents id As DataGridViewTextBoxColumn
    Friend WithEvents editar As DataGridViewImageColumn
    Friend WithEvents nome As DataGridViewTextBoxColumn
    Friend WithEvents cTipoFap As DataGridViewTextBoxColumn
    Friend WithEvents fap1obrigatoria As DataGridViewTextBoxColumn
    Friend WithEvents imgfap1 As DataGridViewTextBoxColumn
    Friend WithEvents imgfap2 As DataGridViewTextBoxColumn
    Friend WithEvents tempo1 As DataGridViewTextBoxColumn
    Friend WithEvents tempo2 As DataGridViewTextBoxColumn
    Friend WithEvents tempo3 As DataGridViewTextBoxColumn
    Friend WithEvents email As DataGridViewTextBoxColumn
    Friend WithEvents cEmailStatus1 As DataGridViewTextBoxColumn
    Friend WithEvents cEmailStatus2 As DataGridViewTextBoxColumn
    Friend WithEvents cEmailStatus3 As DataGridViewTextBoxColumn
    Friend WithEvents alertaSemCadastro As DataGridViewTextBoxColumn
    Friend WithEvents emailSemCadastro As DataGridViewTextBoxColumn
    Friend WithEvents cPrecoSellIn As DataGridViewTextBoxColumn
    Friend WithEvents cPrecoSellOut As DataGridViewTextBoxColumn
End Class
