<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmChamados
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.chkEncerrados = New System.Windows.Forms.CheckBox()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnEncaminhar = New System.Windows.Forms.Button()
        Me.dtgChamados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgChamados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 40
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkEncerrados, Me.btnConsultar, Me.btnNovo, Me.btnEncaminhar})
        Me.chkEncerrados.SetBounds(12, 10, 140, 20)
        Me.chkEncerrados.Name = "chkEncerrados"
        Me.chkEncerrados.Text = "Exibir encerrados"
        Me.btnConsultar.SetBounds(160, 8, 90, 24)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Text = "Consultar"
        Me.btnNovo.SetBounds(256, 8, 90, 24)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Novo"
        Me.btnEncaminhar.SetBounds(352, 8, 90, 24)
        Me.btnEncaminhar.Name = "btnEncaminhar"
        Me.btnEncaminhar.Text = "Encaminhar"
        Me.dtgChamados.AllowUserToAddRows = False
        Me.dtgChamados.ReadOnly = True
        Me.dtgChamados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgChamados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgChamados.Name = "dtgChamados"
        Me.dtgChamados.Columns.Add("id", "Id")
        Me.dtgChamados.Columns.Add("dataAbertura", "Abertura")
        Me.dtgChamados.Columns.Add("descricao", "Descrição")
        Me.dtgChamados.Columns.Add("grupo", "Grupo")
        Me.dtgChamados.Columns.Add("tipo", "Tipo")
        Me.dtgChamados.Columns.Add("usuarioAbertura", "Aberto por")
        Me.dtgChamados.Columns.Add("usuarioResponsavel", "Responsável")
        Me.dtgChamados.Columns.Add("situacao", "Situação")
        Me.dtgChamados.Columns.Add("previsao", "Previsão")
        Me.ClientSize = New System.Drawing.Size(1000, 500)
        Me.Controls.Add(Me.dtgChamados)
        Me.Controls.Add(Me.pnlFiltros)
        Me.Name = "frmChamados"
        Me.Text = "Chamados"
        CType(Me.dtgChamados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents chkEncerrados As System.Windows.Forms.CheckBox
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnEncaminhar As System.Windows.Forms.Button
    Friend WithEvents dtgChamados As System.Windows.Forms.DataGridView
End Class
