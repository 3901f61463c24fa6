<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmListaMensagens
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("codigo", "Campo")
        Me.dtgDados.Columns.Add("descricao", "Mensagem")
        Me.dtgDados.Columns("codigo").Width = 150
        Me.dtgDados.Columns("descricao").AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ClientSize = New System.Drawing.Size(700, 350)
        Me.Controls.Add(Me.dtgDados)
        Me.KeyPreview = True
        Me.Name = "frmListaMensagens"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mensagens"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
