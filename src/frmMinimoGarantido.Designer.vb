<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMinimoGarantido
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("cLicenciado", "Licenciado")
        Me.dtgDados.Columns.Add("cPeriodos", "Períodos")
        Me.dtgDados.Columns.Add("cDataFinal", "Até")
        Me.dtgDados.Columns.Add("cFaturamento", "Faturamento")
        Me.dtgDados.Columns.Add("cRoyalties", "Royalties")
        Me.dtgDados.Columns.Add("cMarketing", "Marketing")
        Me.dtgDados.Columns("cLicenciado").Width = 300
        Me.dtgDados.Columns("cFaturamento").DefaultCellStyle.Format = "N2"
        Me.dtgDados.Columns("cRoyalties").DefaultCellStyle.Format = "N2"
        Me.dtgDados.Columns("cMarketing").DefaultCellStyle.Format = "N2"
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.dtgDados)
        Me.Name = "frmMinimoGarantido"
        Me.Text = "Mínimos Garantidos"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
