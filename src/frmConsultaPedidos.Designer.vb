<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmConsultaPedidos
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlFiltros = New System.Windows.Forms.Panel()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.txtPedido = New System.Windows.Forms.TextBox()
        Me.cbxValidado = New System.Windows.Forms.ComboBox()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFiltros.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFiltros.Height = 60
        Me.pnlFiltros.Controls.AddRange(New System.Windows.Forms.Control() {Me.cbxLicenciado, Me.dtpInicial, Me.dtpFinal, Me.txtCliente, Me.txtPedido, Me.cbxValidado, Me.btnConsultar, Me.lblTotal})
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.SetBounds(12, 20, 220, 21)
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpInicial.SetBounds(240, 20, 100, 20)
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpFinal.SetBounds(346, 20, 100, 20)
        Me.txtCliente.SetBounds(452, 20, 180, 20)
        Me.txtPedido.SetBounds(638, 20, 100, 20)
        Me.cbxValidado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxValidado.SetBounds(744, 20, 100, 21)
        Me.btnConsultar.SetBounds(850, 18, 90, 24)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Text = "Consultar"
        Me.lblTotal.SetBounds(950, 22, 150, 20)
        Me.dtgDados.AllowUserToAddRows = False
        Me.dtgDados.ReadOnly = True
        Me.dtgDados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgDados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.Columns.Add("idPedido", "Id")
        Me.dtgDados.Columns("idPedido").Visible = False
        Me.dtgDados.Columns.Add("licenciado", "Licenciado")
        Me.dtgDados.Columns.Add("pedido", "Pedido")
        Me.dtgDados.Columns.Add("data", "Emissão")
        Me.dtgDados.Columns.Add("cliente", "CNPJ/CPF Cliente")
        Me.dtgDados.Columns.Add("tradename", "Cliente")
        Me.dtgDados.Columns.Add("type_id", "Cód. Tipo")
        Me.dtgDados.Columns.Add("tipo", "Tipo Pedido")
        Me.dtgDados.Columns.Add("validado", "Validado")
        Me.ClientSize = New System.Drawing.Size(1120, 560)
        Me.Controls.Add(Me.dtgDados)
        Me.Controls.Add(Me.pnlFiltros)
        Me.KeyPreview = True
        Me.Name = "frmConsultaPedidos"
        Me.Text = "Consulta Pedidos"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFiltros.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCliente As System.Windows.Forms.TextBox
    Friend WithEvents txtPedido As System.Windows.Forms.TextBox
    Friend WithEvents cbxValidado As System.Windows.Forms.ComboBox
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
End Class
