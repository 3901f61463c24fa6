<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPaíses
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

    'O Windows Forms Designer precisa do procedimento a seguir
    'Pode ser modificado usando o Windows Forms Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dtgPaises = New System.Windows.Forms.DataGridView()
        Me.cSelecione = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cPaises = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dtgPaises, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtgPaises
        '
        Me.dtgPaises.AllowUserToAddRows = False
        Me.dtgPaises.AllowUserToDeleteRows = False
        Me.dtgPaises.AllowUserToResizeColumns = False
        Me.dtgPaises.AllowUserToResizeRows = False
        Me.dtgPaises.BackgroundColor = System.Drawing.Color.White
        Me.dtgPaises.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgPaises.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cSelecione, Me.cPaises})
        Me.dtgPaises.Location = New System.Drawing.Point(12, 12)
        Me.dtgPaises.Name = "dtgPaises"
        Me.dtgPaises.RowHeadersVisible = False
        Me.dtgPaises.Size = New System.Drawing.Size(332, 399)
        Me.dtgPaises.TabIndex = 0
        '
        'cSelecione
        '
        Me.cSelecione.FillWeight = 65.0!
        Me.cSelecione.HeaderText = "Selecione"
        Me.cSelecione.Name = "cSelecione"
        Me.cSelecione.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cSelecione.Width = 65
        '
        'cPaises
        '
        Me.cPaises.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cPaises.HeaderText = "Países"
        Me.cPaises.Name = "cPaises"
        Me.cPaises.ReadOnly = True
        Me.cPaises.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'frmPaíses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(356, 421)
        Me.Controls.Add(Me.dtgPaises)
        Me.Name = "frmPaíses"
        Me.Text = "Países"
        CType(Me.dtgPaises, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtgPaises As System.Windows.Forms.DataGridView
    Friend WithEvents cSelecione As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cPaises As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
