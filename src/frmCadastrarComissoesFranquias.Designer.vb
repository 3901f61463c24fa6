<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarComissoesFranquias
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarComissoesFranquias))
        Me.gbxComissionado = New System.Windows.Forms.GroupBox()
        Me.txtObservacoes = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.txtValorFixo = New System.Windows.Forms.TextBox()
        Me.txtPercComissao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCpfCnpj = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.gbxComissionado.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxComissionado
        '
        Me.gbxComissionado.Controls.Add(Me.chkAtivo)
        Me.gbxComissionado.Controls.Add(Me.txtObservacoes)
        Me.gbxComissionado.Controls.Add(Me.Label4)
        Me.gbxComissionado.Controls.Add(Me.Label12)
        Me.gbxComissionado.Controls.Add(Me.btnSalvar)
        Me.gbxComissionado.Controls.Add(Me.txtValorFixo)
        Me.gbxComissionado.Controls.Add(Me.txtPercComissao)
        Me.gbxComissionado.Controls.Add(Me.Label3)
        Me.gbxComissionado.Controls.Add(Me.lblId)
        Me.gbxComissionado.Controls.Add(Me.Label7)
        Me.gbxComissionado.Controls.Add(Me.txtCpfCnpj)
        Me.gbxComissionado.Controls.Add(Me.Label2)
        Me.gbxComissionado.Controls.Add(Me.txtNome)
        Me.gbxComissionado.Controls.Add(Me.Label1)
        Me.gbxComissionado.Location = New System.Drawing.Point(13, 13)
        Me.gbxComissionado.Name = "gbxComissionado"
        Me.gbxComissionado.Size = New System.Drawing.Size(500, 277)
        Me.gbxComissionado.TabIndex = 0
        Me.gbxComissionado.TabStop = False
        Me.gbxComissionado.Text = "Comissionado:"
        '
        'txtObservacoes
        '
        Me.txtObservacoes.Location = New System.Drawing.Point(88, 143)
        Me.txtObservacoes.Multiline = True
        Me.txtObservacoes.Name = "txtObservacoes"
        Me.txtObservacoes.Size = New System.Drawing.Size(295, 114)
        Me.txtObservacoes.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Observações:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 119)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 16)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Comissão (%):"
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(389, 216)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(97, 41)
        Me.btnSalvar.TabIndex = 12
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'txtValorFixo
        '
        Me.txtValorFixo.Location = New System.Drawing.Point(88, 91)
        Me.txtValorFixo.Name = "txtValorFixo"
        Me.txtValorFixo.Size = New System.Drawing.Size(100, 20)
        Me.txtValorFixo.TabIndex = 7
        '
        'txtPercComissao
        '
        Me.txtPercComissao.Location = New System.Drawing.Point(88, 117)
        Me.txtPercComissao.Name = "txtPercComissao"
        Me.txtPercComissao.Size = New System.Drawing.Size(40, 20)
        Me.txtPercComissao.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Valor Fixo:"
        '
        'lblId
        '
        Me.lblId.AutoSize = True
        Me.lblId.Location = New System.Drawing.Point(85, 16)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(18, 16)
        Me.lblId.TabIndex = 1
        Me.lblId.Text = "ID"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "ID:"
        '
        'txtCpfCnpj
        '
        Me.txtCpfCnpj.Location = New System.Drawing.Point(88, 65)
        Me.txtCpfCnpj.Name = "txtCpfCnpj"
        Me.txtCpfCnpj.Size = New System.Drawing.Size(100, 20)
        Me.txtCpfCnpj.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Cpf / Cnpj:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(88, 39)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(259, 20)
        Me.txtNome.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nome:"
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Location = New System.Drawing.Point(331, 117)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(52, 20)
        Me.chkAtivo.TabIndex = 13
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'frmCadastrarComissoesFranquias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(525, 302)
        Me.Controls.Add(Me.gbxComissionado)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarComissoesFranquias"
        Me.Text = "Cadastrar Comissões de Franquias"
        Me.gbxComissionado.ResumeLayout(False)
        Me.gbxComissionado.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gbxComissionado As GroupBox
    Friend WithEvents txtCpfCnpj As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtNome As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lblId As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtValorFixo As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents btnSalvar As Button
    Friend WithEvents txtPercComissao As TextBox
    Friend WithEvents txtObservacoes As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents chkAtivo As CheckBox
End Class
