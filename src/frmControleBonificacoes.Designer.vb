<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmControleBonificacoes
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("licensed_id", "Cód.")
        Me.dtgDados.Columns.Add("licenciado", "Licenciado")
        Me.dtgDados.Columns.Add("notas", "Notas a Autorizar")
        Me.dtgDados.Columns.Add("primeira", "Nota Mais Antiga")
        Me.dtgDados.Columns("licenciado").Width = 300
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.dtgDados)
        Me.KeyPreview = True
        Me.Name = "frmControleBonificacoes"
        Me.Text = "Bonificações"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
