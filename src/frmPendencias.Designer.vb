<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPendencias
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.dtgPendencias = New System.Windows.Forms.DataGridView()
        CType(Me.dtgPendencias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.dtgPendencias.AllowUserToAddRows = False
        Me.dtgPendencias.ReadOnly = True
        Me.dtgPendencias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgPendencias.Name = "dtgPendencias"
        Me.dtgPendencias.Columns.Add("id", "Id")
        Me.dtgPendencias.Columns.Add("tipo", "Tipo")
        Me.dtgPendencias.Columns.Add("referencia", "Referência")
        Me.dtgPendencias.Columns.Add("descricao", "Descrição")
        Me.dtgPendencias.Columns.Add("prazo", "Prazo")
        Me.dtgPendencias.Columns.Add("abertura", "Abertura")
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.dtgPendencias)
        Me.Name = "frmPendencias"
        Me.Text = "Pendências"
        CType(Me.dtgPendencias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents dtgPendencias As System.Windows.Forms.DataGridView
End Class
