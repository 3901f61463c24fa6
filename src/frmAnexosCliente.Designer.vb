<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnexosCliente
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnexosCliente))
        Me.btnAdicionar = New System.Windows.Forms.Button()
        Me.dtgAnexos = New System.Windows.Forms.DataGridView()
        Me.btnRemover = New System.Windows.Forms.Button()
        Me.anexo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dtgAnexos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Image = CType(resources.GetObject("btnAdicionar.Image"), System.Drawing.Image)
        Me.btnAdicionar.Location = New System.Drawing.Point(546, 169)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(89, 31)
        Me.btnAdicionar.TabIndex = 0
        Me.btnAdicionar.Text = "Adicionar"
        Me.btnAdicionar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdicionar.UseVisualStyleBackColor = True
        '
        'dtgAnexos
        '
        Me.dtgAnexos.BackgroundColor = System.Drawing.Color.White
        Me.dtgAnexos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAnexos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.anexo})
        Me.dtgAnexos.Location = New System.Drawing.Point(12, 12)
        Me.dtgAnexos.Name = "dtgAnexos"
        Me.dtgAnexos.RowHeadersVisible = False
        Me.dtgAnexos.Size = New System.Drawing.Size(623, 150)
        Me.dtgAnexos.TabIndex = 2
        '
        'btnRemover
        '
        Me.btnRemover.Image = CType(resources.GetObject("btnRemover.Image"), System.Drawing.Image)
        Me.btnRemover.Location = New System.Drawing.Point(451, 169)
        Me.btnRemover.Name = "btnRemover"
        Me.btnRemover.Size = New System.Drawing.Size(89, 31)
        Me.btnRemover.TabIndex = 5
        Me.btnRemover.Text = "Remover"
        Me.btnRemover.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRemover.UseVisualStyleBackColor = True
        '
        'anexo
        '
        Me.anexo.HeaderText = "Anexo"
        Me.anexo.Name = "anexo"
        Me.anexo.ReadOnly = True
        '
        'frmAnexosCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(647, 207)
        Me.Controls.Add(Me.btnRemover)
        Me.Controls.Add(Me.dtgAnexos)
        Me.Controls.Add(Me.btnAdicionar)
        Me.Name = "frmAnexosCliente"
        Me.Text = "Anexos"
        CType(Me.dtgAnexos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAdicionar As System.Windows.Forms.Button
    Friend WithEvents dtgAnexos As System.Windows.Forms.DataGridView
    Friend WithEvents btnRemover As System.Windows.Forms.Button
    Friend WithEvents anexo As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
