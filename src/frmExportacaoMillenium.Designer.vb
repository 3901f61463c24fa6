<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportacaoMillenium
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtgProdutos = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gbxTamanho = New System.Windows.Forms.GroupBox()
        Me.dtgTamanho = New System.Windows.Forms.DataGridView()
        Me.gbxImpostos = New System.Windows.Forms.GroupBox()
        Me.dtgImpostos = New System.Windows.Forms.DataGridView()
        Me.gbxEstampa = New System.Windows.Forms.GroupBox()
        Me.dtgEstampa = New System.Windows.Forms.DataGridView()
        Me.gbxCor = New System.Windows.Forms.GroupBox()
        Me.dtgCor = New System.Windows.Forms.DataGridView()
        Me.gbxBarra = New System.Windows.Forms.GroupBox()
        Me.dtgEan = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.pgbBarra = New System.Windows.Forms.ProgressBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.cbxConexao = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgProdutos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbxTamanho.SuspendLayout()
        CType(Me.dtgTamanho, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxImpostos.SuspendLayout()
        CType(Me.dtgImpostos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxEstampa.SuspendLayout()
        CType(Me.dtgEstampa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxCor.SuspendLayout()
        CType(Me.dtgCor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxBarra.SuspendLayout()
        CType(Me.dtgEan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(125, 42)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(431, 24)
        Me.cbxLicenciado.TabIndex = 4
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(16, 45)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 16)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Licenciado:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dtgProdutos)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 83)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1061, 322)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Produtos"
        '
        'dtgProdutos
        '
        Me.dtgProdutos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgProdutos.BackgroundColor = System.Drawing.Color.White
        Me.dtgProdutos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgProdutos.Location = New System.Drawing.Point(7, 20)
        Me.dtgProdutos.Name = "dtgProdutos"
        Me.dtgProdutos.RowHeadersVisible = False
        Me.dtgProdutos.Size = New System.Drawing.Size(1048, 296)
        Me.dtgProdutos.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gbxTamanho, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbxImpostos, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbxEstampa, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbxCor, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbxBarra, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(16, 412)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 187.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1061, 187)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'gbxTamanho
        '
        Me.gbxTamanho.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxTamanho.Controls.Add(Me.dtgTamanho)
        Me.gbxTamanho.Location = New System.Drawing.Point(851, 3)
        Me.gbxTamanho.Name = "gbxTamanho"
        Me.gbxTamanho.Size = New System.Drawing.Size(207, 181)
        Me.gbxTamanho.TabIndex = 4
        Me.gbxTamanho.TabStop = False
        Me.gbxTamanho.Text = "TAMANHO"
        '
        'dtgTamanho
        '
        Me.dtgTamanho.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgTamanho.BackgroundColor = System.Drawing.Color.White
        Me.dtgTamanho.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgTamanho.Location = New System.Drawing.Point(7, 19)
        Me.dtgTamanho.Name = "dtgTamanho"
        Me.dtgTamanho.RowHeadersVisible = False
        Me.dtgTamanho.Size = New System.Drawing.Size(194, 156)
        Me.dtgTamanho.TabIndex = 5
        '
        'gbxImpostos
        '
        Me.gbxImpostos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxImpostos.Controls.Add(Me.dtgImpostos)
        Me.gbxImpostos.Location = New System.Drawing.Point(639, 3)
        Me.gbxImpostos.Name = "gbxImpostos"
        Me.gbxImpostos.Size = New System.Drawing.Size(206, 181)
        Me.gbxImpostos.TabIndex = 3
        Me.gbxImpostos.TabStop = False
        Me.gbxImpostos.Text = "IMPOSTOS"
        '
        'dtgImpostos
        '
        Me.dtgImpostos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgImpostos.BackgroundColor = System.Drawing.Color.White
        Me.dtgImpostos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgImpostos.Location = New System.Drawing.Point(6, 19)
        Me.dtgImpostos.Name = "dtgImpostos"
        Me.dtgImpostos.RowHeadersVisible = False
        Me.dtgImpostos.Size = New System.Drawing.Size(194, 156)
        Me.dtgImpostos.TabIndex = 4
        '
        'gbxEstampa
        '
        Me.gbxEstampa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxEstampa.Controls.Add(Me.dtgEstampa)
        Me.gbxEstampa.Location = New System.Drawing.Point(427, 3)
        Me.gbxEstampa.Name = "gbxEstampa"
        Me.gbxEstampa.Size = New System.Drawing.Size(206, 181)
        Me.gbxEstampa.TabIndex = 2
        Me.gbxEstampa.TabStop = False
        Me.gbxEstampa.Text = "ESTAMPA"
        '
        'dtgEstampa
        '
        Me.dtgEstampa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgEstampa.BackgroundColor = System.Drawing.Color.White
        Me.dtgEstampa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgEstampa.Location = New System.Drawing.Point(6, 19)
        Me.dtgEstampa.Name = "dtgEstampa"
        Me.dtgEstampa.RowHeadersVisible = False
        Me.dtgEstampa.Size = New System.Drawing.Size(194, 156)
        Me.dtgEstampa.TabIndex = 3
        '
        'gbxCor
        '
        Me.gbxCor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxCor.Controls.Add(Me.dtgCor)
        Me.gbxCor.Location = New System.Drawing.Point(215, 3)
        Me.gbxCor.Name = "gbxCor"
        Me.gbxCor.Size = New System.Drawing.Size(206, 181)
        Me.gbxCor.TabIndex = 1
        Me.gbxCor.TabStop = False
        Me.gbxCor.Text = "COR"
        '
        'dtgCor
        '
        Me.dtgCor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgCor.BackgroundColor = System.Drawing.Color.White
        Me.dtgCor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgCor.Location = New System.Drawing.Point(6, 19)
        Me.dtgCor.Name = "dtgCor"
        Me.dtgCor.RowHeadersVisible = False
        Me.dtgCor.Size = New System.Drawing.Size(194, 156)
        Me.dtgCor.TabIndex = 2
        '
        'gbxBarra
        '
        Me.gbxBarra.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbxBarra.Controls.Add(Me.dtgEan)
        Me.gbxBarra.Location = New System.Drawing.Point(3, 3)
        Me.gbxBarra.Name = "gbxBarra"
        Me.gbxBarra.Size = New System.Drawing.Size(206, 181)
        Me.gbxBarra.TabIndex = 0
        Me.gbxBarra.TabStop = False
        Me.gbxBarra.Text = "EAN"
        '
        'dtgEan
        '
        Me.dtgEan.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgEan.BackgroundColor = System.Drawing.Color.White
        Me.dtgEan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgEan.Location = New System.Drawing.Point(6, 19)
        Me.dtgEan.Name = "dtgEan"
        Me.dtgEan.RowHeadersVisible = False
        Me.dtgEan.Size = New System.Drawing.Size(194, 157)
        Me.dtgEan.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(874, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 38)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Salvar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'pgbBarra
        '
        Me.pgbBarra.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbBarra.Location = New System.Drawing.Point(9, 19)
        Me.pgbBarra.Name = "pgbBarra"
        Me.pgbBarra.Size = New System.Drawing.Size(1046, 23)
        Me.pgbBarra.TabIndex = 7
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pgbBarra)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 412)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1061, 55)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Status Carregamento"
        Me.GroupBox2.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ProgressBar1)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 473)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1061, 55)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Status Validação de Dados"
        Me.GroupBox3.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(7, 16)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1046, 23)
        Me.ProgressBar1.TabIndex = 8
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ProgressBar2)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 534)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1061, 55)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Status Exportação"
        Me.GroupBox4.Visible = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar2.Location = New System.Drawing.Point(7, 16)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(1046, 23)
        Me.ProgressBar2.TabIndex = 8
        '
        'cbxConexao
        '
        Me.cbxConexao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxConexao.FormattingEnabled = True
        Me.cbxConexao.Location = New System.Drawing.Point(125, 12)
        Me.cbxConexao.Name = "cbxConexao"
        Me.cbxConexao.Size = New System.Drawing.Size(138, 24)
        Me.cbxConexao.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Conexão:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(569, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(103, 27)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Importar Grades"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'frmExportacaoMillenium
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1089, 637)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cbxConexao)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.Label23)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmExportacaoMillenium"
        Me.Text = "Exportacao Millenium"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgProdutos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbxTamanho.ResumeLayout(False)
        CType(Me.dtgTamanho, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxImpostos.ResumeLayout(False)
        CType(Me.dtgImpostos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxEstampa.ResumeLayout(False)
        CType(Me.dtgEstampa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxCor.ResumeLayout(False)
        CType(Me.dtgCor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxBarra.ResumeLayout(False)
        CType(Me.dtgEan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxLicenciado As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgProdutos As System.Windows.Forms.DataGridView
    Friend WithEvents dtgEan As System.Windows.Forms.DataGridView
    Friend WithEvents dtgCor As System.Windows.Forms.DataGridView
    Friend WithEvents dtgEstampa As System.Windows.Forms.DataGridView
    Friend WithEvents dtgImpostos As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gbxEstampa As System.Windows.Forms.GroupBox
    Friend WithEvents gbxCor As System.Windows.Forms.GroupBox
    Friend WithEvents gbxBarra As System.Windows.Forms.GroupBox
    Friend WithEvents gbxImpostos As System.Windows.Forms.GroupBox
    Friend WithEvents gbxTamanho As System.Windows.Forms.GroupBox
    Friend WithEvents dtgTamanho As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pgbBarra As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents cbxConexao As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
