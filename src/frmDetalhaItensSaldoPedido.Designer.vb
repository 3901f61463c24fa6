<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDetalhaItensSaldoPedido
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblPedido = New System.Windows.Forms.Label()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.lblPedido.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPedido.Height = 30
        Me.lblPedido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPedido.Name = "lblPedido"
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("referencia", "Referência")
        Me.dtgDados.Columns.Add("descricao", "Descrição")
        Me.dtgDados.Columns.Add("qtdePedido", "Qtde Pedida")
        Me.dtgDados.Columns.Add("qtdeCancelada", "Qtde. Cancelada")
        Me.dtgDados.Columns.Add("qtdeFaturada", "Qtde Faturada")
        Me.dtgDados.Columns.Add("saldo", "Saldo")
        Me.dtgDados.Columns.Add("preco", "Preço")
        Me.dtgDados.Columns.Add("valorSaldo", "Valor Saldo")
        Me.dtgDados.Columns("preco").DefaultCellStyle.Format = "N2"
        Me.dtgDados.Columns("valorSaldo").DefaultCellStyle.Format = "N2"
        Me.ClientSize = New System.Drawing.Size(900, 450)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.lblPedido)
        Me.KeyPreview = True
        Me.Name = "frmDetalhaItensSaldoPedido"
        Me.Text = "Itens do Pedido - Saldo"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblPedido As System.Windows.Forms.Label
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
