<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLogAlteracaoEan
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("data", "Data")
        Me.dtgDados.Columns.Add("usuario", "Usuário")
        Me.dtgDados.Columns.Add("licenciado", "Licenciado")
        Me.dtgDados.Columns.Add("tipo", "Tipo")
        Me.dtgDados.Columns.Add("numero", "Pedido/Nota")
        Me.dtgDados.Columns.Add("eanAnterior", "EAN Anterior")
        Me.dtgDados.Columns.Add("eanNovo", "EAN Novo")
        Me.dtgDados.Columns.Add("motivo", "Motivo")
        Me.ClientSize = New System.Drawing.Size(900, 450)
        Me.Controls.Add(Me.dtgDados)
        Me.KeyPreview = True
        Me.Name = "frmLogAlteracaoEan"
        Me.Text = "Log de Alteração de EAN"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
