<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmOportunidadeLicenciados
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlBotoes = New System.Windows.Forms.Panel()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBotoes.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlBotoes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBotoes.Height = 40
        Me.pnlBotoes.Controls.Add(Me.btnNovo)
        Me.btnNovo.SetBounds(12, 8, 90, 24)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Novo"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("id", "Id")
        Me.dtgDados.Columns("id").Visible = False
        Me.dtgDados.Columns.Add("licenciado", "Licenciado")
        Me.dtgDados.Columns.Add("diasPesquisa", "Dias Pesquisa")
        Me.dtgDados.Columns.Add("estado", "Estados")
        Me.dtgDados.Columns.Add("ticket", "Ticket Médio Mínimo")
        Me.dtgDados.Columns.Add("email", "Email")
        Me.dtgDados.Columns.Add("ativo", "Ativo")
        Me.dtgDados.Columns("ticket").DefaultCellStyle.Format = "N2"
        Me.ClientSize = New System.Drawing.Size(900, 450)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.pnlBotoes)
        Me.KeyPreview = True
        Me.Name = "frmOportunidadeLicenciados"
        Me.Text = "Oportunidade Licenciados"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBotoes.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlBotoes As System.Windows.Forms.Panel
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
