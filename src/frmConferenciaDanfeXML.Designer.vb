<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmConferenciaDanfeXML
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.pnlTopo = New System.Windows.Forms.Panel()
        Me.lblChave = New System.Windows.Forms.Label()
        Me.lblResultado = New System.Windows.Forms.Label()
        Me.dtgCabecalho = New System.Windows.Forms.DataGridView()
        Me.dtgItens = New System.Windows.Forms.DataGridView()
        CType(Me.dtgCabecalho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgItens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTopo.SuspendLayout()
        Me.SuspendLayout()
        Me.pnlTopo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTopo.Height = 50
        Me.pnlTopo.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblChave, Me.lblResultado})
        Me.lblChave.SetBounds(12, 6, 700, 18)
        Me.lblChave.Name = "lblChave"
        Me.lblResultado.SetBounds(12, 26, 700, 18)
        Me.lblResultado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblResultado.Name = "lblResultado"
        Me.dtgCabecalho.AllowUserToAddRows = False
        Me.dtgCabecalho.ReadOnly = True
        Me.dtgCabecalho.RowHeadersVisible = False
        Me.dtgCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.dtgCabecalho.Height = 150
        Me.dtgCabecalho.Name = "dtgCabecalho"
        Me.dtgCabecalho.Columns.Add("campo", "Campo")
        Me.dtgCabecalho.Columns.Add("xml", "XML")
        Me.dtgCabecalho.Columns.Add("nota", "Nota")
        Me.dtgCabecalho.Columns.Add("situacao", "Situação")
        Me.dtgCabecalho.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgItens.AllowUserToAddRows = False
        Me.dtgItens.ReadOnly = True
        Me.dtgItens.RowHeadersVisible = False
        Me.dtgItens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgItens.Name = "dtgItens"
        Me.dtgItens.Columns.Add("ean", "EAN")
        Me.dtgItens.Columns.Add("descricao", "Produto")
        Me.dtgItens.Columns.Add("cfopXml", "CFOP XML")
        Me.dtgItens.Columns.Add("cfopNota", "CFOP Nota")
        Me.dtgItens.Columns.Add("qtdeXml", "Qtde XML")
        Me.dtgItens.Columns.Add("qtdeNota", "Qtde Nota")
        Me.dtgItens.Columns.Add("valorXml", "Vlr. Unit. XML")
        Me.dtgItens.Columns.Add("valorNota", "Vlr. Unit. Nota")
        Me.dtgItens.Columns.Add("situacao", "Situação")
        Me.dtgItens.Columns("descricao").Width = 250
        Me.ClientSize = New System.Drawing.Size(1000, 550)
        Me.Controls.Add(Me.dtgItens)
        Me.Controls.Add(Me.dtgCabecalho)
        Me.Controls.Add(Me.pnlTopo)
        Me.KeyPreview = True
        Me.Name = "frmConferenciaDanfeXML"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conferência DANFE x XML"
        CType(Me.dtgCabecalho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgItens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTopo.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlTopo As System.Windows.Forms.Panel
    Friend WithEvents lblChave As System.Windows.Forms.Label
    Friend WithEvents lblResultado As System.Windows.Forms.Label
    Friend WithEvents dtgCabecalho As System.Windows.Forms.DataGridView
    Friend WithEvents dtgItens As System.Windows.Forms.DataGridView
End Class
