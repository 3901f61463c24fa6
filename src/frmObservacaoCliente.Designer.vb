<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmObservacaoCliente
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.rtbObservacao = New System.Windows.Forms.RichTextBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.dtgObservacao = New System.Windows.Forms.DataGridView()
        CType(Me.dtgObservacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.rtbObservacao.SetBounds(12, 12, 640, 90)
        Me.rtbObservacao.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.rtbObservacao.Name = "rtbObservacao"
        Me.btnSalvar.SetBounds(664, 12, 108, 30)
        Me.btnSalvar.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        Me.dtgObservacao.SetBounds(12, 112, 760, 336)
        Me.dtgObservacao.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.dtgObservacao.AllowUserToAddRows = False
        Me.dtgObservacao.ReadOnly = True
        Me.dtgObservacao.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgObservacao.Name = "dtgObservacao"
        Me.dtgObservacao.Columns.Add("data", "Data")
        Me.dtgObservacao.Columns.Add("nome", "Usuário")
        Me.dtgObservacao.Columns.Add("observacao", "Observação")
        Me.dtgObservacao.Columns("data").DefaultCellStyle.Format = "G"
        Me.dtgObservacao.Columns("observacao").AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dtgObservacao.Columns("observacao").DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.ClientSize = New System.Drawing.Size(784, 460)
        Me.Controls.Add(Me.rtbObservacao)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.dtgObservacao)
        Me.Name = "frmObservacaoCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Observações do Cliente"
        CType(Me.dtgObservacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents rtbObservacao As System.Windows.Forms.RichTextBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents dtgObservacao As System.Windows.Forms.DataGridView
End Class
