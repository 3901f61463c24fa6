<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmplanejamentoRoyalties
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAno = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPesquisa = New System.Windows.Forms.TextBox()
        Me.btnPesquisa = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.dtgPlanejamento = New System.Windows.Forms.DataGridView()
        CType(Me.dtgPlanejamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 40
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txtAno, Me.Label2, Me.txtPesquisa, Me.btnPesquisa, Me.btnNovo, Me.btnEditar})
        Me.Label1.SetBounds(12, 13, 30, 20)
        Me.Label1.Text = "Ano:"
        Me.txtAno.SetBounds(45, 10, 60, 20)
        Me.txtAno.Name = "txtAno"
        Me.Label2.SetBounds(115, 13, 70, 20)
        Me.Label2.Text = "Licenciado:"
        Me.txtPesquisa.SetBounds(185, 10, 200, 20)
        Me.txtPesquisa.Name = "txtPesquisa"
        Me.btnPesquisa.SetBounds(395, 8, 90, 24)
        Me.btnPesquisa.Name = "btnPesquisa"
        Me.btnPesquisa.Text = "Pesquisar"
        Me.btnNovo.SetBounds(495, 8, 90, 24)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Novo"
        Me.btnEditar.SetBounds(591, 8, 90, 24)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Text = "Editar"
        Me.dtgPlanejamento.AllowUserToAddRows = False
        Me.dtgPlanejamento.ReadOnly = True
        Me.dtgPlanejamento.MultiSelect = False
        Me.dtgPlanejamento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgPlanejamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgPlanejamento.Name = "dtgPlanejamento"
        Me.dtgPlanejamento.Columns.Add("licensed_id", "Id")
        Me.dtgPlanejamento.Columns.Add("licenciado", "Licenciado")
        ' Month columns carry getNomeMes names, which carregarPlanejamento fills by.
        For mes As Integer = 1 To 12
            Me.dtgPlanejamento.Columns.Add(getNomeMes(mes), getNomeMes(mes))
        Next
        Me.dtgPlanejamento.Columns.Add("total", "Total")
        For mes As Integer = 2 To Me.dtgPlanejamento.ColumnCount - 1
            Me.dtgPlanejamento.Columns(mes).DefaultCellStyle.Format = "N2"
            Me.dtgPlanejamento.Columns(mes).DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Next
        Me.ClientSize = New System.Drawing.Size(1120, 560)
        Me.Controls.Add(Me.dtgPlanejamento)
        Me.Controls.Add(Me.pnlFiltros)
        Me.Name = "frmplanejamentoRoyalties"
        Me.Text = "Planejamento Royalties"
        CType(Me.dtgPlanejamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAno As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPesquisa As System.Windows.Forms.TextBox
    Friend WithEvents btnPesquisa As System.Windows.Forms.Button
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnEditar As System.Windows.Forms.Button
    Friend WithEvents dtgPlanejamento As System.Windows.Forms.DataGridView
End Class
