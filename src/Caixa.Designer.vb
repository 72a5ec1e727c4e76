<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Caixa
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LCaixa = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dgvCaixa = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.rbRecebe = New System.Windows.Forms.RadioButton()
        Me.rbPagamento = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbForma = New System.Windows.Forms.ComboBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.txtRef = New System.Windows.Forms.TextBox()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.txtDoc = New System.Windows.Forms.TextBox()
        Me.cmbLanc = New System.Windows.Forms.ComboBox()
        Me.txtSeq = New System.Windows.Forms.TextBox()
        Me.dgvFornecedor = New System.Windows.Forms.DataGridView()
        Me.dgvFuncionario = New System.Windows.Forms.DataGridView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.btnAlterar = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnComprov = New System.Windows.Forms.Button()
        Me.dtpCaixa = New System.Windows.Forms.DateTimePicker()
        Me.LCaixa.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvCaixa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvFornecedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFuncionario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LCaixa
        '
        Me.LCaixa.Controls.Add(Me.TabPage1)
        Me.LCaixa.Controls.Add(Me.TabPage2)
        Me.LCaixa.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCaixa.Location = New System.Drawing.Point(12, 12)
        Me.LCaixa.Name = "LCaixa"
        Me.LCaixa.SelectedIndex = 0
        Me.LCaixa.Size = New System.Drawing.Size(619, 497)
        Me.LCaixa.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtNome)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.dgvCaixa)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(611, 469)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Histórico"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtNome
        '
        Me.txtNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNome.Location = New System.Drawing.Point(74, 9)
        Me.txtNome.MaxLength = 60
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(446, 23)
        Me.txtNome.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 15)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Descrição:"
        '
        'dgvCaixa
        '
        Me.dgvCaixa.AllowUserToAddRows = False
        Me.dgvCaixa.AllowUserToDeleteRows = False
        Me.dgvCaixa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCaixa.Location = New System.Drawing.Point(6, 46)
        Me.dgvCaixa.Name = "dgvCaixa"
        Me.dgvCaixa.ReadOnly = True
        Me.dgvCaixa.RowHeadersVisible = False
        Me.dgvCaixa.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCaixa.Size = New System.Drawing.Size(514, 380)
        Me.dgvCaixa.TabIndex = 16
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.rbRecebe)
        Me.TabPage2.Controls.Add(Me.rbPagamento)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.cmbForma)
        Me.TabPage2.Controls.Add(Me.txtCodigo)
        Me.TabPage2.Controls.Add(Me.txtRef)
        Me.TabPage2.Controls.Add(Me.txtValor)
        Me.TabPage2.Controls.Add(Me.txtDoc)
        Me.TabPage2.Controls.Add(Me.cmbLanc)
        Me.TabPage2.Controls.Add(Me.txtSeq)
        Me.TabPage2.Controls.Add(Me.dgvFornecedor)
        Me.TabPage2.Controls.Add(Me.dgvFuncionario)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(611, 469)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Lançamento"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'rbRecebe
        '
        Me.rbRecebe.AutoSize = True
        Me.rbRecebe.Enabled = False
        Me.rbRecebe.Location = New System.Drawing.Point(507, 18)
        Me.rbRecebe.Name = "rbRecebe"
        Me.rbRecebe.Size = New System.Drawing.Size(90, 19)
        Me.rbRecebe.TabIndex = 25
        Me.rbRecebe.TabStop = True
        Me.rbRecebe.Text = "Recebimento"
        Me.rbRecebe.UseVisualStyleBackColor = True
        '
        'rbPagamento
        '
        Me.rbPagamento.AutoSize = True
        Me.rbPagamento.Enabled = False
        Me.rbPagamento.Location = New System.Drawing.Point(419, 18)
        Me.rbPagamento.Name = "rbPagamento"
        Me.rbPagamento.Size = New System.Drawing.Size(79, 19)
        Me.rbPagamento.TabIndex = 24
        Me.rbPagamento.TabStop = True
        Me.rbPagamento.Text = "Pagamento"
        Me.rbPagamento.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Teal
        Me.Label7.Location = New System.Drawing.Point(6, 178)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 15)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "...."
        '
        'cmbForma
        '
        Me.cmbForma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbForma.Enabled = False
        Me.cmbForma.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbForma.FormattingEnabled = True
        Me.cmbForma.Location = New System.Drawing.Point(323, 138)
        Me.cmbForma.Name = "cmbForma"
        Me.cmbForma.Size = New System.Drawing.Size(159, 23)
        Me.cmbForma.TabIndex = 22
        Me.cmbForma.Visible = False
        '
        'txtCodigo
        '
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(76, 138)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 23)
        Me.txtCodigo.TabIndex = 21
        '
        'txtRef
        '
        Me.txtRef.Enabled = False
        Me.txtRef.Location = New System.Drawing.Point(76, 93)
        Me.txtRef.MaxLength = 50
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(483, 23)
        Me.txtRef.TabIndex = 20
        '
        'txtValor
        '
        Me.txtValor.Enabled = False
        Me.txtValor.Location = New System.Drawing.Point(459, 57)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(100, 23)
        Me.txtValor.TabIndex = 19
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDoc
        '
        Me.txtDoc.Enabled = False
        Me.txtDoc.Location = New System.Drawing.Point(288, 57)
        Me.txtDoc.Name = "txtDoc"
        Me.txtDoc.Size = New System.Drawing.Size(100, 23)
        Me.txtDoc.TabIndex = 17
        '
        'cmbLanc
        '
        Me.cmbLanc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanc.Enabled = False
        Me.cmbLanc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbLanc.FormattingEnabled = True
        Me.cmbLanc.Location = New System.Drawing.Point(77, 57)
        Me.cmbLanc.Name = "cmbLanc"
        Me.cmbLanc.Size = New System.Drawing.Size(121, 23)
        Me.cmbLanc.TabIndex = 16
        '
        'txtSeq
        '
        Me.txtSeq.Enabled = False
        Me.txtSeq.Location = New System.Drawing.Point(76, 17)
        Me.txtSeq.Name = "txtSeq"
        Me.txtSeq.Size = New System.Drawing.Size(70, 23)
        Me.txtSeq.TabIndex = 13
        '
        'dgvFornecedor
        '
        Me.dgvFornecedor.AllowUserToAddRows = False
        Me.dgvFornecedor.AllowUserToDeleteRows = False
        Me.dgvFornecedor.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dgvFornecedor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFornecedor.Location = New System.Drawing.Point(9, 344)
        Me.dgvFornecedor.Name = "dgvFornecedor"
        Me.dgvFornecedor.ReadOnly = True
        Me.dgvFornecedor.Size = New System.Drawing.Size(596, 119)
        Me.dgvFornecedor.TabIndex = 11
        Me.dgvFornecedor.Visible = False
        '
        'dgvFuncionario
        '
        Me.dgvFuncionario.AllowUserToAddRows = False
        Me.dgvFuncionario.AllowUserToDeleteRows = False
        Me.dgvFuncionario.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFuncionario.Location = New System.Drawing.Point(9, 198)
        Me.dgvFuncionario.Name = "dgvFuncionario"
        Me.dgvFuncionario.ReadOnly = True
        Me.dgvFuncionario.RowHeadersVisible = False
        Me.dgvFuncionario.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFuncionario.Size = New System.Drawing.Size(596, 128)
        Me.dgvFuncionario.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(236, 141)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 15)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Forma de Pgto:"
        Me.Label10.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Codigo:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Referente:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(416, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Valor:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(218, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Documento:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Lançamento:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sequencia:"
        '
        'btnImprimir
        '
        Me.btnImprimir.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimir.Location = New System.Drawing.Point(637, 419)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(95, 40)
        Me.btnImprimir.TabIndex = 16
        Me.btnImprimir.Text = "&Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        Me.btnImprimir.Visible = False
        '
        'btnGravar
        '
        Me.btnGravar.Enabled = False
        Me.btnGravar.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGravar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGravar.Location = New System.Drawing.Point(637, 327)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(95, 40)
        Me.btnGravar.TabIndex = 14
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'btnNovo
        '
        Me.btnNovo.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNovo.Location = New System.Drawing.Point(637, 189)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(95, 40)
        Me.btnNovo.TabIndex = 11
        Me.btnNovo.Text = "&Incluir"
        Me.btnNovo.UseVisualStyleBackColor = True
        Me.btnNovo.Visible = False
        '
        'btnSair
        '
        Me.btnSair.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(637, 465)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(95, 40)
        Me.btnSair.TabIndex = 17
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnExcluir
        '
        Me.btnExcluir.Enabled = False
        Me.btnExcluir.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcluir.Location = New System.Drawing.Point(637, 281)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(95, 40)
        Me.btnExcluir.TabIndex = 13
        Me.btnExcluir.Text = "&Excluir"
        Me.btnExcluir.UseVisualStyleBackColor = True
        Me.btnExcluir.Visible = False
        '
        'btnAlterar
        '
        Me.btnAlterar.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlterar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAlterar.Location = New System.Drawing.Point(637, 234)
        Me.btnAlterar.Name = "btnAlterar"
        Me.btnAlterar.Size = New System.Drawing.Size(95, 40)
        Me.btnAlterar.TabIndex = 12
        Me.btnAlterar.Text = "&Alterar"
        Me.btnAlterar.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(647, 36)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(75, 95)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'btnComprov
        '
        Me.btnComprov.Enabled = False
        Me.btnComprov.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComprov.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnComprov.Location = New System.Drawing.Point(637, 373)
        Me.btnComprov.Name = "btnComprov"
        Me.btnComprov.Size = New System.Drawing.Size(95, 40)
        Me.btnComprov.TabIndex = 15
        Me.btnComprov.Text = "&Comprovante"
        Me.btnComprov.UseVisualStyleBackColor = True
        Me.btnComprov.Visible = False
        '
        'dtpCaixa
        '
        Me.dtpCaixa.CalendarFont = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCaixa.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCaixa.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpCaixa.Location = New System.Drawing.Point(637, 153)
        Me.dtpCaixa.Name = "dtpCaixa"
        Me.dtpCaixa.Size = New System.Drawing.Size(91, 23)
        Me.dtpCaixa.TabIndex = 18
        '
        'Caixa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(743, 521)
        Me.Controls.Add(Me.dtpCaixa)
        Me.Controls.Add(Me.btnComprov)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.btnGravar)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LCaixa)
        Me.Controls.Add(Me.btnAlterar)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnSair)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Caixa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caixa"
        Me.LCaixa.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgvCaixa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvFornecedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFuncionario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LCaixa As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnAlterar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnGravar As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents dgvCaixa As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dgvFornecedor As System.Windows.Forms.DataGridView
    Friend WithEvents dgvFuncionario As System.Windows.Forms.DataGridView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents txtDoc As System.Windows.Forms.TextBox
    Friend WithEvents cmbLanc As System.Windows.Forms.ComboBox
    Friend WithEvents txtSeq As System.Windows.Forms.TextBox
    Friend WithEvents cmbForma As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents txtRef As System.Windows.Forms.TextBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnComprov As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpCaixa As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbRecebe As System.Windows.Forms.RadioButton
    Friend WithEvents rbPagamento As System.Windows.Forms.RadioButton
End Class
