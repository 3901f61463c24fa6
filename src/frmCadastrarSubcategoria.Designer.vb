<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarSubcategoria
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarSubcategoria))
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNomeWeb = New System.Windows.Forms.TextBox()
        Me.cbxCategoria = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.gbxLicenciados = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnLimpar = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnSelecionarTodos = New System.Windows.Forms.Button()
        Me.chkLicenciados = New System.Windows.Forms.CheckedListBox()
        Me.gbxDados.SuspendLayout()
        Me.gbxLicenciados.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxDados
        '
        Me.gbxDados.Controls.Add(Me.Label3)
        Me.gbxDados.Controls.Add(Me.txtNomeWeb)
        Me.gbxDados.Controls.Add(Me.cbxCategoria)
        Me.gbxDados.Controls.Add(Me.Label1)
        Me.gbxDados.Controls.Add(Me.chkAtivo)
        Me.gbxDados.Controls.Add(Me.Label2)
        Me.gbxDados.Controls.Add(Me.txtName)
        Me.gbxDados.Controls.Add(Me.lblId)
        Me.gbxDados.Controls.Add(Me.Label5)
        Me.gbxDados.Location = New System.Drawing.Point(12, 12)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Size = New System.Drawing.Size(341, 175)
        Me.gbxDados.TabIndex = 0
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados Gerais"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 16)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Nome Web:"
        '
        'txtNomeWeb
        '
        Me.txtNomeWeb.Location = New System.Drawing.Point(120, 71)
        Me.txtNomeWeb.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNomeWeb.Name = "txtNomeWeb"
        Me.txtNomeWeb.Size = New System.Drawing.Size(189, 20)
        Me.txtNomeWeb.TabIndex = 1
        '
        'cbxCategoria
        '
        Me.cbxCategoria.FormattingEnabled = True
        Me.cbxCategoria.Location = New System.Drawing.Point(120, 98)
        Me.cbxCategoria.Name = "cbxCategoria"
        Me.cbxCategoria.Size = New System.Drawing.Size(189, 24)
        Me.cbxCategoria.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 16)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Categoria:"
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Location = New System.Drawing.Point(256, 136)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(53, 20)
        Me.chkAtivo.TabIndex = 3
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nome:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(120, 43)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(189, 20)
        Me.txtName.TabIndex = 0
        '
        'lblId
        '
        Me.lblId.AutoSize = True
        Me.lblId.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblId.Location = New System.Drawing.Point(117, 23)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(18, 16)
        Me.lblId.TabIndex = 1
        Me.lblId.Text = "Id"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Id:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(21, 204)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Descrição:"
        Me.Label4.Visible = False
        '
        'txtDescricao
        '
        Me.txtDescricao.Location = New System.Drawing.Point(132, 202)
        Me.txtDescricao.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(189, 20)
        Me.txtDescricao.TabIndex = 7
        Me.txtDescricao.Visible = False
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(487, 396)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 40)
        Me.btnSalvar.TabIndex = 0
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'gbxLicenciados
        '
        Me.gbxLicenciados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbxLicenciados.Controls.Add(Me.Label6)
        Me.gbxLicenciados.Controls.Add(Me.btnLimpar)
        Me.gbxLicenciados.Controls.Add(Me.Label7)
        Me.gbxLicenciados.Controls.Add(Me.btnSelecionarTodos)
        Me.gbxLicenciados.Controls.Add(Me.chkLicenciados)
        Me.gbxLicenciados.Location = New System.Drawing.Point(359, 12)
        Me.gbxLicenciados.Name = "gbxLicenciados"
        Me.gbxLicenciados.Size = New System.Drawing.Size(278, 378)
        Me.gbxLicenciados.TabIndex = 8
        Me.gbxLicenciados.TabStop = False
        Me.gbxLicenciados.Text = "Licenciados"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(147, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Limpar"
        '
        'btnLimpar
        '
        Me.btnLimpar.Location = New System.Drawing.Point(122, 14)
        Me.btnLimpar.Name = "btnLimpar"
        Me.btnLimpar.Size = New System.Drawing.Size(22, 22)
        Me.btnLimpar.TabIndex = 13
        Me.btnLimpar.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(31, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Selecionar Todos"
        '
        'btnSelecionarTodos
        '
        Me.btnSelecionarTodos.Image = CType(resources.GetObject("btnSelecionarTodos.Image"), System.Drawing.Image)
        Me.btnSelecionarTodos.Location = New System.Drawing.Point(6, 14)
        Me.btnSelecionarTodos.Name = "btnSelecionarTodos"
        Me.btnSelecionarTodos.Size = New System.Drawing.Size(22, 22)
        Me.btnSelecionarTodos.TabIndex = 11
        Me.btnSelecionarTodos.UseVisualStyleBackColor = True
        '
        'chkLicenciados
        '
        Me.chkLicenciados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLicenciados.CheckOnClick = True
        Me.chkLicenciados.FormattingEnabled = True
        Me.chkLicenciados.Location = New System.Drawing.Point(6, 39)
        Me.chkLicenciados.Name = "chkLicenciados"
        Me.chkLicenciados.Size = New System.Drawing.Size(266, 319)
        Me.chkLicenciados.TabIndex = 0
        '
        'frmCadastrarSubcategoria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(649, 448)
        Me.Controls.Add(Me.gbxLicenciados)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.gbxDados)
        Me.Controls.Add(Me.txtDescricao)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarSubcategoria"
        Me.Text = "Cadastrar Subcategorias"
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.gbxLicenciados.ResumeLayout(False)
        Me.gbxLicenciados.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbxDados As System.Windows.Forms.GroupBox
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents chkAtivo As System.Windows.Forms.CheckBox
    Friend WithEvents cbxCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNomeWeb As System.Windows.Forms.TextBox
    Friend WithEvents gbxLicenciados As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnLimpar As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnSelecionarTodos As System.Windows.Forms.Button
    Friend WithEvents chkLicenciados As System.Windows.Forms.CheckedListBox
End Class
