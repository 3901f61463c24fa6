<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCadastroTabela
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlTopo = New System.Windows.Forms.Panel()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.cRemover = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pnlDetalhe = New System.Windows.Forms.Panel()
        Me.btnNovoDetalhe = New System.Windows.Forms.Button()
        Me.dtgDetalhe = New System.Windows.Forms.DataGridView()
        Me.cRemoverDetalhe = New System.Windows.Forms.DataGridViewImageColumn()
        Me.SuspendLayout()
        Me.pnlTopo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTopo.Height = 32
        Me.pnlTopo.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnNovo, Me.btnExportarExcel})
        Me.btnNovo.SetBounds(4, 4, 90, 24)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Novo"
        Me.btnExportarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportarExcel.Image = My.Resources.Resources.excel
        Me.btnExportarExcel.SetBounds(770, 4, 24, 24)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.cRemover.HeaderText = ""
        Me.cRemover.Image = My.Resources.Resources.erase16
        Me.cRemover.Name = "cRemover"
        Me.cRemover.ReadOnly = True
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.Columns.Add(Me.cRemover)
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersWidth = 10
        Me.pnlDetalhe.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDetalhe.Height = 220
        Me.pnlDetalhe.Controls.AddRange(New System.Windows.Forms.Control() {Me.dtgDetalhe, Me.btnNovoDetalhe})
        Me.btnNovoDetalhe.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnNovoDetalhe.Name = "btnNovoDetalhe"
        Me.btnNovoDetalhe.Text = "Novo"
        Me.cRemoverDetalhe.HeaderText = ""
        Me.cRemoverDetalhe.Image = My.Resources.Resources.erase16
        Me.cRemoverDetalhe.Name = "cRemoverDetalhe"
        Me.cRemoverDetalhe.ReadOnly = True
        Me.dtgDetalhe.AllowUserToAddRows = False
        Me.dtgDetalhe.BackgroundColor = System.Drawing.Color.White
        Me.dtgDetalhe.Columns.Add(Me.cRemoverDetalhe)
        Me.dtgDetalhe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDetalhe.Name = "dtgDetalhe"
        Me.dtgDetalhe.RowHeadersWidth = 10
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 554)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dtgDados, Me.pnlDetalhe, Me.pnlTopo})
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.KeyPreview = True
        Me.Name = "frmCadastroTabela"
        Me.Text = "Cadastro"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlTopo As System.Windows.Forms.Panel
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnExportarExcel As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents cRemover As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents pnlDetalhe As System.Windows.Forms.Panel
    Friend WithEvents btnNovoDetalhe As System.Windows.Forms.Button
    Friend WithEvents dtgDetalhe As System.Windows.Forms.DataGridView
    Friend WithEvents cRemoverDetalhe As System.Windows.Forms.DataGridViewImageColumn
End Class
