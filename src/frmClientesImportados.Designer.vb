<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientesImportados
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.cInscription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cFantasia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEndereceo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cBairro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCEP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTelefone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMensagem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cInscription, Me.cNome, Me.cFantasia, Me.cEndereceo, Me.cBairro, Me.cCidade, Me.cUF, Me.cCEP, Me.cPais, Me.cEmail, Me.cTelefone, Me.cMensagem})
        Me.dtgDados.Location = New System.Drawing.Point(13, 13)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(1322, 529)
        Me.dtgDados.TabIndex = 0
        '
        'cInscription
        '
        Me.cInscription.HeaderText = "CPF/CNPJ"
        Me.cInscription.Name = "cInscription"
        Me.cInscription.ReadOnly = True
        '
        'cNome
        '
        Me.cNome.HeaderText = "Nome"
        Me.cNome.Name = "cNome"
        Me.cNome.ReadOnly = True
        '
        'cFantasia
        '
        Me.cFantasia.HeaderText = "Fantasia"
        Me.cFantasia.Name = "cFantasia"
        Me.cFantasia.ReadOnly = True
        '
        'cEndereceo
        '
        Me.cEndereceo.HeaderText = "Endereço"
        Me.cEndereceo.Name = "cEndereceo"
        Me.cEndereceo.ReadOnly = True
        '
        'cBairro
        '
        Me.cBairro.HeaderText = "Bairro"
        Me.cBairro.Name = "cBairro"
        Me.cBairro.ReadOnly = True
        '
        'cCidade
        '
        Me.cCidade.HeaderText = "Cidade"
        Me.cCidade.Name = "cCidade"
        Me.cCidade.ReadOnly = True
        '
        'cUF
        '
        Me.cUF.HeaderText = "UF"
        Me.cUF.Name = "cUF"
        Me.cUF.ReadOnly = True
        '
        'cCEP
        '
        Me.cCEP.HeaderText = "CEP"
        Me.cCEP.Name = "cCEP"
        Me.cCEP.ReadOnly = True
        '
        'cPais
        '
        Me.cPais.HeaderText = "País"
        Me.cPais.Name = "cPais"
        Me.cPais.ReadOnly = True
        '
        'cEmail
        '
        Me.cEmail.HeaderText = "Email"
        Me.cEmail.Name = "cEmail"
        Me.cEmail.ReadOnly = True
        '
        'cTelefone
        '
        Me.cTelefone.HeaderText = "Telefone"
        Me.cTelefone.Name = "cTelefone"
        Me.cTelefone.ReadOnly = True
        '
        'cMensagem
        '
        Me.cMensagem.HeaderText = "Msg"
        Me.cMensagem.Name = "cMensagem"
        Me.cMensagem.ReadOnly = True
        '
        'frmClientesImportados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1347, 554)
        Me.Controls.Add(Me.dtgDados)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmClientesImportados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes Importados"
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtgDados As System.Windows.Forms.DataGridView
    Friend WithEvents cInscription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFantasia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEndereceo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cBairro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCidade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCEP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPais As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEmail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cTelefone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMensagem As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
