<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmConsultaTabela
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblLicenciado = New System.Windows.Forms.Label()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.lblPeriodo = New System.Windows.Forms.Label()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnExportarExcel = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnAcao = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 36
        Me.pnlFiltros.Padding = New System.Windows.Forms.Padding(6, 4, 6, 0)
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLicenciado, Me.cbxLicenciado, Me.lblPeriodo, Me.dtpInicial, Me.dtpFinal, Me.btnConsultar, Me.btnExportarExcel, Me.btnNovo, Me.btnAcao})
        Me.lblLicenciado.AutoSize = True
        Me.lblLicenciado.Margin = New System.Windows.Forms.Padding(3, 8, 0, 0)
        Me.lblLicenciado.Text = "Licenciado:"
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.Width = 260
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.lblPeriodo.AutoSize = True
        Me.lblPeriodo.Margin = New System.Windows.Forms.Padding(3, 8, 0, 0)
        Me.lblPeriodo.Text = "Período:"
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Width = 100
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Width = 100
        Me.dtpFinal.Name = "dtpFinal"
        Me.btnConsultar.Size = New System.Drawing.Size(90, 24)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Text = "Consultar"
        Me.btnExportarExcel.Size = New System.Drawing.Size(90, 24)
        Me.btnExportarExcel.Name = "btnExportarExcel"
        Me.btnExportarExcel.Text = "Excel"
        Me.btnNovo.Size = New System.Drawing.Size(90, 24)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Text = "Novo"
        Me.btnAcao.AutoSize = True
        Me.btnAcao.Name = "btnAcao"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.AllowUserToDeleteRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.ClientSize = New System.Drawing.Size(1000, 500)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.pnlFiltros)
        Me.KeyPreview = True
        Me.Name = "frmConsultaTabela"
        Me.Text = "Consulta"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.pnlFiltros.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblLicenciado As System.Windows.Forms.Label
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriodo As System.Windows.Forms.Label
    Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents btnExportarExcel As System.Windows.Forms.Button
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnAcao As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
