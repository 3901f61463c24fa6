<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCadastrarRelatorioRecuperacaoCliente
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastrarRelatorioRecuperacaoCliente))
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDiasPesquisa = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDiasSemCompra = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTicket = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.chkAtivo = New System.Windows.Forms.CheckBox()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(135, 13)
        Me.cbxLicenciado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(409, 24)
        Me.cbxLicenciado.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Licenciado:"
        '
        'txtDiasPesquisa
        '
        Me.txtDiasPesquisa.Location = New System.Drawing.Point(135, 46)
        Me.txtDiasPesquisa.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiasPesquisa.Name = "txtDiasPesquisa"
        Me.txtDiasPesquisa.Size = New System.Drawing.Size(45, 20)
        Me.txtDiasPesquisa.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 16)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Dias pesquisa:"
        '
        'txtDiasSemCompra
        '
        Me.txtDiasSemCompra.Location = New System.Drawing.Point(135, 76)
        Me.txtDiasSemCompra.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtDiasSemCompra.Name = "txtDiasSemCompra"
        Me.txtDiasSemCompra.Size = New System.Drawing.Size(45, 20)
        Me.txtDiasSemCompra.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Dias sem compra:"
        '
        'txtTicket
        '
        Me.txtTicket.Location = New System.Drawing.Point(135, 162)
        Me.txtTicket.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtTicket.Name = "txtTicket"
        Me.txtTicket.Size = New System.Drawing.Size(92, 20)
        Me.txtTicket.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Ticket médio maior que:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(135, 132)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(290, 20)
        Me.txtEmail.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Enviar para Email(s):"
        '
        'btnSalvar
        '
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(431, 195)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(113, 34)
        Me.btnSalvar.TabIndex = 13
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'chkAtivo
        '
        Me.chkAtivo.AutoSize = True
        Me.chkAtivo.Location = New System.Drawing.Point(135, 190)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(53, 20)
        Me.chkAtivo.TabIndex = 12
        Me.chkAtivo.Text = "Ativo"
        Me.chkAtivo.UseVisualStyleBackColor = True
        '
        'txtEstado
        '
        Me.txtEstado.Location = New System.Drawing.Point(135, 104)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.ReadOnly = True
        Me.txtEstado.Size = New System.Drawing.Size(239, 20)
        Me.txtEstado.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Estado:"
        '
        'frmCadastrarRelatorioRecuperacaoCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(556, 241)
        Me.Controls.Add(Me.txtEstado)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkAtivo)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTicket)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.txtDiasSemCompra)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDiasPesquisa)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCadastrarRelatorioRecuperacaoCliente"
        Me.Text = "Cadastrar Relatório de Recuperação de Clientes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxLicenciado As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtDiasPesquisa As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtDiasSemCompra As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnSalvar As Button
    Friend WithEvents txtTicket As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents chkAtivo As CheckBox
    Friend WithEvents txtEstado As TextBox
    Friend WithEvents Label5 As Label
End Class
