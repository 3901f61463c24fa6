<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutorizaBonificacao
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutorizaBonificacao))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtJustificativa = New System.Windows.Forms.TextBox()
        Me.btnNaoAutorizar = New System.Windows.Forms.Button()
        Me.btnAutorizar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxTipo = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Justificativa:"
        '
        'txtJustificativa
        '
        Me.txtJustificativa.Location = New System.Drawing.Point(93, 40)
        Me.txtJustificativa.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtJustificativa.Multiline = True
        Me.txtJustificativa.Name = "txtJustificativa"
        Me.txtJustificativa.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtJustificativa.Size = New System.Drawing.Size(377, 97)
        Me.txtJustificativa.TabIndex = 5
        '
        'btnNaoAutorizar
        '
        Me.btnNaoAutorizar.Image = CType(resources.GetObject("btnNaoAutorizar.Image"), System.Drawing.Image)
        Me.btnNaoAutorizar.Location = New System.Drawing.Point(93, 145)
        Me.btnNaoAutorizar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnNaoAutorizar.Name = "btnNaoAutorizar"
        Me.btnNaoAutorizar.Size = New System.Drawing.Size(163, 52)
        Me.btnNaoAutorizar.TabIndex = 1
        Me.btnNaoAutorizar.Text = "   Não Autorizar (Cobrança de Royalties)"
        Me.btnNaoAutorizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNaoAutorizar.UseVisualStyleBackColor = True
        '
        'btnAutorizar
        '
        Me.btnAutorizar.Image = CType(resources.GetObject("btnAutorizar.Image"), System.Drawing.Image)
        Me.btnAutorizar.Location = New System.Drawing.Point(307, 145)
        Me.btnAutorizar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnAutorizar.Name = "btnAutorizar"
        Me.btnAutorizar.Size = New System.Drawing.Size(163, 52)
        Me.btnAutorizar.TabIndex = 0
        Me.btnAutorizar.Text = "              Autorizar               (Não cobra royalties)"
        Me.btnAutorizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAutorizar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Tipo:"
        '
        'cbxTipo
        '
        Me.cbxTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTipo.FormattingEnabled = True
        Me.cbxTipo.Location = New System.Drawing.Point(93, 9)
        Me.cbxTipo.Name = "cbxTipo"
        Me.cbxTipo.Size = New System.Drawing.Size(163, 24)
        Me.cbxTipo.TabIndex = 3
        '
        'frmAutorizaBonificacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(482, 210)
        Me.Controls.Add(Me.cbxTipo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnNaoAutorizar)
        Me.Controls.Add(Me.btnAutorizar)
        Me.Controls.Add(Me.txtJustificativa)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmAutorizaBonificacao"
        Me.Text = "Autoriza Bonificacao"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents txtJustificativa As TextBox
    Friend WithEvents btnAutorizar As Button
    Friend WithEvents btnNaoAutorizar As Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxTipo As System.Windows.Forms.ComboBox
End Class
