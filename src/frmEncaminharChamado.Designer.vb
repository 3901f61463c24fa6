<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEncaminharChamado
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEncaminharChamado))
        Me.gbxDados = New System.Windows.Forms.GroupBox()
        Me.lblDataAbertura = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbxGrupo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAssunto = New System.Windows.Forms.TextBox()
        Me.lblId = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxUsuario = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnConfirmar = New System.Windows.Forms.Button()
        Me.cbxTipo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gbxDados.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxDados
        '
        Me.gbxDados.Controls.Add(Me.cbxTipo)
        Me.gbxDados.Controls.Add(Me.Label6)
        Me.gbxDados.Controls.Add(Me.lblDataAbertura)
        Me.gbxDados.Controls.Add(Me.Label8)
        Me.gbxDados.Controls.Add(Me.cbxGrupo)
        Me.gbxDados.Controls.Add(Me.Label2)
        Me.gbxDados.Controls.Add(Me.txtAssunto)
        Me.gbxDados.Controls.Add(Me.lblId)
        Me.gbxDados.Controls.Add(Me.Label5)
        Me.gbxDados.Controls.Add(Me.Label1)
        Me.gbxDados.Location = New System.Drawing.Point(12, 13)
        Me.gbxDados.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxDados.Name = "gbxDados"
        Me.gbxDados.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbxDados.Size = New System.Drawing.Size(439, 280)
        Me.gbxDados.TabIndex = 19
        Me.gbxDados.TabStop = False
        Me.gbxDados.Text = "Dados Chamado"
        '
        'lblDataAbertura
        '
        Me.lblDataAbertura.AutoSize = True
        Me.lblDataAbertura.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataAbertura.Location = New System.Drawing.Point(309, 28)
        Me.lblDataAbertura.Name = "lblDataAbertura"
        Me.lblDataAbertura.Size = New System.Drawing.Size(31, 16)
        Me.lblDataAbertura.TabIndex = 9
        Me.lblDataAbertura.Text = "data"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(220, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Data Abertura:"
        '
        'cbxGrupo
        '
        Me.cbxGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxGrupo.FormattingEnabled = True
        Me.cbxGrupo.Location = New System.Drawing.Point(120, 74)
        Me.cbxGrupo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxGrupo.Name = "cbxGrupo"
        Me.cbxGrupo.Size = New System.Drawing.Size(189, 24)
        Me.cbxGrupo.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Descrição:"
        '
        'txtAssunto
        '
        Me.txtAssunto.Location = New System.Drawing.Point(120, 139)
        Me.txtAssunto.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtAssunto.Multiline = True
        Me.txtAssunto.Name = "txtAssunto"
        Me.txtAssunto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAssunto.Size = New System.Drawing.Size(313, 132)
        Me.txtAssunto.TabIndex = 5
        '
        'lblId
        '
        Me.lblId.AutoSize = True
        Me.lblId.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblId.Location = New System.Drawing.Point(117, 28)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(18, 16)
        Me.lblId.TabIndex = 1
        Me.lblId.Text = "Id"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Id:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Grupo:"
        '
        'cbxUsuario
        '
        Me.cbxUsuario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxUsuario.FormattingEnabled = True
        Me.cbxUsuario.Location = New System.Drawing.Point(132, 301)
        Me.cbxUsuario.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxUsuario.Name = "cbxUsuario"
        Me.cbxUsuario.Size = New System.Drawing.Size(189, 24)
        Me.cbxUsuario.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 303)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Responsável:"
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Image = CType(resources.GetObject("btnConfirmar.Image"), System.Drawing.Image)
        Me.btnConfirmar.Location = New System.Drawing.Point(339, 335)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Size = New System.Drawing.Size(94, 45)
        Me.btnConfirmar.TabIndex = 23
        Me.btnConfirmar.Text = "Confirmar"
        Me.btnConfirmar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnConfirmar.UseVisualStyleBackColor = True
        '
        'cbxTipo
        '
        Me.cbxTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipo.FormattingEnabled = True
        Me.cbxTipo.Location = New System.Drawing.Point(120, 106)
        Me.cbxTipo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxTipo.Name = "cbxTipo"
        Me.cbxTipo.Size = New System.Drawing.Size(189, 24)
        Me.cbxTipo.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Tipo:"
        '
        'frmEncaminharChamado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(463, 392)
        Me.Controls.Add(Me.btnConfirmar)
        Me.Controls.Add(Me.cbxUsuario)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.gbxDados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmEncaminharChamado"
        Me.Text = "Encaminhar Chamado"
        Me.gbxDados.ResumeLayout(False)
        Me.gbxDados.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gbxDados As GroupBox
    Friend WithEvents lblDataAbertura As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents cbxGrupo As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtAssunto As TextBox
    Friend WithEvents lblId As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cbxUsuario As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents btnConfirmar As Button
    Friend WithEvents cbxTipo As ComboBox
    Friend WithEvents Label6 As Label
End Class
