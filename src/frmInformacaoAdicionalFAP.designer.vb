<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInformacaoAdicionalFAP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInformacaoAdicionalFAP))
        Me.cbxLicenciado = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtInfAdicional1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnValores1 = New System.Windows.Forms.Button()
        Me.btnValores2 = New System.Windows.Forms.Button()
        Me.txtInfAdicional2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnValores3 = New System.Windows.Forms.Button()
        Me.txtInfAdicional3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnValores4 = New System.Windows.Forms.Button()
        Me.txtInfAdicional4 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnValores8 = New System.Windows.Forms.Button()
        Me.txtInfAdicional8 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnValores7 = New System.Windows.Forms.Button()
        Me.txtInfAdicional7 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnValores6 = New System.Windows.Forms.Button()
        Me.txtInfAdicional6 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnValores5 = New System.Windows.Forms.Button()
        Me.txtInfAdicional5 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtgDados = New System.Windows.Forms.DataGridView()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.cLicenciado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cInfAdicional1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cInfAdicional2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cInfAdicional3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cInfAdicional4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cInfAdicional5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cInfAdicional6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cInfAdicional7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cInfAdicional8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbxLicenciado
        '
        Me.cbxLicenciado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLicenciado.FormattingEnabled = True
        Me.cbxLicenciado.Location = New System.Drawing.Point(108, 12)
        Me.cbxLicenciado.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cbxLicenciado.Name = "cbxLicenciado"
        Me.cbxLicenciado.Size = New System.Drawing.Size(428, 24)
        Me.cbxLicenciado.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Licenciado:"
        '
        'txtInfAdicional1
        '
        Me.txtInfAdicional1.Location = New System.Drawing.Point(108, 52)
        Me.txtInfAdicional1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtInfAdicional1.Name = "txtInfAdicional1"
        Me.txtInfAdicional1.Size = New System.Drawing.Size(124, 20)
        Me.txtInfAdicional1.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 16)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Inf. Adicional 1:"
        '
        'btnValores1
        '
        Me.btnValores1.Image = My.Resources.Resources.edit
        Me.btnValores1.Location = New System.Drawing.Point(238, 51)
        Me.btnValores1.Name = "btnValores1"
        Me.btnValores1.Size = New System.Drawing.Size(75, 23)
        Me.btnValores1.TabIndex = 24
        Me.btnValores1.Text = "Valores"
        Me.btnValores1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnValores1.UseVisualStyleBackColor = True
        '
        'btnValores2
        '
        Me.btnValores2.Image = My.Resources.Resources.edit
        Me.btnValores2.Location = New System.Drawing.Point(238, 81)
        Me.btnValores2.Name = "btnValores2"
        Me.btnValores2.Size = New System.Drawing.Size(75, 23)
        Me.btnValores2.TabIndex = 27
        Me.btnValores2.Text = "Valores"
        Me.btnValores2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnValores2.UseVisualStyleBackColor = True
        '
        'txtInfAdicional2
        '
        Me.txtInfAdicional2.Location = New System.Drawing.Point(108, 82)
        Me.txtInfAdicional2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtInfAdicional2.Name = "txtInfAdicional2"
        Me.txtInfAdicional2.Size = New System.Drawing.Size(124, 20)
        Me.txtInfAdicional2.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 16)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Inf. Adicional 2:"
        '
        'btnValores3
        '
        Me.btnValores3.Image = My.Resources.Resources.edit
        Me.btnValores3.Location = New System.Drawing.Point(238, 111)
        Me.btnValores3.Name = "btnValores3"
        Me.btnValores3.Size = New System.Drawing.Size(75, 23)
        Me.btnValores3.TabIndex = 30
        Me.btnValores3.Text = "Valores"
        Me.btnValores3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnValores3.UseVisualStyleBackColor = True
        '
        'txtInfAdicional3
        '
        Me.txtInfAdicional3.Location = New System.Drawing.Point(108, 112)
        Me.txtInfAdicional3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtInfAdicional3.Name = "txtInfAdicional3"
        Me.txtInfAdicional3.Size = New System.Drawing.Size(124, 20)
        Me.txtInfAdicional3.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 16)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Inf. Adicional 3:"
        '
        'btnValores4
        '
        Me.btnValores4.Image = My.Resources.Resources.edit
        Me.btnValores4.Location = New System.Drawing.Point(238, 141)
        Me.btnValores4.Name = "btnValores4"
        Me.btnValores4.Size = New System.Drawing.Size(75, 23)
        Me.btnValores4.TabIndex = 33
        Me.btnValores4.Text = "Valores"
        Me.btnValores4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnValores4.UseVisualStyleBackColor = True
        '
        'txtInfAdicional4
        '
        Me.txtInfAdicional4.Location = New System.Drawing.Point(108, 142)
        Me.txtInfAdicional4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtInfAdicional4.Name = "txtInfAdicional4"
        Me.txtInfAdicional4.Size = New System.Drawing.Size(124, 20)
        Me.txtInfAdicional4.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 16)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Inf. Adicional 4:"
        '
        'btnValores8
        '
        Me.btnValores8.Image = My.Resources.Resources.edit
        Me.btnValores8.Location = New System.Drawing.Point(545, 141)
        Me.btnValores8.Name = "btnValores8"
        Me.btnValores8.Size = New System.Drawing.Size(75, 23)
        Me.btnValores8.TabIndex = 45
        Me.btnValores8.Text = "Valores"
        Me.btnValores8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnValores8.UseVisualStyleBackColor = True
        '
        'txtInfAdicional8
        '
        Me.txtInfAdicional8.Location = New System.Drawing.Point(415, 142)
        Me.txtInfAdicional8.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtInfAdicional8.Name = "txtInfAdicional8"
        Me.txtInfAdicional8.Size = New System.Drawing.Size(124, 20)
        Me.txtInfAdicional8.TabIndex = 44
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(319, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 16)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Inf. Adicional 8:"
        '
        'btnValores7
        '
        Me.btnValores7.Image = My.Resources.Resources.edit
        Me.btnValores7.Location = New System.Drawing.Point(545, 111)
        Me.btnValores7.Name = "btnValores7"
        Me.btnValores7.Size = New System.Drawing.Size(75, 23)
        Me.btnValores7.TabIndex = 42
        Me.btnValores7.Text = "Valores"
        Me.btnValores7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnValores7.UseVisualStyleBackColor = True
        '
        'txtInfAdicional7
        '
        Me.txtInfAdicional7.Location = New System.Drawing.Point(415, 112)
        Me.txtInfAdicional7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtInfAdicional7.Name = "txtInfAdicional7"
        Me.txtInfAdicional7.Size = New System.Drawing.Size(124, 20)
        Me.txtInfAdicional7.TabIndex = 41
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(319, 115)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 16)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Inf. Adicional 7:"
        '
        'btnValores6
        '
        Me.btnValores6.Image = My.Resources.Resources.edit
        Me.btnValores6.Location = New System.Drawing.Point(545, 81)
        Me.btnValores6.Name = "btnValores6"
        Me.btnValores6.Size = New System.Drawing.Size(75, 23)
        Me.btnValores6.TabIndex = 39
        Me.btnValores6.Text = "Valores"
        Me.btnValores6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnValores6.UseVisualStyleBackColor = True
        '
        'txtInfAdicional6
        '
        Me.txtInfAdicional6.Location = New System.Drawing.Point(415, 82)
        Me.txtInfAdicional6.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtInfAdicional6.Name = "txtInfAdicional6"
        Me.txtInfAdicional6.Size = New System.Drawing.Size(124, 20)
        Me.txtInfAdicional6.TabIndex = 38
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(319, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 16)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Inf. Adicional 6:"
        '
        'btnValores5
        '
        Me.btnValores5.Image = My.Resources.Resources.edit
        Me.btnValores5.Location = New System.Drawing.Point(545, 51)
        Me.btnValores5.Name = "btnValores5"
        Me.btnValores5.Size = New System.Drawing.Size(75, 23)
        Me.btnValores5.TabIndex = 36
        Me.btnValores5.Text = "Valores"
        Me.btnValores5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnValores5.UseVisualStyleBackColor = True
        '
        'txtInfAdicional5
        '
        Me.txtInfAdicional5.Location = New System.Drawing.Point(415, 52)
        Me.txtInfAdicional5.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.txtInfAdicional5.Name = "txtInfAdicional5"
        Me.txtInfAdicional5.Size = New System.Drawing.Size(124, 20)
        Me.txtInfAdicional5.TabIndex = 35
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(319, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 16)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Inf. Adicional 5:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dtgDados)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 209)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(998, 372)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configurados"
        '
        'dtgDados
        '
        Me.dtgDados.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dtgDados.BackgroundColor = System.Drawing.Color.White
        Me.dtgDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cLicenciado, Me.cInfAdicional1, Me.cInfAdicional2, Me.cInfAdicional3, Me.cInfAdicional4, Me.cInfAdicional5, Me.cInfAdicional6, Me.cInfAdicional7, Me.cInfAdicional8})
        Me.dtgDados.Location = New System.Drawing.Point(6, 19)
        Me.dtgDados.Name = "dtgDados"
        Me.dtgDados.RowHeadersVisible = False
        Me.dtgDados.Size = New System.Drawing.Size(986, 347)
        Me.dtgDados.TabIndex = 0
        '
        'btnSalvar
        '
        Me.btnSalvar.Image = CType(resources.GetObject("btnSalvar.Image"), System.Drawing.Image)
        Me.btnSalvar.Location = New System.Drawing.Point(517, 170)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(103, 34)
        Me.btnSalvar.TabIndex = 47
        Me.btnSalvar.Text = "Salvar"
        Me.btnSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'cLicenciado
        '
        Me.cLicenciado.HeaderText = "Licenciado"
        Me.cLicenciado.Name = "cLicenciado"
        Me.cLicenciado.ReadOnly = True
        '
        'cInfAdicional1
        '
        Me.cInfAdicional1.HeaderText = "Inf. Adicional 1"
        Me.cInfAdicional1.Name = "cInfAdicional1"
        Me.cInfAdicional1.ReadOnly = True
        '
        'cInfAdicional2
        '
        Me.cInfAdicional2.HeaderText = "Inf. Adicional 2"
        Me.cInfAdicional2.Name = "cInfAdicional2"
        Me.cInfAdicional2.ReadOnly = True
        '
        'cInfAdicional3
        '
        Me.cInfAdicional3.HeaderText = "Inf. Adicional 3"
        Me.cInfAdicional3.Name = "cInfAdicional3"
        Me.cInfAdicional3.ReadOnly = True
        '
        'cInfAdicional4
        '
        Me.cInfAdicional4.HeaderText = "Inf. Adicional 4"
        Me.cInfAdicional4.Name = "cInfAdicional4"
        Me.cInfAdicional4.ReadOnly = True
        '
        'cInfAdicional5
        '
        Me.cInfAdicional5.HeaderText = "Inf. Adicional 5"
        Me.cInfAdicional5.Name = "cInfAdicional5"
        Me.cInfAdicional5.ReadOnly = True
        '
        'cInfAdicional6
        '
        Me.cInfAdicional6.HeaderText = "Inf. Adicional 6"
        Me.cInfAdicional6.Name = "cInfAdicional6"
        Me.cInfAdicional6.ReadOnly = True
        '
        'cInfAdicional7
        '
        Me.cInfAdicional7.HeaderText = "Inf. Adicional 7"
        Me.cInfAdicional7.Name = "cInfAdicional7"
        Me.cInfAdicional7.ReadOnly = True
        '
        'cInfAdicional8
        '
        Me.cInfAdicional8.HeaderText = "Inf. Adicional 8"
        Me.cInfAdicional8.Name = "cInfAdicional8"
        Me.cInfAdicional8.ReadOnly = True
        '
        'frmInformacaoAdicionalFAP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1022, 593)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnValores8)
        Me.Controls.Add(Me.txtInfAdicional8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnValores7)
        Me.Controls.Add(Me.txtInfAdicional7)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnValores6)
        Me.Controls.Add(Me.txtInfAdicional6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnValores5)
        Me.Controls.Add(Me.txtInfAdicional5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnValores4)
        Me.Controls.Add(Me.txtInfAdicional4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnValores3)
        Me.Controls.Add(Me.txtInfAdicional3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnValores2)
        Me.Controls.Add(Me.txtInfAdicional2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnValores1)
        Me.Controls.Add(Me.txtInfAdicional1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbxLicenciado)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmInformacaoAdicionalFAP"
        Me.Text = "FAP - Informações Adicionais por Licenciado"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dtgDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cbxLicenciado As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtInfAdicional1 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnValores1 As Button
    Friend WithEvents btnValores2 As Button
    Friend WithEvents txtInfAdicional2 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents btnValores3 As Button
    Friend WithEvents txtInfAdicional3 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents btnValores4 As Button
    Friend WithEvents txtInfAdicional4 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents btnValores8 As Button
    Friend WithEvents txtInfAdicional8 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents btnValores7 As Button
    Friend WithEvents txtInfAdicional7 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents btnValores6 As Button
    Friend WithEvents txtInfAdicional6 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents btnValores5 As Button
    Friend WithEvents txtInfAdicional5 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents dtgDados As DataGridView
    Friend WithEvents btnSalvar As Button
    Friend WithEvents cLicenciado As DataGridViewTextBoxColumn
    Friend WithEvents cInfAdicional1 As DataGridViewTextBoxColumn
    Friend WithEvents cInfAdicional2 As DataGridViewTextBoxColumn
    Friend WithEvents cInfAdicional3 As DataGridViewTextBoxColumn
    Friend WithEvents cInfAdicional4 As DataGridViewTextBoxColumn
    Friend WithEvents cInfAdicional5 As DataGridViewTextBoxColumn
    Friend WithEvents cInfAdicional6 As DataGridViewTextBoxColumn
    Friend WithEvents cInfAdicional7 As DataGridViewTextBoxColumn
    Friend WithEvents cInfAdicional8 As DataGridViewTextBoxColumn
End Class
