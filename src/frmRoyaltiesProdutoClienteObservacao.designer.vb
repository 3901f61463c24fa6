<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoyaltiesProdutoClienteObservacao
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRoyaltiesProdutoClienteObservacao))
        Me.rtbObservacao = New System.Windows.Forms.RichTextBox()
        Me.dtgObservacao = New System.Windows.Forms.DataGridView()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.observacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSalvar = New System.Windows.Forms.Button()
        CType(Me.dtgObservacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rtbObservacao
        '
        Me.rtbObservacao.Location = New System.Drawing.Point(12, 12)
        Me.rtbObservacao.Name = "rtbObservacao"
        Me.rtbObservacao.Size = New System.Drawing.Size(556, 103)
        Me.rtbObservacao.TabIndex = 0
        Me.rtbObservacao.Text = ""
        '
        'dtgObservacao
        '
        Me.dtgObservacao.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgObservacao.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.data, Me.nome, Me.observacao})
        Me.dtgObservacao.Location = New System.Drawing.Point(12, 135)
        Me.dtgObservacao.Name = "dtgObservacao"
        Me.dtgObservacao.Size = New System.Drawing.Size(1209, 365)
        Me.dtgObservacao.TabIndex = 1
        '
        'data
        '
        DataGridViewCellStyle1.Format = "G"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.data.DefaultCellStyle = DataGridViewCellStyle1
        Me.data.HeaderText = "Data"
        Me.data.Name = "data"
        '
        'nome
        '
        Me.nome.HeaderText = "Nome"
        Me.nome.Name = "nome"
        '
        'observacao
        '
        Me.observacao.HeaderText = "Observação"
        Me.observacao.Name = "observacao"
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(589, 38)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 47)
        Me.btnSalvar.TabIndex = 5
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'frmRoyaltiesProdutoClienteObservacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1233, 512)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.dtgObservacao)
        Me.Controls.Add(Me.rtbObservacao)
        Me.Name = "frmRoyaltiesClienteObservacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Royalties Produto X Cliente Observação"
        CType(Me.dtgObservacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rtbObservacao As System.Windows.Forms.RichTextBox
    Friend WithEvents dtgObservacao As System.Windows.Forms.DataGridView
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents data As DataGridViewTextBoxColumn
    Friend WithEvents nome As DataGridViewTextBoxColumn
    Friend WithEvents observacao As DataGridViewTextBoxColumn
End Class
