<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmGruposLoja
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.lblLicenciado = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.dtgGrupos = New System.Windows.Forms.DataGridView()
        CType(Me.dtgGrupos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 40
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLicenciado, Me.cbxLicenciado, Me.btnConsultar, Me.btnNovo, Me.btnImportar})
        Me.lblLicenciado.SetBounds(12, 13, 70, 20)
        Me.lblLicenciado.Text = "Licenciado:"
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.SetBounds(84, 10, 260, 21)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.btnConsultar.SetBounds(352, 8, 90, 24)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Text = "Consultar"
        Me.btnNovo.SetBounds(448, 8, 90, 24)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Novo"
        Me.btnImportar.SetBounds(544, 8, 90, 24)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Text = "Importar"
        Me.dtgGrupos.AllowUserToAddRows = False
        Me.dtgGrupos.ReadOnly = True
        Me.dtgGrupos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgGrupos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgGrupos.Name = "dtgGrupos"
        Me.dtgGrupos.Columns.Add("id", "Id")
        Me.dtgGrupos.Columns.Add("nome", "Nome")
        Me.dtgGrupos.Columns.Add("descricao", "Descrição")
        Me.dtgGrupos.Columns.Add("licenciado", "Licenciado")
        Me.dtgGrupos.Columns.Add("clientes", "Clientes Ativos")
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.dtgGrupos)
        Me.Controls.Add(Me.pnlFiltros)
        Me.Name = "frmGruposLoja"
        Me.Text = "Grupos de Lojas"
        CType(Me.dtgGrupos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents lblLicenciado As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents dtgGrupos As System.Windows.Forms.DataGridView
End Class
