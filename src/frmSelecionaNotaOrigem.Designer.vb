<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelecionaNotaOrigem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelecionaNotaOrigem))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dtgNotasOrigem = New System.Windows.Forms.DataGridView()
        Me.oNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.oData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.oTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.oQtde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtgNotaDevolucao = New System.Windows.Forms.DataGridView()
        Me.dReferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dEan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dDescricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dTipoNota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dQtde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dNotaOrigem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dtgNotasOrigem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgNotaDevolucao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.dtgNotasOrigem, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dtgNotaDevolucao, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(13, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1318, 535)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'dtgNotasOrigem
        '
        Me.dtgNotasOrigem.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgNotasOrigem.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dtgNotasOrigem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgNotasOrigem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.oNota, Me.oData, Me.oTipo, Me.oQtde})
        Me.dtgNotasOrigem.Location = New System.Drawing.Point(793, 3)
        Me.dtgNotasOrigem.Name = "dtgNotasOrigem"
        Me.dtgNotasOrigem.RowHeadersVisible = False
        Me.dtgNotasOrigem.Size = New System.Drawing.Size(522, 529)
        Me.dtgNotasOrigem.TabIndex = 1
        '
        'oNota
        '
        Me.oNota.HeaderText = "Nota"
        Me.oNota.Name = "oNota"
        Me.oNota.ReadOnly = True
        Me.oNota.Width = 80
        '
        'oData
        '
        Me.oData.HeaderText = "Data"
        Me.oData.Name = "oData"
        Me.oData.ReadOnly = True
        '
        'oTipo
        '
        Me.oTipo.HeaderText = "Tipo"
        Me.oTipo.Name = "oTipo"
        Me.oTipo.ReadOnly = True
        Me.oTipo.Width = 200
        '
        'oQtde
        '
        Me.oQtde.HeaderText = "Qtde"
        Me.oQtde.Name = "oQtde"
        Me.oQtde.ReadOnly = True
        Me.oQtde.Width = 60
        '
        'dtgNotaDevolucao
        '
        Me.dtgNotaDevolucao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgNotaDevolucao.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dtgNotaDevolucao.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgNotaDevolucao.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dReferencia, Me.dEan, Me.dDescricao, Me.dTipoNota, Me.dQtde, Me.dNotaOrigem})
        Me.dtgNotaDevolucao.Location = New System.Drawing.Point(3, 3)
        Me.dtgNotaDevolucao.Name = "dtgNotaDevolucao"
        Me.dtgNotaDevolucao.RowHeadersVisible = False
        Me.dtgNotaDevolucao.Size = New System.Drawing.Size(784, 529)
        Me.dtgNotaDevolucao.TabIndex = 0
        '
        'dReferencia
        '
        Me.dReferencia.HeaderText = "Referência"
        Me.dReferencia.Name = "dReferencia"
        Me.dReferencia.ReadOnly = True
        '
        'dEan
        '
        Me.dEan.HeaderText = "Ean"
        Me.dEan.Name = "dEan"
        Me.dEan.ReadOnly = True
        Me.dEan.Width = 120
        '
        'dDescricao
        '
        Me.dDescricao.HeaderText = "Descrição"
        Me.dDescricao.Name = "dDescricao"
        Me.dDescricao.ReadOnly = True
        Me.dDescricao.Width = 200
        '
        'dTipoNota
        '
        Me.dTipoNota.HeaderText = "Tipo"
        Me.dTipoNota.Name = "dTipoNota"
        Me.dTipoNota.ReadOnly = True
        Me.dTipoNota.Width = 200
        '
        'dQtde
        '
        Me.dQtde.HeaderText = "Qtde"
        Me.dQtde.Name = "dQtde"
        Me.dQtde.ReadOnly = True
        Me.dQtde.Width = 60
        '
        'dNotaOrigem
        '
        Me.dNotaOrigem.HeaderText = "Nota Selecionada"
        Me.dNotaOrigem.Name = "dNotaOrigem"
        Me.dNotaOrigem.ReadOnly = True
        '
        'btnSalvar
        '
        Me.btnSalvar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(1181, 550)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(150, 40)
        Me.btnSalvar.TabIndex = 2
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'frmSelecionaNotaOrigem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1343, 595)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmSelecionaNotaOrigem"
        Me.Text = "Seleciona Nota Origem"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dtgNotasOrigem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgNotaDevolucao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents dtgNotaDevolucao As DataGridView
    Friend WithEvents dtgNotasOrigem As DataGridView
    Friend WithEvents oNota As DataGridViewTextBoxColumn
    Friend WithEvents oData As DataGridViewTextBoxColumn
    Friend WithEvents oTipo As DataGridViewTextBoxColumn
    Friend WithEvents oQtde As DataGridViewTextBoxColumn
    Friend WithEvents dReferencia As DataGridViewTextBoxColumn
    Friend WithEvents dEan As DataGridViewTextBoxColumn
    Friend WithEvents dDescricao As DataGridViewTextBoxColumn
    Friend WithEvents dTipoNota As DataGridViewTextBoxColumn
    Friend WithEvents dQtde As DataGridViewTextBoxColumn
    Friend WithEvents dNotaOrigem As DataGridViewTextBoxColumn
    Friend WithEvents btnSalvar As Button
End Class
