<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEmitirNotas
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.dtpMes = New System.Windows.Forms.DateTimePicker()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnEmitir = New System.Windows.Forms.Button()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.cEmitir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 40
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.dtpMes, Me.btnConsultar, Me.btnEmitir})
        Me.dtpMes.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMes.CustomFormat = "MM/yyyy"
        Me.dtpMes.SetBounds(12, 10, 90, 21)
        Me.dtpMes.Name = "dtpMes"
        Me.btnConsultar.SetBounds(110, 8, 90, 24)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Text = "Consultar"
        Me.btnEmitir.SetBounds(210, 8, 90, 24)
        Me.btnEmitir.Name = "btnEmitir"
        Me.btnEmitir.Text = "Emitir"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.cEmitir.Name = "cEmitir"
        Me.cEmitir.HeaderText = "Emitir"
        Me.cEmitir.Width = 50
        Me.dtgDados.Columns.Add(Me.cEmitir)
        Me.dtgDados.Columns.Add("cNome", "Fechamento")
        Me.dtgDados.Columns.Add("cDestinatario", "Destinatário")
        Me.dtgDados.Columns.Add("cValor", "Valor R$")
        Me.dtgDados.Columns.Add("cNota", "Nota")
        Me.dtgDados.Columns("cValor").DefaultCellStyle.Format = "N2"
        Me.dtgDados.Columns("cNome").Width = 250
        Me.dtgDados.Columns("cDestinatario").Width = 300
        For Each coluna In {"cNome", "cDestinatario", "cValor", "cNota"}
            Me.dtgDados.Columns(coluna).ReadOnly = True
        Next
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.pnlFiltros)
        Me.Name = "frmEmitirNotas"
        Me.Text = "Emitir Notas"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents dtpMes As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents btnEmitir As System.Windows.Forms.Button
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents cEmitir As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
