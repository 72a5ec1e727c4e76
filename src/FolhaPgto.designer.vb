<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FolhaPgto
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FolhaPgto))
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpInicio = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbEmpresa = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.dgvCalculos = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbTipoLan = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbDescricao = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgvLanc = New System.Windows.Forms.DataGridView()
        Me.txtComissao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblReceber = New System.Windows.Forms.Label()
        Me.dgv2 = New System.Windows.Forms.DataGridView()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblVendas = New System.Windows.Forms.Label()
        Me.lblSalario = New System.Windows.Forms.Label()
        Me.RBFolha = New System.Windows.Forms.RadioButton()
        Me.RBDecimo = New System.Windows.Forms.RadioButton()
        Me.CB2Par = New System.Windows.Forms.CheckBox()
        Me.btnRelacao = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.btnIncluir = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnFolha = New System.Windows.Forms.Button()
        Me.btnRela = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCalculos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLanc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv.Location = New System.Drawing.Point(7, 172)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(566, 190)
        Me.dgv.TabIndex = 84
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.dtpFinal)
        Me.GroupBox1.Controls.Add(Me.dtpInicio)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.cmbEmpresa)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(7, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(558, 110)
        Me.GroupBox1.TabIndex = 79
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtro para Folha de Pgto"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(450, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 100
        Me.PictureBox1.TabStop = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(203, 71)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(13, 15)
        Me.Label27.TabIndex = 99
        Me.Label27.Text = "a"
        '
        'dtpFinal
        '
        Me.dtpFinal.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(222, 67)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(111, 23)
        Me.dtpFinal.TabIndex = 98
        '
        'dtpInicio
        '
        Me.dtpInicio.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicio.Location = New System.Drawing.Point(61, 67)
        Me.dtpInicio.Name = "dtpInicio"
        Me.dtpInicio.Size = New System.Drawing.Size(119, 23)
        Me.dtpInicio.TabIndex = 97
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(6, 71)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(49, 15)
        Me.Label26.TabIndex = 96
        Me.Label26.Text = "Periodo:"
        '
        'cmbEmpresa
        '
        Me.cmbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmpresa.FormattingEnabled = True
        Me.cmbEmpresa.Items.AddRange(New Object() {"1    - Matriz"})
        Me.cmbEmpresa.Location = New System.Drawing.Point(64, 30)
        Me.cmbEmpresa.Name = "cmbEmpresa"
        Me.cmbEmpresa.Size = New System.Drawing.Size(269, 21)
        Me.cmbEmpresa.TabIndex = 94
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(6, 33)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(52, 13)
        Me.Label37.TabIndex = 95
        Me.Label37.Text = "Empresa:"
        '
        'dgvCalculos
        '
        Me.dgvCalculos.AllowUserToAddRows = False
        Me.dgvCalculos.AllowUserToDeleteRows = False
        Me.dgvCalculos.BackgroundColor = System.Drawing.Color.Silver
        Me.dgvCalculos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvCalculos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCalculos.Location = New System.Drawing.Point(586, 32)
        Me.dgvCalculos.Name = "dgvCalculos"
        Me.dgvCalculos.ReadOnly = True
        Me.dgvCalculos.RowHeadersVisible = False
        Me.dgvCalculos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCalculos.Size = New System.Drawing.Size(326, 400)
        Me.dgvCalculos.TabIndex = 85
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(676, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 21)
        Me.Label1.TabIndex = 86
        Me.Label1.Text = "Prévia do Holeritt"
        '
        'cmbTipoLan
        '
        Me.cmbTipoLan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoLan.Enabled = False
        Me.cmbTipoLan.FormattingEnabled = True
        Me.cmbTipoLan.Items.AddRange(New Object() {"Crédito", "Débito"})
        Me.cmbTipoLan.Location = New System.Drawing.Point(791, 519)
        Me.cmbTipoLan.Name = "cmbTipoLan"
        Me.cmbTipoLan.Size = New System.Drawing.Size(121, 21)
        Me.cmbTipoLan.TabIndex = 89
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Location = New System.Drawing.Point(752, 522)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 13)
        Me.Label12.TabIndex = 90
        Me.Label12.Text = "Tipo"
        '
        'dtpData
        '
        Me.dtpData.Enabled = False
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(635, 519)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(94, 21)
        Me.dtpData.TabIndex = 88
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(597, 522)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "Data:"
        '
        'cmbDescricao
        '
        Me.cmbDescricao.Enabled = False
        Me.cmbDescricao.FormattingEnabled = True
        Me.cmbDescricao.Items.AddRange(New Object() {"Vendas", "Vendas Loja", "Salário", "Salário Família", "1a Parcela 13o Sal", "13o Salário", "Férias", "Premio Extra", "Outros Créditos", "Vale Dinheiro", "Vale Mercadoria", "Vale Transporte", "Vale Refeição", "INSS", "INSS S/Férias", "INSS S/13o Sal", "Cont. Sindical", "Cont. Assistencial", "Cont. Confederativa", "Quebra de Caixa", "Pensão", "IRRF", "Outros Débitos", "Faltas", "Comissão"})
        Me.cmbDescricao.Location = New System.Drawing.Point(681, 546)
        Me.cmbDescricao.Name = "cmbDescricao"
        Me.cmbDescricao.Size = New System.Drawing.Size(231, 21)
        Me.cmbDescricao.TabIndex = 92
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Maroon
        Me.Label5.Location = New System.Drawing.Point(597, 549)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 91
        Me.Label5.Text = "Descrição:"
        '
        'txtValor
        '
        Me.txtValor.Enabled = False
        Me.txtValor.Location = New System.Drawing.Point(640, 575)
        Me.txtValor.MaxLength = 20
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(100, 21)
        Me.txtValor.TabIndex = 94
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(597, 579)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 93
        Me.Label4.Text = "Valor:"
        '
        'dgvLanc
        '
        Me.dgvLanc.AllowUserToAddRows = False
        Me.dgvLanc.AllowUserToDeleteRows = False
        Me.dgvLanc.BackgroundColor = System.Drawing.Color.Silver
        Me.dgvLanc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvLanc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLanc.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvLanc.GridColor = System.Drawing.Color.Bisque
        Me.dgvLanc.Location = New System.Drawing.Point(7, 495)
        Me.dgvLanc.Name = "dgvLanc"
        Me.dgvLanc.ReadOnly = True
        Me.dgvLanc.RowHeadersVisible = False
        Me.dgvLanc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLanc.Size = New System.Drawing.Size(566, 148)
        Me.dgvLanc.TabIndex = 128
        '
        'txtComissao
        '
        Me.txtComissao.Enabled = False
        Me.txtComissao.Location = New System.Drawing.Point(812, 575)
        Me.txtComissao.MaxLength = 20
        Me.txtComissao.Name = "txtComissao"
        Me.txtComissao.Size = New System.Drawing.Size(100, 21)
        Me.txtComissao.TabIndex = 131
        Me.txtComissao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtComissao.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(752, 579)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 130
        Me.Label3.Text = "Comissão:"
        Me.Label3.Visible = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(598, 482)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 15)
        Me.Label6.TabIndex = 132
        Me.Label6.Text = "Líquido a Receber:"
        '
        'lblReceber
        '
        Me.lblReceber.AutoSize = True
        Me.lblReceber.BackColor = System.Drawing.Color.Transparent
        Me.lblReceber.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceber.ForeColor = System.Drawing.Color.Maroon
        Me.lblReceber.Location = New System.Drawing.Point(748, 479)
        Me.lblReceber.Name = "lblReceber"
        Me.lblReceber.Size = New System.Drawing.Size(18, 19)
        Me.lblReceber.TabIndex = 133
        Me.lblReceber.Text = "0"
        '
        'dgv2
        '
        Me.dgv2.AllowUserToAddRows = False
        Me.dgv2.AllowUserToDeleteRows = False
        Me.dgv2.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv2.ColumnHeadersVisible = False
        Me.dgv2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv2.Location = New System.Drawing.Point(7, 368)
        Me.dgv2.Name = "dgv2"
        Me.dgv2.ReadOnly = True
        Me.dgv2.RowHeadersVisible = False
        Me.dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv2.Size = New System.Drawing.Size(566, 121)
        Me.dgv2.TabIndex = 134
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(755, 449)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 137
        Me.Label7.Text = "Tot. Salário:"
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Maroon
        Me.Label8.Location = New System.Drawing.Point(600, 449)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 136
        Me.Label8.Text = "Tot. Vendas:"
        Me.Label8.Visible = False
        '
        'lblVendas
        '
        Me.lblVendas.AutoSize = True
        Me.lblVendas.BackColor = System.Drawing.Color.Transparent
        Me.lblVendas.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendas.ForeColor = System.Drawing.Color.Black
        Me.lblVendas.Location = New System.Drawing.Point(673, 449)
        Me.lblVendas.Name = "lblVendas"
        Me.lblVendas.Size = New System.Drawing.Size(31, 15)
        Me.lblVendas.TabIndex = 138
        Me.lblVendas.Text = "0,00"
        Me.lblVendas.Visible = False
        '
        'lblSalario
        '
        Me.lblSalario.AutoSize = True
        Me.lblSalario.BackColor = System.Drawing.Color.Transparent
        Me.lblSalario.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalario.ForeColor = System.Drawing.Color.Black
        Me.lblSalario.Location = New System.Drawing.Point(825, 449)
        Me.lblSalario.Name = "lblSalario"
        Me.lblSalario.Size = New System.Drawing.Size(31, 15)
        Me.lblSalario.TabIndex = 139
        Me.lblSalario.Text = "0,00"
        Me.lblSalario.Visible = False
        '
        'RBFolha
        '
        Me.RBFolha.AutoSize = True
        Me.RBFolha.Checked = True
        Me.RBFolha.Location = New System.Drawing.Point(7, 126)
        Me.RBFolha.Name = "RBFolha"
        Me.RBFolha.Size = New System.Drawing.Size(91, 17)
        Me.RBFolha.TabIndex = 140
        Me.RBFolha.TabStop = True
        Me.RBFolha.Text = "Folha de Pgto"
        Me.RBFolha.UseVisualStyleBackColor = True
        '
        'RBDecimo
        '
        Me.RBDecimo.AutoSize = True
        Me.RBDecimo.Location = New System.Drawing.Point(7, 149)
        Me.RBDecimo.Name = "RBDecimo"
        Me.RBDecimo.Size = New System.Drawing.Size(77, 17)
        Me.RBDecimo.TabIndex = 141
        Me.RBDecimo.Text = "13º Salário"
        Me.RBDecimo.UseVisualStyleBackColor = True
        '
        'CB2Par
        '
        Me.CB2Par.AutoSize = True
        Me.CB2Par.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB2Par.ForeColor = System.Drawing.Color.Maroon
        Me.CB2Par.Location = New System.Drawing.Point(90, 150)
        Me.CB2Par.Name = "CB2Par"
        Me.CB2Par.Size = New System.Drawing.Size(70, 18)
        Me.CB2Par.TabIndex = 142
        Me.CB2Par.Text = "2ª Parc."
        Me.CB2Par.UseVisualStyleBackColor = True
        Me.CB2Par.Visible = False
        '
        'btnRelacao
        '
        Me.btnRelacao.BackColor = System.Drawing.Color.Transparent
        Me.btnRelacao.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRelacao.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRelacao.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.btnRelacao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRelacao.Location = New System.Drawing.Point(369, 126)
        Me.btnRelacao.Name = "btnRelacao"
        Me.btnRelacao.Size = New System.Drawing.Size(95, 40)
        Me.btnRelacao.TabIndex = 135
        Me.btnRelacao.Text = "&Relação de Pgto"
        Me.btnRelacao.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnRelacao.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Transparent
        Me.btnCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCancelar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.ForeColor = System.Drawing.Color.Black
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(752, 601)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(80, 40)
        Me.btnCancelar.TabIndex = 129
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnGravar
        '
        Me.btnGravar.BackColor = System.Drawing.Color.Transparent
        Me.btnGravar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnGravar.Enabled = False
        Me.btnGravar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGravar.ForeColor = System.Drawing.Color.Black
        Me.btnGravar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGravar.Location = New System.Drawing.Point(838, 601)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(80, 40)
        Me.btnGravar.TabIndex = 127
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnGravar.UseVisualStyleBackColor = False
        '
        'btnExcluir
        '
        Me.btnExcluir.BackColor = System.Drawing.Color.Transparent
        Me.btnExcluir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExcluir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluir.ForeColor = System.Drawing.Color.Black
        Me.btnExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcluir.Location = New System.Drawing.Point(666, 601)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(80, 40)
        Me.btnExcluir.TabIndex = 126
        Me.btnExcluir.Text = "&Excluir"
        Me.btnExcluir.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnExcluir.UseVisualStyleBackColor = False
        '
        'btnIncluir
        '
        Me.btnIncluir.BackColor = System.Drawing.Color.Transparent
        Me.btnIncluir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnIncluir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIncluir.ForeColor = System.Drawing.Color.Black
        Me.btnIncluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIncluir.Location = New System.Drawing.Point(580, 601)
        Me.btnIncluir.Name = "btnIncluir"
        Me.btnIncluir.Size = New System.Drawing.Size(80, 40)
        Me.btnIncluir.TabIndex = 125
        Me.btnIncluir.Text = "&Incluir"
        Me.btnIncluir.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnIncluir.UseVisualStyleBackColor = False
        '
        'btnSair
        '
        Me.btnSair.BackColor = System.Drawing.Color.Transparent
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSair.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = My.Resources.Resources.door_in
        Me.btnSair.Location = New System.Drawing.Point(470, 126)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(95, 40)
        Me.btnSair.TabIndex = 83
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = False
        '
        'btnFolha
        '
        Me.btnFolha.BackColor = System.Drawing.Color.Transparent
        Me.btnFolha.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnFolha.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFolha.ForeColor = System.Drawing.Color.Maroon
        Me.btnFolha.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFolha.Location = New System.Drawing.Point(268, 126)
        Me.btnFolha.Name = "btnFolha"
        Me.btnFolha.Size = New System.Drawing.Size(95, 40)
        Me.btnFolha.TabIndex = 82
        Me.btnFolha.Text = "&Imprimir" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Folha"
        Me.btnFolha.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnFolha.UseVisualStyleBackColor = False
        '
        'btnRela
        '
        Me.btnRela.BackColor = System.Drawing.Color.Transparent
        Me.btnRela.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnRela.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRela.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRela.Location = New System.Drawing.Point(167, 126)
        Me.btnRela.Name = "btnRela"
        Me.btnRela.Size = New System.Drawing.Size(95, 40)
        Me.btnRela.TabIndex = 81
        Me.btnRela.Text = "&Impressão Holeritt"
        Me.btnRela.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnRela.UseVisualStyleBackColor = False
        '
        'FolhaPgto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(930, 653)
        Me.Controls.Add(Me.CB2Par)
        Me.Controls.Add(Me.RBDecimo)
        Me.Controls.Add(Me.RBFolha)
        Me.Controls.Add(Me.lblSalario)
        Me.Controls.Add(Me.lblVendas)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnRelacao)
        Me.Controls.Add(Me.dgv2)
        Me.Controls.Add(Me.lblReceber)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtComissao)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.dgvLanc)
        Me.Controls.Add(Me.btnGravar)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnIncluir)
        Me.Controls.Add(Me.txtValor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbDescricao)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbTipoLan)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.dtpData)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvCalculos)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnFolha)
        Me.Controls.Add(Me.btnRela)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "FolhaPgto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Folha de Pagamento"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCalculos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLanc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnFolha As System.Windows.Forms.Button
    Friend WithEvents btnRela As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbEmpresa As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents dgvCalculos As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoLan As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbDescricao As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnGravar As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnIncluir As System.Windows.Forms.Button
    Friend WithEvents dgvLanc As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents txtComissao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblReceber As System.Windows.Forms.Label
    Friend WithEvents dgv2 As System.Windows.Forms.DataGridView
    Friend WithEvents btnRelacao As System.Windows.Forms.Button
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblVendas As System.Windows.Forms.Label
    Friend WithEvents lblSalario As System.Windows.Forms.Label
    Friend WithEvents RBFolha As System.Windows.Forms.RadioButton
    Friend WithEvents RBDecimo As System.Windows.Forms.RadioButton
    Friend WithEvents CB2Par As System.Windows.Forms.CheckBox
End Class
