<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmFechamentoSaldo
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 40
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxLicenciado, Me.btnConsultar, Me.lblTotal})
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.SetBounds(12, 10, 260, 21)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.btnConsultar.SetBounds(280, 8, 90, 24)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Text = "Consultar"
        Me.lblTotal.SetBounds(380, 12, 250, 20)
        Me.lblTotal.Name = "lblTotal"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("cLicenciado", "Licenciado")
        Me.dtgDados.Columns.Add("cCnpj", "Cnpj/Cpf")
        Me.dtgDados.Columns.Add("cCliente", "Cliente")
        Me.dtgDados.Columns.Add("cSaldo", "Saldo R$")
        Me.dtgDados.Columns("cSaldo").DefaultCellStyle.Format = "N2"
        Me.dtgDados.Columns("cLicenciado").Width = 250
        Me.dtgDados.Columns("cCliente").Width = 300
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.pnlFiltros)
        Me.Name = "frmFechamentoSaldo"
        Me.Text = "Consulta Saldos"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
