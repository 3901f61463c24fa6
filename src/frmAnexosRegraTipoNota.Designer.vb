<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnexosRegraTipoNota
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnexosRegraTipoNota))
        Me.btnAdicionar = New System.Windows.Forms.Button()
        Me.dtgAnexos = New System.Windows.Forms.DataGridView()
        Me.sequencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.extensao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.abrir = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pbxPreview = New System.Windows.Forms.PictureBox()
        Me.pdfPreview = New AxAcroPDFLib.AxAcroPDF()
        Me.btnRemover = New System.Windows.Forms.Button()
        CType(Me.dtgAnexos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pdfPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAdicionar
        '
        Me.btnAdicionar.Image = CType(resources.GetObject("btnAdicionar.Image"), System.Drawing.Image)
        Me.btnAdicionar.Location = New System.Drawing.Point(362, 12)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(89, 31)
        Me.btnAdicionar.TabIndex = 0
        Me.btnAdicionar.Text = "Adicionar"
        Me.btnAdicionar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdicionar.UseVisualStyleBackColor = True
        '
        'dtgAnexos
        '
        Me.dtgAnexos.BackgroundColor = System.Drawing.Color.White
        Me.dtgAnexos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAnexos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sequencia, Me.extensao, Me.abrir})
        Me.dtgAnexos.Location = New System.Drawing.Point(12, 12)
        Me.dtgAnexos.Name = "dtgAnexos"
        Me.dtgAnexos.Size = New System.Drawing.Size(344, 150)
        Me.dtgAnexos.TabIndex = 2
        '
        'sequencia
        '
        Me.sequencia.HeaderText = "Sequencia Anexo"
        Me.sequencia.Name = "sequencia"
        Me.sequencia.ReadOnly = True
        '
        'extensao
        '
        Me.extensao.HeaderText = "Extensão"
        Me.extensao.Name = "extensao"
        Me.extensao.ReadOnly = True
        '
        'abrir
        '
        Me.abrir.HeaderText = "Abrir"
        Me.abrir.Image = CType(resources.GetObject("abrir.Image"), System.Drawing.Image)
        Me.abrir.Name = "abrir"
        Me.abrir.ReadOnly = True
        '
        'pbxPreview
        '
        Me.pbxPreview.Location = New System.Drawing.Point(12, 168)
        Me.pbxPreview.Name = "pbxPreview"
        Me.pbxPreview.Size = New System.Drawing.Size(642, 465)
        Me.pbxPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxPreview.TabIndex = 3
        Me.pbxPreview.TabStop = False
        '
        'pdfPreview
        '
        Me.pdfPreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pdfPreview.Enabled = True
        Me.pdfPreview.Location = New System.Drawing.Point(12, 168)
        Me.pdfPreview.Name = "pdfPreview"
        Me.pdfPreview.OcxState = CType(resources.GetObject("pdfPreview.OcxState"), System.Windows.Forms.AxHost.State)
        Me.pdfPreview.Size = New System.Drawing.Size(642, 465)
        Me.pdfPreview.TabIndex = 4
        '
        'btnRemover
        '
        Me.btnRemover.Image = CType(resources.GetObject("btnRemover.Image"), System.Drawing.Image)
        Me.btnRemover.Location = New System.Drawing.Point(362, 49)
        Me.btnRemover.Name = "btnRemover"
        Me.btnRemover.Size = New System.Drawing.Size(89, 31)
        Me.btnRemover.TabIndex = 5
        Me.btnRemover.Text = "Remover"
        Me.btnRemover.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRemover.UseVisualStyleBackColor = True
        '
        'frmAnexosRegraTipoNota
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(666, 645)
        Me.Controls.Add(Me.btnRemover)
        Me.Controls.Add(Me.dtgAnexos)
        Me.Controls.Add(Me.btnAdicionar)
        Me.Controls.Add(Me.pdfPreview)
        Me.Controls.Add(Me.pbxPreview)
        Me.Name = "frmAnexosRegraTipoNota"
        Me.Text = "Anexos"
        CType(Me.dtgAnexos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pdfPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAdicionar As System.Windows.Forms.Button
    Friend WithEvents dtgAnexos As System.Windows.Forms.DataGridView
    Friend WithEvents pbxPreview As System.Windows.Forms.PictureBox
    Friend WithEvents pdfPreview As AxAcroPDFLib.AxAcroPDF
    Friend WithEvents btnRemover As System.Windows.Forms.Button
    Friend WithEvents sequencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents extensao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents abrir As System.Windows.Forms.DataGridViewImageColumn
End Class
