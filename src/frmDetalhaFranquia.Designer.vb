<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDetalhaFranquia
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.txtCnpjCpf = New System.Windows.Forms.TextBox()
        Me.txtRazaoSocial = New System.Windows.Forms.TextBox()
        Me.txtNomePersonalizado = New System.Windows.Forms.TextBox()
        Me.chkFranquiaAtiva = New System.Windows.Forms.CheckBox()
        Me.txtCodigoGalrovio = New System.Windows.Forms.TextBox()
        Me.txtTipoLoja = New System.Windows.Forms.TextBox()
        Me.txtDataAbertura = New System.Windows.Forms.TextBox()
        Me.dtpDataVencimento = New System.Windows.Forms.DateTimePicker()
        Me.txtAreaAtuacao = New System.Windows.Forms.TextBox()
        Me.txtAreaExclusividade = New System.Windows.Forms.TextBox()
        Me.txtProdutosExclusivos = New System.Windows.Forms.TextBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Dim rotulos() As String = {"CNPJ/CPF:", "Razão Social:", "Nome Personalizado:", "Cód. Franquia Galrovio:", "Tipo de Loja:",
            "Data Abertura:", "Data Vencimento:", "Área de Atuação:", "Área de Exclusividade:", "Produtos Exclusivos:"}
        Dim campos() As System.Windows.Forms.Control = {Me.txtCnpjCpf, Me.txtRazaoSocial, Me.txtNomePersonalizado, Me.txtCodigoGalrovio, Me.txtTipoLoja,
            Me.txtDataAbertura, Me.dtpDataVencimento, Me.txtAreaAtuacao, Me.txtAreaExclusividade, Me.txtProdutosExclusivos}
        Dim topo As Integer = 12
        For i = 0 To campos.Length - 1
            Me.Controls.Add(New System.Windows.Forms.Label With {.Text = rotulos(i), .Location = New System.Drawing.Point(12, topo + 3), .AutoSize = True})
            Dim altura As Integer = If(i >= 7, 60, 20)
            campos(i).SetBounds(160, topo, 440, altura)
            Me.Controls.Add(campos(i))
            topo += altura + 8
        Next
        Me.txtCnpjCpf.ReadOnly = True
        Me.txtRazaoSocial.ReadOnly = True
        Me.txtAreaAtuacao.Multiline = True
        Me.txtAreaExclusividade.Multiline = True
        Me.txtProdutosExclusivos.Multiline = True
        Me.txtProdutosExclusivos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dtpDataVencimento.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDataVencimento.ShowCheckBox = True
        Me.dtpDataVencimento.Width = 120
        Me.chkFranquiaAtiva.SetBounds(160, topo, 140, 20)
        Me.chkFranquiaAtiva.Name = "chkFranquiaAtiva"
        Me.chkFranquiaAtiva.Text = "Franquia Ativa"
        Me.btnSalvar.SetBounds(510, topo, 90, 28)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Text = "Salvar"
        Me.Controls.Add(Me.chkFranquiaAtiva)
        Me.Controls.Add(Me.btnSalvar)
        Me.ClientSize = New System.Drawing.Size(620, topo + 44)
        Me.KeyPreview = True
        Me.Name = "frmDetalhaFranquia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Franquia"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtCnpjCpf As System.Windows.Forms.TextBox
    Friend WithEvents txtRazaoSocial As System.Windows.Forms.TextBox
    Friend WithEvents txtNomePersonalizado As System.Windows.Forms.TextBox
    Friend WithEvents chkFranquiaAtiva As System.Windows.Forms.CheckBox
    Friend WithEvents txtCodigoGalrovio As System.Windows.Forms.TextBox
    Friend WithEvents txtTipoLoja As System.Windows.Forms.TextBox
    Friend WithEvents txtDataAbertura As System.Windows.Forms.TextBox
    Friend WithEvents dtpDataVencimento As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtAreaAtuacao As System.Windows.Forms.TextBox
    Friend WithEvents txtAreaExclusividade As System.Windows.Forms.TextBox
    Friend WithEvents txtProdutosExclusivos As System.Windows.Forms.TextBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
End Class
