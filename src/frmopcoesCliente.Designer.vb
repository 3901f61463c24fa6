<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmopcoesCliente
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
        Me.rbpreevazios = New System.Windows.Forms.RadioButton()
        Me.rbpreetodos = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rbpreevazios
        '
        Me.rbpreevazios.AutoSize = True
        Me.rbpreevazios.Location = New System.Drawing.Point(12, 12)
        Me.rbpreevazios.Name = "rbpreevazios"
        Me.rbpreevazios.Size = New System.Drawing.Size(108, 17)
        Me.rbpreevazios.TabIndex = 2
        Me.rbpreevazios.TabStop = True
        Me.rbpreevazios.Text = "Preencher Vazios"
        Me.rbpreevazios.UseVisualStyleBackColor = True
        '
        'rbpreetodos
        '
        Me.rbpreetodos.AutoSize = True
        Me.rbpreetodos.Location = New System.Drawing.Point(12, 36)
        Me.rbpreetodos.Name = "rbpreetodos"
        Me.rbpreetodos.Size = New System.Drawing.Size(107, 17)
        Me.rbpreetodos.TabIndex = 3
        Me.rbpreetodos.TabStop = True
        Me.rbpreetodos.Text = "Preencher Todos"
        Me.rbpreetodos.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 65)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(108, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Aplicar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmopcoesCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(131, 95)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.rbpreetodos)
        Me.Controls.Add(Me.rbpreevazios)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmopcoesCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Royalties"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbpreevazios As System.Windows.Forms.RadioButton
    Friend WithEvents rbpreetodos As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
