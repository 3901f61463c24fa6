<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmFechamentoPendente
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 40
        Me.pnlFiltros.Controls.Add(Me.btnConsultar)
        Me.btnConsultar.SetBounds(12, 8, 90, 24)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Text = "Atualizar"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("cLicenciado", "Licenciado")
        Me.dtgDados.Columns.Add("cMes", "Mês/Ano")
        Me.dtgDados.Columns.Add("cNotas", "Notas em Aberto")
        Me.dtgDados.Columns.Add("cPrevia", "Prévia")
        Me.dtgDados.Columns("cLicenciado").Width = 300
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.pnlFiltros)
        Me.Name = "frmFechamentoPendente"
        Me.Text = "Fechamentos Pendentes"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
