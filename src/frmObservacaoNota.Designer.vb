<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmObservacaoNota
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlNova = New System.Windows.Forms.Panel()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.dtgObservacao = New System.Windows.Forms.DataGridView()
        CType(Me.dtgObservacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNova.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlNova.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlNova.Height = 90
        Me.pnlNova.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtObservacao, Me.btnSalvar})
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacao.SetBounds(12, 12, 560, 66)
        Me.txtObservacao.Name = "txtObservacao"
        Me.btnSalvar.SetBounds(584, 12, 100, 30)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        Me.dtgObservacao.AllowUserToAddRows = False
        Me.dtgObservacao.ReadOnly = True
        Me.dtgObservacao.RowHeadersVisible = False
        Me.dtgObservacao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgObservacao.Name = "dtgObservacao"
        Me.dtgObservacao.Columns.Add("data", "Data")
        Me.dtgObservacao.Columns.Add("nome", "Usuário")
        Me.dtgObservacao.Columns.Add("observacao", "Observação")
        Me.dtgObservacao.Columns("data").Width = 120
        Me.dtgObservacao.Columns("observacao").AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ClientSize = New System.Drawing.Size(700, 400)
        Me.Controls.Add(Me.dtgObservacao)
        Me.Controls.Add(Me.pnlNova)
        Me.KeyPreview = True
        Me.Name = "frmObservacaoNota"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Observações da Nota"
        CType(Me.dtgObservacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNova.ResumeLayout(False)
        Me.pnlNova.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlNova As System.Windows.Forms.Panel
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents dtgObservacao As System.Windows.Forms.DataGridView
End Class
