<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmRoyaltiesProduto
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlBotoes = New System.Windows.Forms.Panel()
        Me.btnObservacoes = New System.Windows.Forms.Button()
        Me.btnAnexos = New System.Windows.Forms.Button()
        Me.dtgRegras = New System.Windows.Forms.DataGridView()
        CType(Me.dtgRegras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBotoes.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlBotoes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBotoes.Height = 40
        Me.pnlBotoes.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnObservacoes, Me.btnAnexos})
        Me.btnObservacoes.SetBounds(12, 8, 100, 24)
        Me.btnObservacoes.Name = "btnObservacoes"
        Me.btnObservacoes.Text = "Observações"
        Me.btnAnexos.SetBounds(118, 8, 90, 24)
        Me.btnAnexos.Name = "btnAnexos"
        Me.btnAnexos.Text = "Anexos"
        Me.dtgRegras.AllowUserToAddRows = False
        Me.dtgRegras.ReadOnly = True
        Me.dtgRegras.MultiSelect = False
        Me.dtgRegras.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgRegras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgRegras.Name = "dtgRegras"
        Me.dtgRegras.Columns.Add("id", "Id")
        Me.dtgRegras.Columns.Add("licenciado", "Licenciado")
        Me.ClientSize = New System.Drawing.Size(600, 450)
        Me.Controls.Add(Me.dtgRegras)
        Me.Controls.Add(Me.pnlBotoes)
        Me.Name = "frmRoyaltiesProduto"
        Me.Text = "Regras de Royalties por Produto"
        CType(Me.dtgRegras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBotoes.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlBotoes As System.Windows.Forms.Panel
    Friend WithEvents btnObservacoes As System.Windows.Forms.Button
    Friend WithEvents btnAnexos As System.Windows.Forms.Button
    Friend WithEvents dtgRegras As System.Windows.Forms.DataGridView
End Class
