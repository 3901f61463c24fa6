<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarPedidoManualEcommerce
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarPedidoManualEcommerce))
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCnpj = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbxMarketplace = New System.Windows.Forms.ComboBox()
        Me.txtCpf = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFrete = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDesconto = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.txtCodPedido = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNota = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtObservacao
        '
        Me.txtObservacao.BackColor = System.Drawing.Color.White
        Me.txtObservacao.Location = New System.Drawing.Point(121, 349)
        Me.txtObservacao.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.Size = New System.Drawing.Size(346, 136)
        Me.txtObservacao.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 352)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 16)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Observação:"
        '
        'txtValor
        '
        Me.txtValor.BackColor = System.Drawing.Color.White
        Me.txtValor.Location = New System.Drawing.Point(121, 238)
        Me.txtValor.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(108, 20)
        Me.txtValor.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 241)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 16)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Valor Produtos:"
        '
        'txtData
        '
        Me.txtData.BackColor = System.Drawing.Color.White
        Me.txtData.Location = New System.Drawing.Point(121, 50)
        Me.txtData.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtData.Name = "txtData"
        Me.txtData.ReadOnly = True
        Me.txtData.Size = New System.Drawing.Size(68, 20)
        Me.txtData.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Data:"
        '
        'txtCnpj
        '
        Me.txtCnpj.BackColor = System.Drawing.Color.White
        Me.txtCnpj.Location = New System.Drawing.Point(121, 16)
        Me.txtCnpj.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.ReadOnly = True
        Me.txtCnpj.Size = New System.Drawing.Size(346, 20)
        Me.txtCnpj.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Cnpj Loja:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Marketplace:"
        '
        'cbxMarketplace
        '
        Me.cbxMarketplace.FormattingEnabled = True
        Me.cbxMarketplace.Location = New System.Drawing.Point(121, 109)
        Me.cbxMarketplace.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxMarketplace.Name = "cbxMarketplace"
        Me.cbxMarketplace.Size = New System.Drawing.Size(230, 24)
        Me.cbxMarketplace.TabIndex = 19
        '
        'txtCpf
        '
        Me.txtCpf.BackColor = System.Drawing.Color.White
        Me.txtCpf.Location = New System.Drawing.Point(121, 143)
        Me.txtCpf.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtCpf.Name = "txtCpf"
        Me.txtCpf.Size = New System.Drawing.Size(346, 20)
        Me.txtCpf.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Cnpj Cliente:"
        '
        'txtNome
        '
        Me.txtNome.BackColor = System.Drawing.Color.White
        Me.txtNome.Location = New System.Drawing.Point(121, 178)
        Me.txtNome.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.ReadOnly = True
        Me.txtNome.Size = New System.Drawing.Size(346, 20)
        Me.txtNome.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 16)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Nome Cliente:"
        '
        'txtFrete
        '
        Me.txtFrete.BackColor = System.Drawing.Color.White
        Me.txtFrete.Location = New System.Drawing.Point(121, 307)
        Me.txtFrete.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtFrete.Name = "txtFrete"
        Me.txtFrete.Size = New System.Drawing.Size(108, 20)
        Me.txtFrete.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 310)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 16)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Valor Frete:"
        '
        'txtDesconto
        '
        Me.txtDesconto.BackColor = System.Drawing.Color.White
        Me.txtDesconto.Location = New System.Drawing.Point(121, 273)
        Me.txtDesconto.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDesconto.Name = "txtDesconto"
        Me.txtDesconto.Size = New System.Drawing.Size(108, 20)
        Me.txtDesconto.TabIndex = 26
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 275)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 16)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Valor Descontos:"
        '
        'btnSalvar
        '
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(317, 494)
        Me.btnSalvar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 49)
        Me.btnSalvar.TabIndex = 28
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'txtCodPedido
        '
        Me.txtCodPedido.BackColor = System.Drawing.Color.White
        Me.txtCodPedido.Location = New System.Drawing.Point(121, 80)
        Me.txtCodPedido.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtCodPedido.Name = "txtCodPedido"
        Me.txtCodPedido.Size = New System.Drawing.Size(164, 20)
        Me.txtCodPedido.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 16)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Cod. Pedido:"
        '
        'txtNota
        '
        Me.txtNota.BackColor = System.Drawing.Color.White
        Me.txtNota.Location = New System.Drawing.Point(121, 208)
        Me.txtNota.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtNota.Name = "txtNota"
        Me.txtNota.Size = New System.Drawing.Size(108, 20)
        Me.txtNota.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 211)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 16)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Nota:"
        '
        'frmCadastrarPedidoManualEcommerce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(553, 559)
        Me.Controls.Add(Me.txtNota)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtCodPedido)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.txtDesconto)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtFrete)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtCpf)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cbxMarketplace)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtObservacao)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtValor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtData)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCnpj)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarPedidoManualEcommerce"
        Me.Text = "Cadastrar Pedido Manual Ecommerce"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtObservacao As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtValor As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtData As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtCnpj As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cbxMarketplace As ComboBox
    Friend WithEvents txtCpf As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtNome As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtFrete As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtDesconto As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents btnSalvar As Button
    Friend WithEvents txtCodPedido As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtNota As TextBox
    Friend WithEvents Label11 As Label
End Class
