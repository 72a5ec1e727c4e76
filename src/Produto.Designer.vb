Partial Class Produto
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Produto))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtAtacado = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtValorFixo = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cmbValidade = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.dtpValidade = New System.Windows.Forms.DateTimePicker()
        Me.txtCFOP = New System.Windows.Forms.TextBox()
        Me.btnCEST = New System.Windows.Forms.Button()
        Me.txtCest = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbEstNeg = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtCAProd = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCampo3 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblIndice = New System.Windows.Forms.Label()
        Me.cmbTipProd = New System.Windows.Forms.ComboBox()
        Me.txtNcm = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtCod_Aux = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbCalFator = New System.Windows.Forms.ComboBox()
        Me.txtCampo1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtCampo2 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtLocacao = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtMarVenda = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtMargem = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtIPI = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtIcm = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtVenda = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCusto = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbUnidade = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbEstatus = New System.Windows.Forms.ComboBox()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.txtMax = New System.Windows.Forms.TextBox()
        Me.txtMin = New System.Windows.Forms.TextBox()
        Me.txtQtd = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbGrupo = New System.Windows.Forms.ComboBox()
        Me.txtCodiBar = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.txtReferencia = New System.Windows.Forms.TextBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.btnDuplicar = New System.Windows.Forms.Button()
        Me.cmbPesquisa = New System.Windows.Forms.ComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgv2 = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgv3 = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvTabNCM = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txtQtdEtiq = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.btnEtiqueta = New System.Windows.Forms.Button()
        Me.dtpInicio = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.btnCodBarras = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblSaida = New System.Windows.Forms.Label()
        Me.lblEntra = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnFoto = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.btnAlterar = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.picFoto = New System.Windows.Forms.PictureBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.btnOffLine = New System.Windows.Forms.Button()
        Me.btnReplicar = New System.Windows.Forms.Button()
        Me.txtDensidade = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgv3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvTabNCM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtDensidade)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.txtAtacado)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.txtValorFixo)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.cmbValidade)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.dtpValidade)
        Me.GroupBox1.Controls.Add(Me.txtCFOP)
        Me.GroupBox1.Controls.Add(Me.btnCEST)
        Me.GroupBox1.Controls.Add(Me.txtCest)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.cmbEstNeg)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.txtCAProd)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtCampo3)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.lblIndice)
        Me.GroupBox1.Controls.Add(Me.cmbTipProd)
        Me.GroupBox1.Controls.Add(Me.txtNcm)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtCod_Aux)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.cmbCalFator)
        Me.GroupBox1.Controls.Add(Me.txtCampo1)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.txtCampo2)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.txtLocacao)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.txtMarVenda)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.txtMargem)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtIPI)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtIcm)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtVenda)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtCusto)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.cmbUnidade)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.cmbEstatus)
        Me.GroupBox1.Controls.Add(Me.txtObservacao)
        Me.GroupBox1.Controls.Add(Me.txtMax)
        Me.GroupBox1.Controls.Add(Me.txtMin)
        Me.GroupBox1.Controls.Add(Me.txtQtd)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cmbGrupo)
        Me.GroupBox1.Controls.Add(Me.txtCodiBar)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtDescricao)
        Me.GroupBox1.Controls.Add(Me.txtReferencia)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(503, 375)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados do Produto"
        '
        'txtAtacado
        '
        Me.txtAtacado.Enabled = False
        Me.txtAtacado.Location = New System.Drawing.Point(210, 230)
        Me.txtAtacado.MaxLength = 10
        Me.txtAtacado.Name = "txtAtacado"
        Me.txtAtacado.Size = New System.Drawing.Size(78, 21)
        Me.txtAtacado.TabIndex = 22
        Me.txtAtacado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(143, 233)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(62, 13)
        Me.Label34.TabIndex = 74
        Me.Label34.Text = "Vl Atacado:"
        '
        'txtValorFixo
        '
        Me.txtValorFixo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtValorFixo.Enabled = False
        Me.txtValorFixo.Location = New System.Drawing.Point(476, 319)
        Me.txtValorFixo.MaxLength = 1
        Me.txtValorFixo.Name = "txtValorFixo"
        Me.txtValorFixo.Size = New System.Drawing.Size(19, 21)
        Me.txtValorFixo.TabIndex = 31
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Maroon
        Me.Label33.Location = New System.Drawing.Point(387, 322)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(77, 13)
        Me.Label33.TabIndex = 72
        Me.Label33.Text = "Valor Editavel?"
        '
        'cmbValidade
        '
        Me.cmbValidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbValidade.Enabled = False
        Me.cmbValidade.FormattingEnabled = True
        Me.cmbValidade.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cmbValidade.Location = New System.Drawing.Point(114, 260)
        Me.cmbValidade.Name = "cmbValidade"
        Me.cmbValidade.Size = New System.Drawing.Size(49, 21)
        Me.cmbValidade.TabIndex = 24
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(9, 263)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 13)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "Ativar Validade.."
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Maroon
        Me.Label32.Location = New System.Drawing.Point(315, 233)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(58, 13)
        Me.Label32.TabIndex = 68
        Me.Label32.Text = "Validade."
        '
        'dtpValidade
        '
        Me.dtpValidade.Enabled = False
        Me.dtpValidade.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpValidade.Location = New System.Drawing.Point(390, 229)
        Me.dtpValidade.Name = "dtpValidade"
        Me.dtpValidade.Size = New System.Drawing.Size(102, 21)
        Me.dtpValidade.TabIndex = 23
        '
        'txtCFOP
        '
        Me.txtCFOP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCFOP.Enabled = False
        Me.txtCFOP.Location = New System.Drawing.Point(49, 170)
        Me.txtCFOP.MaxLength = 4
        Me.txtCFOP.Name = "txtCFOP"
        Me.txtCFOP.Size = New System.Drawing.Size(86, 21)
        Me.txtCFOP.TabIndex = 14
        '
        'btnCEST
        '
        Me.btnCEST.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCEST.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCEST.Location = New System.Drawing.Point(286, 168)
        Me.btnCEST.Name = "btnCEST"
        Me.btnCEST.Size = New System.Drawing.Size(71, 23)
        Me.btnCEST.TabIndex = 66
        Me.btnCEST.Text = "CEST"
        Me.btnCEST.UseVisualStyleBackColor = True
        '
        'txtCest
        '
        Me.txtCest.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCest.Enabled = False
        Me.txtCest.Location = New System.Drawing.Point(190, 170)
        Me.txtCest.MaxLength = 8
        Me.txtCest.Name = "txtCest"
        Me.txtCest.Size = New System.Drawing.Size(86, 21)
        Me.txtCest.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Maroon
        Me.Label12.Location = New System.Drawing.Point(148, 173)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 65
        Me.Label12.Text = "CEST:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(10, 144)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Observação:"
        '
        'cmbEstNeg
        '
        Me.cmbEstNeg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstNeg.Enabled = False
        Me.cmbEstNeg.FormattingEnabled = True
        Me.cmbEstNeg.Items.AddRange(New Object() {"Sim", "Não"})
        Me.cmbEstNeg.Location = New System.Drawing.Point(444, 346)
        Me.cmbEstNeg.Name = "cmbEstNeg"
        Me.cmbEstNeg.Size = New System.Drawing.Size(49, 21)
        Me.cmbEstNeg.TabIndex = 33
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Maroon
        Me.Label31.Location = New System.Drawing.Point(222, 350)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(197, 13)
        Me.Label31.TabIndex = 61
        Me.Label31.Text = "Este produto pode ficar negativo?"
        '
        'txtCAProd
        '
        Me.txtCAProd.BackColor = System.Drawing.Color.MintCream
        Me.txtCAProd.Enabled = False
        Me.txtCAProd.Location = New System.Drawing.Point(403, 290)
        Me.txtCAProd.MaxLength = 10
        Me.txtCAProd.Name = "txtCAProd"
        Me.txtCAProd.Size = New System.Drawing.Size(93, 21)
        Me.txtCAProd.TabIndex = 29
        Me.txtCAProd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(260, 293)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(137, 13)
        Me.Label23.TabIndex = 59
        Me.Label23.Text = "Código de Visualização:"
        '
        'txtCampo3
        '
        Me.txtCampo3.BackColor = System.Drawing.SystemColors.Info
        Me.txtCampo3.Enabled = False
        Me.txtCampo3.Location = New System.Drawing.Point(141, 346)
        Me.txtCampo3.MaxLength = 10
        Me.txtCampo3.Name = "txtCampo3"
        Me.txtCampo3.Size = New System.Drawing.Size(58, 21)
        Me.txtCampo3.TabIndex = 32
        Me.txtCampo3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(10, 349)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(125, 13)
        Me.Label30.TabIndex = 56
        Me.Label30.Text = "Referencia para Calculo:"
        '
        'lblIndice
        '
        Me.lblIndice.AutoSize = True
        Me.lblIndice.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIndice.Location = New System.Drawing.Point(176, 293)
        Me.lblIndice.Name = "lblIndice"
        Me.lblIndice.Size = New System.Drawing.Size(35, 13)
        Me.lblIndice.TabIndex = 55
        Me.lblIndice.Text = "0.00"
        '
        'cmbTipProd
        '
        Me.cmbTipProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipProd.Enabled = False
        Me.cmbTipProd.FormattingEnabled = True
        Me.cmbTipProd.Items.AddRange(New Object() {"Nacional", "Importado"})
        Me.cmbTipProd.Location = New System.Drawing.Point(371, 19)
        Me.cmbTipProd.Name = "cmbTipProd"
        Me.cmbTipProd.Size = New System.Drawing.Size(125, 21)
        Me.cmbTipProd.TabIndex = 3
        '
        'txtNcm
        '
        Me.txtNcm.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNcm.Enabled = False
        Me.txtNcm.Location = New System.Drawing.Point(409, 51)
        Me.txtNcm.MaxLength = 8
        Me.txtNcm.Name = "txtNcm"
        Me.txtNcm.Size = New System.Drawing.Size(86, 21)
        Me.txtNcm.TabIndex = 6
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Maroon
        Me.Label29.Location = New System.Drawing.Point(358, 54)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(33, 13)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "NCM:"
        '
        'txtCod_Aux
        '
        Me.txtCod_Aux.BackColor = System.Drawing.Color.MistyRose
        Me.txtCod_Aux.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCod_Aux.Enabled = False
        Me.txtCod_Aux.Location = New System.Drawing.Point(420, 200)
        Me.txtCod_Aux.MaxLength = 10
        Me.txtCod_Aux.Name = "txtCod_Aux"
        Me.txtCod_Aux.Size = New System.Drawing.Size(74, 21)
        Me.txtCod_Aux.TabIndex = 20
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(358, 203)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 13)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "Cód Aux.:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(10, 323)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(71, 13)
        Me.Label27.TabIndex = 49
        Me.Label27.Text = "Forma/Fator:"
        '
        'cmbCalFator
        '
        Me.cmbCalFator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCalFator.Enabled = False
        Me.cmbCalFator.FormattingEnabled = True
        Me.cmbCalFator.Items.AddRange(New Object() {"0 - Não Calcular", "1 - Calculo Simples (F1 * F2)", "2 - Calculo Laje Piso (Rnd(F2 * 0,38)  *  0,40) * F1)", "3 - Calculo Laje Forro  (Rnd(F2 * 0,42)  *  0,44) * F1)", "4 - Calculo Laje Isopor (Rnd(F2 * 0,42)  *  0,44) * F1)", "5 - Calculo Forro PVC Rnd((F2 * 0,20)   * F1)", "6 - Calculo de Piso (Qtd / F1)"})
        Me.cmbCalFator.Location = New System.Drawing.Point(87, 320)
        Me.cmbCalFator.Name = "cmbCalFator"
        Me.cmbCalFator.Size = New System.Drawing.Size(294, 21)
        Me.cmbCalFator.TabIndex = 30
        '
        'txtCampo1
        '
        Me.txtCampo1.Enabled = False
        Me.txtCampo1.Location = New System.Drawing.Point(314, 260)
        Me.txtCampo1.MaxLength = 10
        Me.txtCampo1.Name = "txtCampo1"
        Me.txtCampo1.Size = New System.Drawing.Size(50, 21)
        Me.txtCampo1.TabIndex = 26
        Me.txtCampo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(275, 263)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(33, 13)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "11 X"
        '
        'txtCampo2
        '
        Me.txtCampo2.Enabled = False
        Me.txtCampo2.Location = New System.Drawing.Point(418, 260)
        Me.txtCampo2.MaxLength = 10
        Me.txtCampo2.Name = "txtCampo2"
        Me.txtCampo2.Size = New System.Drawing.Size(50, 21)
        Me.txtCampo2.TabIndex = 27
        Me.txtCampo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(378, 263)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(34, 13)
        Me.Label26.TabIndex = 46
        Me.Label26.Text = "12 >"
        '
        'txtLocacao
        '
        Me.txtLocacao.Enabled = False
        Me.txtLocacao.Location = New System.Drawing.Point(149, 110)
        Me.txtLocacao.MaxLength = 10
        Me.txtLocacao.Name = "txtLocacao"
        Me.txtLocacao.Size = New System.Drawing.Size(50, 21)
        Me.txtLocacao.TabIndex = 9
        Me.txtLocacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(112, 113)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 13)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "Loc.:"
        '
        'txtMarVenda
        '
        Me.txtMarVenda.Enabled = False
        Me.txtMarVenda.Location = New System.Drawing.Point(215, 260)
        Me.txtMarVenda.MaxLength = 10
        Me.txtMarVenda.Name = "txtMarVenda"
        Me.txtMarVenda.Size = New System.Drawing.Size(50, 21)
        Me.txtMarVenda.TabIndex = 25
        Me.txtMarVenda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(183, 263)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(26, 13)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "3 X"
        '
        'txtMargem
        '
        Me.txtMargem.Enabled = False
        Me.txtMargem.Location = New System.Drawing.Point(281, 200)
        Me.txtMargem.MaxLength = 10
        Me.txtMargem.Name = "txtMargem"
        Me.txtMargem.Size = New System.Drawing.Size(55, 21)
        Me.txtMargem.TabIndex = 19
        Me.txtMargem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(226, 203)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 13)
        Me.Label21.TabIndex = 35
        Me.Label21.Text = "Margem:"
        '
        'txtIPI
        '
        Me.txtIPI.Enabled = False
        Me.txtIPI.Location = New System.Drawing.Point(147, 200)
        Me.txtIPI.MaxLength = 10
        Me.txtIPI.Name = "txtIPI"
        Me.txtIPI.Size = New System.Drawing.Size(55, 21)
        Me.txtIPI.TabIndex = 18
        Me.txtIPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIPI.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(119, 203)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 13)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "IPI:"
        '
        'txtIcm
        '
        Me.txtIcm.Enabled = False
        Me.txtIcm.Location = New System.Drawing.Point(45, 200)
        Me.txtIcm.MaxLength = 10
        Me.txtIcm.Name = "txtIcm"
        Me.txtIcm.Size = New System.Drawing.Size(55, 21)
        Me.txtIcm.TabIndex = 17
        Me.txtIcm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(10, 203)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "ICM:"
        '
        'txtVenda
        '
        Me.txtVenda.Enabled = False
        Me.txtVenda.Location = New System.Drawing.Point(53, 230)
        Me.txtVenda.MaxLength = 10
        Me.txtVenda.Name = "txtVenda"
        Me.txtVenda.Size = New System.Drawing.Size(78, 21)
        Me.txtVenda.TabIndex = 21
        Me.txtVenda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(10, 233)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 13)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "Venda:"
        '
        'txtCusto
        '
        Me.txtCusto.Enabled = False
        Me.txtCusto.Location = New System.Drawing.Point(417, 170)
        Me.txtCusto.MaxLength = 10
        Me.txtCusto.Name = "txtCusto"
        Me.txtCusto.Size = New System.Drawing.Size(78, 21)
        Me.txtCusto.TabIndex = 16
        Me.txtCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(367, 173)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 13)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Custo:"
        '
        'cmbUnidade
        '
        Me.cmbUnidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnidade.Enabled = False
        Me.cmbUnidade.FormattingEnabled = True
        Me.cmbUnidade.Items.AddRange(New Object() {"UN", "PCT", "M2", "M3", "MT", "CX", "KG", "RL", "SC", "L", "GL", "BLD", "LTA", "B.", "PÇ"})
        Me.cmbUnidade.Location = New System.Drawing.Point(294, 19)
        Me.cmbUnidade.Name = "cmbUnidade"
        Me.cmbUnidade.Size = New System.Drawing.Size(54, 21)
        Me.cmbUnidade.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(260, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 13)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Unid.:"
        '
        'cmbEstatus
        '
        Me.cmbEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstatus.Enabled = False
        Me.cmbEstatus.FormattingEnabled = True
        Me.cmbEstatus.Items.AddRange(New Object() {"Ativo", "Inativo"})
        Me.cmbEstatus.Location = New System.Drawing.Point(61, 290)
        Me.cmbEstatus.Name = "cmbEstatus"
        Me.cmbEstatus.Size = New System.Drawing.Size(88, 21)
        Me.cmbEstatus.TabIndex = 28
        '
        'txtObservacao
        '
        Me.txtObservacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObservacao.Enabled = False
        Me.txtObservacao.Location = New System.Drawing.Point(84, 141)
        Me.txtObservacao.MaxLength = 60
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.Size = New System.Drawing.Size(412, 21)
        Me.txtObservacao.TabIndex = 13
        '
        'txtMax
        '
        Me.txtMax.Enabled = False
        Me.txtMax.Location = New System.Drawing.Point(343, 110)
        Me.txtMax.MaxLength = 10
        Me.txtMax.Name = "txtMax"
        Me.txtMax.Size = New System.Drawing.Size(50, 21)
        Me.txtMax.TabIndex = 11
        Me.txtMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMin
        '
        Me.txtMin.Enabled = False
        Me.txtMin.Location = New System.Drawing.Point(243, 110)
        Me.txtMin.MaxLength = 10
        Me.txtMin.Name = "txtMin"
        Me.txtMin.Size = New System.Drawing.Size(50, 21)
        Me.txtMin.TabIndex = 10
        Me.txtMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQtd
        '
        Me.txtQtd.Enabled = False
        Me.txtQtd.Location = New System.Drawing.Point(46, 110)
        Me.txtQtd.MaxLength = 10
        Me.txtQtd.Name = "txtQtd"
        Me.txtQtd.Size = New System.Drawing.Size(54, 21)
        Me.txtQtd.TabIndex = 8
        Me.txtQtd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(10, 293)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Status:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(10, 173)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "CFOP"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(302, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Max.:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(207, 113)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Min.:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(10, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Qtd.:"
        '
        'cmbGrupo
        '
        Me.cmbGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGrupo.Enabled = False
        Me.cmbGrupo.FormattingEnabled = True
        Me.cmbGrupo.Location = New System.Drawing.Point(114, 19)
        Me.cmbGrupo.Name = "cmbGrupo"
        Me.cmbGrupo.Size = New System.Drawing.Size(140, 21)
        Me.cmbGrupo.TabIndex = 1
        '
        'txtCodiBar
        '
        Me.txtCodiBar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodiBar.Enabled = False
        Me.txtCodiBar.Location = New System.Drawing.Point(53, 50)
        Me.txtCodiBar.MaxLength = 13
        Me.txtCodiBar.Name = "txtCodiBar"
        Me.txtCodiBar.Size = New System.Drawing.Size(114, 21)
        Me.txtCodiBar.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Barras:"
        '
        'txtDescricao
        '
        Me.txtDescricao.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescricao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDescricao.Enabled = False
        Me.txtDescricao.Location = New System.Drawing.Point(78, 80)
        Me.txtDescricao.MaxLength = 100
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(418, 21)
        Me.txtDescricao.TabIndex = 7
        '
        'txtReferencia
        '
        Me.txtReferencia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtReferencia.Enabled = False
        Me.txtReferencia.Location = New System.Drawing.Point(237, 50)
        Me.txtReferencia.MaxLength = 10
        Me.txtReferencia.Name = "txtReferencia"
        Me.txtReferencia.Size = New System.Drawing.Size(111, 21)
        Me.txtReferencia.TabIndex = 5
        '
        'txtCodigo
        '
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(58, 19)
        Me.txtCodigo.MaxLength = 6
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(50, 21)
        Me.txtCodigo.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Descrição:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(173, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Referencia:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Código:"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(4, 410)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(776, 226)
        Me.dgv.TabIndex = 8
        '
        'txtNome
        '
        Me.txtNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNome.Location = New System.Drawing.Point(130, 383)
        Me.txtNome.MaxLength = 60
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(376, 21)
        Me.txtNome.TabIndex = 1
        '
        'btnDuplicar
        '
        Me.btnDuplicar.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDuplicar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDuplicar.Location = New System.Drawing.Point(708, 300)
        Me.btnDuplicar.Name = "btnDuplicar"
        Me.btnDuplicar.Size = New System.Drawing.Size(90, 45)
        Me.btnDuplicar.TabIndex = 19
        Me.btnDuplicar.Text = "&Duplicar"
        Me.btnDuplicar.UseVisualStyleBackColor = True
        '
        'cmbPesquisa
        '
        Me.cmbPesquisa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPesquisa.FormattingEnabled = True
        Me.cmbPesquisa.Items.AddRange(New Object() {"Descricao", "CodBarras", "Referencia"})
        Me.cmbPesquisa.Location = New System.Drawing.Point(4, 383)
        Me.cmbPesquisa.Name = "cmbPesquisa"
        Me.cmbPesquisa.Size = New System.Drawing.Size(120, 21)
        Me.cmbPesquisa.TabIndex = 23
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(512, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(384, 249)
        Me.TabControl1.TabIndex = 27
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgv2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(376, 223)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Entradas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgv2
        '
        Me.dgv2.AllowUserToAddRows = False
        Me.dgv2.AllowUserToDeleteRows = False
        Me.dgv2.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgv2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv2.Location = New System.Drawing.Point(3, 3)
        Me.dgv2.Name = "dgv2"
        Me.dgv2.ReadOnly = True
        Me.dgv2.RowHeadersVisible = False
        Me.dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv2.Size = New System.Drawing.Size(370, 217)
        Me.dgv2.TabIndex = 17
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgv3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(376, 223)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Saidas"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgv3
        '
        Me.dgv3.AllowUserToAddRows = False
        Me.dgv3.AllowUserToDeleteRows = False
        Me.dgv3.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv3.Location = New System.Drawing.Point(3, 3)
        Me.dgv3.Name = "dgv3"
        Me.dgv3.ReadOnly = True
        Me.dgv3.RowHeadersVisible = False
        Me.dgv3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv3.Size = New System.Drawing.Size(370, 217)
        Me.dgv3.TabIndex = 10
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvTabNCM)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(376, 223)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "NCM"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvTabNCM
        '
        Me.dgvTabNCM.AllowUserToAddRows = False
        Me.dgvTabNCM.AllowUserToDeleteRows = False
        Me.dgvTabNCM.BackgroundColor = System.Drawing.SystemColors.ButtonShadow
        Me.dgvTabNCM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvTabNCM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTabNCM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTabNCM.Location = New System.Drawing.Point(0, 0)
        Me.dgvTabNCM.Name = "dgvTabNCM"
        Me.dgvTabNCM.ReadOnly = True
        Me.dgvTabNCM.RowHeadersVisible = False
        Me.dgvTabNCM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTabNCM.Size = New System.Drawing.Size(376, 223)
        Me.dgvTabNCM.TabIndex = 3
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.txtQtdEtiq)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.btnEtiqueta)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(376, 223)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Etiqueta"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'txtQtdEtiq
        '
        Me.txtQtdEtiq.Location = New System.Drawing.Point(206, 54)
        Me.txtQtdEtiq.MaxLength = 3
        Me.txtQtdEtiq.Name = "txtQtdEtiq"
        Me.txtQtdEtiq.Size = New System.Drawing.Size(67, 21)
        Me.txtQtdEtiq.TabIndex = 2
        Me.txtQtdEtiq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(14, 56)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(163, 14)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "Quantidade de Etiquetas:"
        '
        'btnEtiqueta
        '
        Me.btnEtiqueta.Location = New System.Drawing.Point(118, 117)
        Me.btnEtiqueta.Name = "btnEtiqueta"
        Me.btnEtiqueta.Size = New System.Drawing.Size(131, 37)
        Me.btnEtiqueta.TabIndex = 0
        Me.btnEtiqueta.Text = "&Emitir Etiqueta"
        Me.btnEtiqueta.UseVisualStyleBackColor = True
        '
        'dtpInicio
        '
        Me.dtpInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicio.Location = New System.Drawing.Point(580, 267)
        Me.dtpInicio.Name = "dtpInicio"
        Me.dtpInicio.Size = New System.Drawing.Size(102, 21)
        Me.dtpInicio.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(513, 271)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Período:"
        '
        'dtpFinal
        '
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(698, 267)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(102, 21)
        Me.dtpFinal.TabIndex = 57
        '
        'btnCodBarras
        '
        Me.btnCodBarras.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCodBarras.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCodBarras.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCodBarras.ForeColor = System.Drawing.Color.Maroon
        Me.btnCodBarras.Location = New System.Drawing.Point(516, 352)
        Me.btnCodBarras.Name = "btnCodBarras"
        Me.btnCodBarras.Size = New System.Drawing.Size(90, 45)
        Me.btnCodBarras.TabIndex = 58
        Me.btnCodBarras.Text = "&Emitir Código de Barras"
        Me.btnCodBarras.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblSaida)
        Me.Panel1.Controls.Add(Me.lblEntra)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(786, 410)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(112, 39)
        Me.Panel1.TabIndex = 59
        '
        'lblSaida
        '
        Me.lblSaida.AutoSize = True
        Me.lblSaida.BackColor = System.Drawing.Color.Transparent
        Me.lblSaida.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaida.ForeColor = System.Drawing.Color.Brown
        Me.lblSaida.Location = New System.Drawing.Point(45, 24)
        Me.lblSaida.Name = "lblSaida"
        Me.lblSaida.Size = New System.Drawing.Size(15, 13)
        Me.lblSaida.TabIndex = 66
        Me.lblSaida.Text = "0"
        '
        'lblEntra
        '
        Me.lblEntra.AutoSize = True
        Me.lblEntra.BackColor = System.Drawing.Color.Transparent
        Me.lblEntra.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEntra.Location = New System.Drawing.Point(45, 2)
        Me.lblEntra.Name = "lblEntra"
        Me.lblEntra.Size = New System.Drawing.Size(15, 13)
        Me.lblEntra.TabIndex = 65
        Me.lblEntra.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Brown
        Me.Label15.Location = New System.Drawing.Point(3, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 64
        Me.Label15.Text = "Sai.:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(3, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = "Ent.:"
        '
        'btnFoto
        '
        Me.btnFoto.BackColor = System.Drawing.Color.Gainsboro
        Me.btnFoto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFoto.Location = New System.Drawing.Point(786, 578)
        Me.btnFoto.Name = "btnFoto"
        Me.btnFoto.Size = New System.Drawing.Size(113, 29)
        Me.btnFoto.TabIndex = 60
        Me.btnFoto.Text = "&Buscar Foto"
        Me.btnFoto.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCancelar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = My.Resources.Resources.arrow_refresh
        Me.btnCancelar.Location = New System.Drawing.Point(708, 352)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(90, 45)
        Me.btnCancelar.TabIndex = 15
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnGravar
        '
        Me.btnGravar.BackColor = System.Drawing.Color.Gainsboro
        Me.btnGravar.Enabled = False
        Me.btnGravar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGravar.Image = My.Resources.Resources.disk_multiple
        Me.btnGravar.Location = New System.Drawing.Point(612, 352)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(90, 45)
        Me.btnGravar.TabIndex = 31
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSair.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = My.Resources.Resources.door_in
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(810, 352)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(90, 45)
        Me.btnSair.TabIndex = 16
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnExcluir
        '
        Me.btnExcluir.BackColor = System.Drawing.Color.Gainsboro
        Me.btnExcluir.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluir.Image = My.Resources.Resources.cross
        Me.btnExcluir.Location = New System.Drawing.Point(810, 300)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(90, 45)
        Me.btnExcluir.TabIndex = 13
        Me.btnExcluir.Text = "&Excluir"
        Me.btnExcluir.UseVisualStyleBackColor = True
        '
        'btnAlterar
        '
        Me.btnAlterar.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAlterar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlterar.Image = My.Resources.Resources.page_edit
        Me.btnAlterar.Location = New System.Drawing.Point(612, 300)
        Me.btnAlterar.Name = "btnAlterar"
        Me.btnAlterar.Size = New System.Drawing.Size(90, 45)
        Me.btnAlterar.TabIndex = 12
        Me.btnAlterar.Text = "&Alterar"
        Me.btnAlterar.UseVisualStyleBackColor = True
        '
        'btnNovo
        '
        Me.btnNovo.BackColor = System.Drawing.Color.Gainsboro
        Me.btnNovo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovo.Image = My.Resources.Resources.page
        Me.btnNovo.Location = New System.Drawing.Point(516, 300)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(90, 45)
        Me.btnNovo.TabIndex = 11
        Me.btnNovo.Text = "&Novo"
        Me.btnNovo.UseVisualStyleBackColor = True
        '
        'picFoto
        '
        Me.picFoto.BackColor = System.Drawing.Color.Transparent
        Me.picFoto.Image = My.Resources.Resources.Interr
        Me.picFoto.Location = New System.Drawing.Point(786, 455)
        Me.picFoto.Name = "picFoto"
        Me.picFoto.Size = New System.Drawing.Size(112, 117)
        Me.picFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picFoto.TabIndex = 26
        Me.picFoto.TabStop = False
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
        'btnOffLine
        '
        Me.btnOffLine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnOffLine.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOffLine.ForeColor = System.Drawing.Color.Green
        Me.btnOffLine.Location = New System.Drawing.Point(810, 267)
        Me.btnOffLine.Name = "btnOffLine"
        Me.btnOffLine.Size = New System.Drawing.Size(90, 23)
        Me.btnOffLine.TabIndex = 61
        Me.btnOffLine.Text = "OffLine"
        Me.btnOffLine.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOffLine.UseVisualStyleBackColor = True
        '
        'btnReplicar
        '
        Me.btnReplicar.BackColor = System.Drawing.Color.Gainsboro
        Me.btnReplicar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReplicar.ForeColor = System.Drawing.Color.Blue
        Me.btnReplicar.Location = New System.Drawing.Point(786, 607)
        Me.btnReplicar.Name = "btnReplicar"
        Me.btnReplicar.Size = New System.Drawing.Size(113, 29)
        Me.btnReplicar.TabIndex = 62
        Me.btnReplicar.Text = "&Replicar Cadastro"
        Me.btnReplicar.UseVisualStyleBackColor = True
        '
        'txtDensidade
        '
        Me.txtDensidade.Enabled = False
        Me.txtDensidade.Location = New System.Drawing.Point(446, 110)
        Me.txtDensidade.MaxLength = 10
        Me.txtDensidade.Name = "txtDensidade"
        Me.txtDensidade.Size = New System.Drawing.Size(50, 21)
        Me.txtDensidade.TabIndex = 12
        Me.txtDensidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(405, 113)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 13)
        Me.Label36.TabIndex = 76
        Me.Label36.Text = "1/x:"
        '
        'Produto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(915, 648)
        Me.Controls.Add(Me.btnReplicar)
        Me.Controls.Add(Me.btnOffLine)
        Me.Controls.Add(Me.btnFoto)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCodBarras)
        Me.Controls.Add(Me.dtpFinal)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpInicio)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmbPesquisa)
        Me.Controls.Add(Me.btnDuplicar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnGravar)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnAlterar)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.picFoto)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "Produto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Produtos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgv3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvTabNCM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnAlterar As System.Windows.Forms.Button
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents txtReferencia As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents txtCodiBar As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbGrupo As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents txtMax As System.Windows.Forms.TextBox
    Friend WithEvents txtMin As System.Windows.Forms.TextBox
    Friend WithEvents txtQtd As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbEstatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents cmbUnidade As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnGravar As System.Windows.Forms.Button
    Friend WithEvents picFoto As System.Windows.Forms.PictureBox
    Friend WithEvents txtMargem As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtIPI As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtIcm As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtVenda As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCusto As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtMarVenda As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtLocacao As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtCampo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtCampo2 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbCalFator As System.Windows.Forms.ComboBox
    Friend WithEvents btnDuplicar As System.Windows.Forms.Button
    Friend WithEvents txtCod_Aux As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmbTipProd As System.Windows.Forms.ComboBox
    Friend WithEvents txtNcm As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblIndice As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtCampo3 As System.Windows.Forms.TextBox
    Friend WithEvents cmbPesquisa As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
End Class
