<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastrarRelatorioOportunidadeLicenciado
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarRelatorioOportunidadeLicenciado))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDiasPesquisa = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTicket = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkClassificacoes = New System.Windows.Forms.CheckedListBox()
        Me.chkLicenciado = New System.Windows.Forms.CheckedListBox()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 373)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Estado:"
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(141, 17)
        Me.cbxLicenciado.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(459, 24)
        Me.cbxLicenciado.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Licenciado Enviar:"
        '
        'txtDiasPesquisa
        '
        Me.txtDiasPesquisa.Location = New System.Drawing.Point(141, 629)
        Me.txtDiasPesquisa.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txtDiasPesquisa.Name = "txtDiasPesquisa"
        Me.txtDiasPesquisa.Size = New System.Drawing.Size(92, 20)
        Me.txtDiasPesquisa.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 633)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Dias pesquisa:"
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Location = New System.Drawing.Point(141, 736)
        Me.chkAtivo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(53, 20)
        Me.chkAtivo.TabIndex = 14
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(141, 702)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(290, 20)
        Me.txtEmail.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 704)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Enviar para Email(s):"
        '
        'txtTicket
        '
        Me.txtTicket.Location = New System.Drawing.Point(141, 665)
        Me.txtTicket.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.txtTicket.Name = "txtTicket"
        Me.txtTicket.Size = New System.Drawing.Size(92, 20)
        Me.txtTicket.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 667)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Ticket médio maior que:"
        '
        'btnSalvar
        '
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(487, 713)
        Me.btnSalvar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(113, 42)
        Me.btnSalvar.TabIndex = 15
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Licenciados Comparar:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 411)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Classificações:"
        '
        'chkClassificacoes
        '
        Me.chkClassificacoes.CheckOnClick = True
        Me.chkClassificacoes.FormattingEnabled = True
        Me.chkClassificacoes.Location = New System.Drawing.Point(141, 411)
        Me.chkClassificacoes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkClassificacoes.Name = "chkClassificacoes"
        Me.chkClassificacoes.Size = New System.Drawing.Size(459, 199)
        Me.chkClassificacoes.TabIndex = 16
        '
        'chkLicenciado
        '
        Me.chkLicenciado.CheckOnClick = True
        Me.chkLicenciado.FormattingEnabled = True
        Me.chkLicenciado.Location = New System.Drawing.Point(141, 55)
        Me.chkLicenciado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkLicenciado.Name = "chkLicenciado"
        Me.chkLicenciado.Size = New System.Drawing.Size(459, 289)
        Me.chkLicenciado.TabIndex = 17
        '
        'txtEstado
        '
        Me.txtEstado.Location = New System.Drawing.Point(141, 373)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.ReadOnly = True
        Me.txtEstado.Size = New System.Drawing.Size(239, 20)
        Me.txtEstado.TabIndex = 5
        '
        'frmCadastrarRelatorioOportunidadeLicenciado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(612, 763)
        Me.Controls.Add(Me.txtEstado)
        Me.Controls.Add(Me.chkLicenciado)
        Me.Controls.Add(Me.chkClassificacoes)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.chkAtivo)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTicket)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDiasPesquisa)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarRelatorioOportunidadeLicenciado"
        Me.Text = "Cadastrar Relatorio Oportunidade Licenciado"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDiasPesquisa As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkAtivo As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTicket As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents chkClassificacoes As CheckedListBox
    Friend WithEvents chkLicenciado As CheckedListBox
    Friend WithEvents txtEstado As TextBox
End Class
