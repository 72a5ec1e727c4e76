Partial Class Funcionarios
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Funcionarios))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmbEst = New System.Windows.Forms.ComboBox()
        Me.cmbPesEmp = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNomes = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PicLCEP = New System.Windows.Forms.PictureBox()
        Me.dtpDemissao = New System.Windows.Forms.DateTimePicker()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtReferencia = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtCategoria = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtReserv = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.dtpEmiRG = New System.Windows.Forms.DateTimePicker()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtRG = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSecao = New System.Windows.Forms.TextBox()
        Me.txtZona = New System.Windows.Forms.TextBox()
        Me.dtpPis = New System.Windows.Forms.DateTimePicker()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.mskAlmSE = New System.Windows.Forms.MaskedTextBox()
        Me.mskHorTrabSe = New System.Windows.Forms.MaskedTextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.btnEnvCont = New System.Windows.Forms.Button()
        Me.btnEnvFicha = New System.Windows.Forms.Button()
        Me.dtpExa = New System.Windows.Forms.DateTimePicker()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbControle = New System.Windows.Forms.ComboBox()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cmbEstatus = New System.Windows.Forms.ComboBox()
        Me.cmbTipVT = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbContrato = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cmbGrau = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtValeTransp = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cmbTipRemu = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtLocalNasc = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtComissao = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmbEmpresa = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmbEstCiv = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtParDep5 = New System.Windows.Forms.TextBox()
        Me.dtpDep5 = New System.Windows.Forms.DateTimePicker()
        Me.txtNomDep5 = New System.Windows.Forms.TextBox()
        Me.txtParDep4 = New System.Windows.Forms.TextBox()
        Me.dtpDep4 = New System.Windows.Forms.DateTimePicker()
        Me.txtNomDep4 = New System.Windows.Forms.TextBox()
        Me.txtParDep3 = New System.Windows.Forms.TextBox()
        Me.txtParDep2 = New System.Windows.Forms.TextBox()
        Me.txtParDep1 = New System.Windows.Forms.TextBox()
        Me.dtpDep3 = New System.Windows.Forms.DateTimePicker()
        Me.dtpDep2 = New System.Windows.Forms.DateTimePicker()
        Me.dtpDep1 = New System.Windows.Forms.DateTimePicker()
        Me.txtNomDep3 = New System.Windows.Forms.TextBox()
        Me.txtNomDep2 = New System.Windows.Forms.TextBox()
        Me.txtNomDep1 = New System.Windows.Forms.TextBox()
        Me.txtMae = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtPai = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtserie = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtctps = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.mskAlmSA = New System.Windows.Forms.MaskedTextBox()
        Me.mskHorTrabSA = New System.Windows.Forms.MaskedTextBox()
        Me.mskAlmSS = New System.Windows.Forms.MaskedTextBox()
        Me.mskHorTrabSS = New System.Windows.Forms.MaskedTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtSalario = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtApelido = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.dtpFerias = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.dtpRegistro = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCargo = New System.Windows.Forms.TextBox()
        Me.txtPis = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpCtps = New System.Windows.Forms.DateTimePicker()
        Me.dtpNascimento = New System.Windows.Forms.DateTimePicker()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtOrgEmiRG = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSexo = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbEstado = New System.Windows.Forms.ComboBox()
        Me.mskCEP = New System.Windows.Forms.MaskedTextBox()
        Me.mskTelefone = New System.Windows.Forms.MaskedTextBox()
        Me.mskCPF = New System.Windows.Forms.MaskedTextBox()
        Me.mskCelular = New System.Windows.Forms.MaskedTextBox()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PicFoto = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvContasFunc = New System.Windows.Forms.DataGridView()
        Me.dtpInicio = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btnFolPonto = New System.Windows.Forms.Button()
        Me.btnFicha = New System.Windows.Forms.Button()
        Me.btnFerias = New System.Windows.Forms.Button()
        Me.btnContra = New System.Windows.Forms.Button()
        Me.btnAlterar = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.cmbCarta = New System.Windows.Forms.ComboBox()
        Me.btnImpCarta = New System.Windows.Forms.Button()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PicLCEP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvContasFunc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(5, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(666, 650)
        Me.TabControl1.TabIndex = 17
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Silver
        Me.TabPage1.Controls.Add(Me.cmbEst)
        Me.TabPage1.Controls.Add(Me.cmbPesEmp)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.dgv)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtNomes)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(658, 624)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Consulta"
        '
        'cmbEst
        '
        Me.cmbEst.BackColor = System.Drawing.Color.LightCyan
        Me.cmbEst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEst.FormattingEnabled = True
        Me.cmbEst.Items.AddRange(New Object() {"Ativo", "Inativo"})
        Me.cmbEst.Location = New System.Drawing.Point(472, 13)
        Me.cmbEst.Name = "cmbEst"
        Me.cmbEst.Size = New System.Drawing.Size(62, 21)
        Me.cmbEst.TabIndex = 96
        '
        'cmbPesEmp
        '
        Me.cmbPesEmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPesEmp.FormattingEnabled = True
        Me.cmbPesEmp.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cmbPesEmp.Location = New System.Drawing.Point(599, 13)
        Me.cmbPesEmp.Name = "cmbPesEmp"
        Me.cmbPesEmp.Size = New System.Drawing.Size(53, 21)
        Me.cmbPesEmp.TabIndex = 94
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(540, 16)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(52, 13)
        Me.Label45.TabIndex = 95
        Me.Label45.Text = "Empresa:"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.Silver
        Me.dgv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(6, 41)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(646, 575)
        Me.dgv.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nome:"
        '
        'txtNomes
        '
        Me.txtNomes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNomes.Location = New System.Drawing.Point(52, 14)
        Me.txtNomes.MaxLength = 40
        Me.txtNomes.Name = "txtNomes"
        Me.txtNomes.Size = New System.Drawing.Size(398, 21)
        Me.txtNomes.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.PapayaWhip
        Me.TabPage2.Controls.Add(Me.PicLCEP)
        Me.TabPage2.Controls.Add(Me.dtpDemissao)
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TabPage2.Controls.Add(Me.txtReferencia)
        Me.TabPage2.Controls.Add(Me.Label51)
        Me.TabPage2.Controls.Add(Me.txtCategoria)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.txtReserv)
        Me.TabPage2.Controls.Add(Me.Label44)
        Me.TabPage2.Controls.Add(Me.dtpEmiRG)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.txtRG)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.txtSecao)
        Me.TabPage2.Controls.Add(Me.txtZona)
        Me.TabPage2.Controls.Add(Me.dtpPis)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.mskAlmSE)
        Me.TabPage2.Controls.Add(Me.mskHorTrabSe)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.btnEnvCont)
        Me.TabPage2.Controls.Add(Me.btnEnvFicha)
        Me.TabPage2.Controls.Add(Me.dtpExa)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.cmbControle)
        Me.TabPage2.Controls.Add(Me.txtTitulo)
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.cmbEstatus)
        Me.TabPage2.Controls.Add(Me.cmbTipVT)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.cmbContrato)
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.cmbGrau)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.txtValeTransp)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.cmbTipRemu)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.txtLocalNasc)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.txtComissao)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.cmbEmpresa)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.cmbEstCiv)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.txtMae)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.txtPai)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.txtserie)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.txtctps)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.mskAlmSA)
        Me.TabPage2.Controls.Add(Me.mskHorTrabSA)
        Me.TabPage2.Controls.Add(Me.mskAlmSS)
        Me.TabPage2.Controls.Add(Me.mskHorTrabSS)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.txtSalario)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.txtApelido)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.dtpFerias)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.dtpRegistro)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.txtCargo)
        Me.TabPage2.Controls.Add(Me.txtPis)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.dtpCtps)
        Me.TabPage2.Controls.Add(Me.dtpNascimento)
        Me.TabPage2.Controls.Add(Me.dtpData)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.txtOrgEmiRG)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.txtSexo)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.cmbEstado)
        Me.TabPage2.Controls.Add(Me.mskCEP)
        Me.TabPage2.Controls.Add(Me.mskTelefone)
        Me.TabPage2.Controls.Add(Me.mskCPF)
        Me.TabPage2.Controls.Add(Me.mskCelular)
        Me.TabPage2.Controls.Add(Me.txtObservacao)
        Me.TabPage2.Controls.Add(Me.txtEmail)
        Me.TabPage2.Controls.Add(Me.txtCidade)
        Me.TabPage2.Controls.Add(Me.txtBairro)
        Me.TabPage2.Controls.Add(Me.txtEndereco)
        Me.TabPage2.Controls.Add(Me.txtNome)
        Me.TabPage2.Controls.Add(Me.TextBox3)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.PicFoto)
        Me.TabPage2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(658, 624)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cadastro"
        '
        'PicLCEP
        '
        Me.PicLCEP.BackColor = System.Drawing.Color.Silver
        Me.PicLCEP.Image = My.Resources.Resources.map_icon
        Me.PicLCEP.Location = New System.Drawing.Point(416, 66)
        Me.PicLCEP.Name = "PicLCEP"
        Me.PicLCEP.Size = New System.Drawing.Size(24, 25)
        Me.PicLCEP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLCEP.TabIndex = 140
        Me.PicLCEP.TabStop = False
        '
        'dtpDemissao
        '
        Me.dtpDemissao.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDemissao.CalendarTitleForeColor = System.Drawing.SystemColors.ActiveBorder
        Me.dtpDemissao.Enabled = False
        Me.dtpDemissao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDemissao.Location = New System.Drawing.Point(10, 521)
        Me.dtpDemissao.Name = "dtpDemissao"
        Me.dtpDemissao.Size = New System.Drawing.Size(98, 21)
        Me.dtpDemissao.TabIndex = 139
        Me.dtpDemissao.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.ForeColor = System.Drawing.Color.Maroon
        Me.Label52.Location = New System.Drawing.Point(10, 503)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(73, 13)
        Me.Label52.TabIndex = 138
        Me.Label52.Text = "Demissão em:"
        '
        'txtReferencia
        '
        Me.txtReferencia.Enabled = False
        Me.txtReferencia.Location = New System.Drawing.Point(271, 591)
        Me.txtReferencia.MaxLength = 10
        Me.txtReferencia.Name = "txtReferencia"
        Me.txtReferencia.Size = New System.Drawing.Size(55, 21)
        Me.txtReferencia.TabIndex = 53
        Me.txtReferencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(194, 594)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(63, 13)
        Me.Label51.TabIndex = 137
        Me.Label51.Text = "Referência:"
        '
        'txtCategoria
        '
        Me.txtCategoria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCategoria.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCategoria.Enabled = False
        Me.txtCategoria.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCategoria.Location = New System.Drawing.Point(159, 160)
        Me.txtCategoria.MaxLength = 4
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.Size = New System.Drawing.Size(52, 20)
        Me.txtCategoria.TabIndex = 22
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(131, 161)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(32, 13)
        Me.Label50.TabIndex = 136
        Me.Label50.Text = "Cat.:"
        '
        'txtReserv
        '
        Me.txtReserv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReserv.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtReserv.Enabled = False
        Me.txtReserv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReserv.Location = New System.Drawing.Point(50, 160)
        Me.txtReserv.MaxLength = 18
        Me.txtReserv.Name = "txtReserv"
        Me.txtReserv.Size = New System.Drawing.Size(74, 20)
        Me.txtReserv.TabIndex = 21
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(6, 161)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(45, 13)
        Me.Label44.TabIndex = 134
        Me.Label44.Text = "Reserv:"
        '
        'dtpEmiRG
        '
        Me.dtpEmiRG.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEmiRG.Enabled = False
        Me.dtpEmiRG.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEmiRG.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEmiRG.Location = New System.Drawing.Point(393, 160)
        Me.dtpEmiRG.Name = "dtpEmiRG"
        Me.dtpEmiRG.Size = New System.Drawing.Size(98, 20)
        Me.dtpEmiRG.TabIndex = 24
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(335, 161)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(50, 13)
        Me.Label48.TabIndex = 132
        Me.Label48.Text = "Dt. Emis."
        '
        'txtRG
        '
        Me.txtRG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRG.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRG.Enabled = False
        Me.txtRG.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRG.Location = New System.Drawing.Point(237, 160)
        Me.txtRG.MaxLength = 14
        Me.txtRG.Name = "txtRG"
        Me.txtRG.Size = New System.Drawing.Size(92, 20)
        Me.txtRG.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(211, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 130
        Me.Label4.Text = "RG"
        '
        'txtSecao
        '
        Me.txtSecao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSecao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSecao.Enabled = False
        Me.txtSecao.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecao.Location = New System.Drawing.Point(600, 130)
        Me.txtSecao.MaxLength = 5
        Me.txtSecao.Name = "txtSecao"
        Me.txtSecao.Size = New System.Drawing.Size(45, 20)
        Me.txtSecao.TabIndex = 20
        '
        'txtZona
        '
        Me.txtZona.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZona.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtZona.Enabled = False
        Me.txtZona.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZona.Location = New System.Drawing.Point(548, 130)
        Me.txtZona.MaxLength = 5
        Me.txtZona.Name = "txtZona"
        Me.txtZona.Size = New System.Drawing.Size(45, 20)
        Me.txtZona.TabIndex = 19
        '
        'dtpPis
        '
        Me.dtpPis.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpPis.Enabled = False
        Me.dtpPis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpPis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpPis.Location = New System.Drawing.Point(220, 190)
        Me.dtpPis.Name = "dtpPis"
        Me.dtpPis.Size = New System.Drawing.Size(98, 20)
        Me.dtpPis.TabIndex = 27
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(148, 191)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 13)
        Me.Label49.TabIndex = 124
        Me.Label49.Text = "Cad. PIS:"
        '
        'mskAlmSE
        '
        Me.mskAlmSE.Enabled = False
        Me.mskAlmSE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAlmSE.Location = New System.Drawing.Point(247, 310)
        Me.mskAlmSE.Mask = "00:00 ás 00:00"
        Me.mskAlmSE.Name = "mskAlmSE"
        Me.mskAlmSE.Size = New System.Drawing.Size(91, 20)
        Me.mskAlmSE.TabIndex = 42
        Me.mskAlmSE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mskHorTrabSe
        '
        Me.mskHorTrabSe.Enabled = False
        Me.mskHorTrabSe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHorTrabSe.Location = New System.Drawing.Point(97, 310)
        Me.mskHorTrabSe.Mask = "00:00 ás 00:00"
        Me.mskHorTrabSe.Name = "mskHorTrabSe"
        Me.mskHorTrabSe.Size = New System.Drawing.Size(91, 20)
        Me.mskHorTrabSe.TabIndex = 41
        Me.mskHorTrabSe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(194, 311)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(45, 13)
        Me.Label46.TabIndex = 120
        Me.Label46.Text = "Almoço:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(6, 311)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(63, 13)
        Me.Label47.TabIndex = 119
        Me.Label47.Text = "Hor. Sexta:"
        '
        'btnEnvCont
        '
        Me.btnEnvCont.BackColor = System.Drawing.Color.Transparent
        Me.btnEnvCont.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnEnvCont.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnvCont.ForeColor = System.Drawing.Color.Black
        Me.btnEnvCont.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnvCont.Location = New System.Drawing.Point(419, 586)
        Me.btnEnvCont.Name = "btnEnvCont"
        Me.btnEnvCont.Size = New System.Drawing.Size(106, 30)
        Me.btnEnvCont.TabIndex = 116
        Me.btnEnvCont.Text = "&Enviar &Contrato"
        Me.btnEnvCont.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEnvCont.UseVisualStyleBackColor = False
        Me.btnEnvCont.Visible = False
        '
        'btnEnvFicha
        '
        Me.btnEnvFicha.BackColor = System.Drawing.Color.Transparent
        Me.btnEnvFicha.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnEnvFicha.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnvFicha.ForeColor = System.Drawing.Color.Black
        Me.btnEnvFicha.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnvFicha.Location = New System.Drawing.Point(547, 586)
        Me.btnEnvFicha.Name = "btnEnvFicha"
        Me.btnEnvFicha.Size = New System.Drawing.Size(98, 30)
        Me.btnEnvFicha.TabIndex = 115
        Me.btnEnvFicha.Text = "&Enviar &Ficha"
        Me.btnEnvFicha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEnvFicha.UseVisualStyleBackColor = False
        Me.btnEnvFicha.Visible = False
        '
        'dtpExa
        '
        Me.dtpExa.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpExa.Enabled = False
        Me.dtpExa.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpExa.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpExa.Location = New System.Drawing.Point(228, 220)
        Me.dtpExa.Name = "dtpExa"
        Me.dtpExa.Size = New System.Drawing.Size(98, 20)
        Me.dtpExa.TabIndex = 31
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(163, 221)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(60, 13)
        Me.Label23.TabIndex = 114
        Me.Label23.Text = "Exam Méd."
        '
        'cmbControle
        '
        Me.cmbControle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControle.Enabled = False
        Me.cmbControle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControle.FormattingEnabled = True
        Me.cmbControle.Items.AddRange(New Object() {"R", "E"})
        Me.cmbControle.Location = New System.Drawing.Point(599, 338)
        Me.cmbControle.Name = "cmbControle"
        Me.cmbControle.Size = New System.Drawing.Size(46, 22)
        Me.cmbControle.TabIndex = 47
        '
        'txtTitulo
        '
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTitulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTitulo.Enabled = False
        Me.txtTitulo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.Location = New System.Drawing.Point(462, 130)
        Me.txtTitulo.MaxLength = 18
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(80, 20)
        Me.txtTitulo.TabIndex = 18
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(416, 131)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(37, 13)
        Me.Label43.TabIndex = 109
        Me.Label43.Text = "Título:"
        '
        'cmbEstatus
        '
        Me.cmbEstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstatus.Enabled = False
        Me.cmbEstatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstatus.FormattingEnabled = True
        Me.cmbEstatus.Items.AddRange(New Object() {"Ativo", "Inativo"})
        Me.cmbEstatus.Location = New System.Drawing.Point(12, 376)
        Me.cmbEstatus.Name = "cmbEstatus"
        Me.cmbEstatus.Size = New System.Drawing.Size(91, 22)
        Me.cmbEstatus.TabIndex = 48
        '
        'cmbTipVT
        '
        Me.cmbTipVT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipVT.Enabled = False
        Me.cmbTipVT.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipVT.FormattingEnabled = True
        Me.cmbTipVT.Location = New System.Drawing.Point(302, 250)
        Me.cmbTipVT.Name = "cmbTipVT"
        Me.cmbTipVT.Size = New System.Drawing.Size(105, 22)
        Me.cmbTipVT.TabIndex = 36
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(244, 251)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(42, 13)
        Me.Label24.TabIndex = 107
        Me.Label24.Text = "Tipo VT"
        '
        'cmbContrato
        '
        Me.cmbContrato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContrato.Enabled = False
        Me.cmbContrato.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbContrato.FormattingEnabled = True
        Me.cmbContrato.Items.AddRange(New Object() {"1.Modelo A", "2.Modelo B", "3.Modelo C"})
        Me.cmbContrato.Location = New System.Drawing.Point(62, 591)
        Me.cmbContrato.Name = "cmbContrato"
        Me.cmbContrato.Size = New System.Drawing.Size(118, 22)
        Me.cmbContrato.TabIndex = 52
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(7, 594)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(54, 13)
        Me.Label42.TabIndex = 105
        Me.Label42.Text = "Contrato:"
        '
        'cmbGrau
        '
        Me.cmbGrau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGrau.Enabled = False
        Me.cmbGrau.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGrau.FormattingEnabled = True
        Me.cmbGrau.Items.AddRange(New Object() {"0 - Não Informado", "1 - 1o Grau Incompleto", "2 - 1o Grau Completo", "3 - 2o Grau Incompleto", "4 - 2o Grau Completo", "5 - Superior Incompleto", "6 - Superior Completo"})
        Me.cmbGrau.Location = New System.Drawing.Point(81, 557)
        Me.cmbGrau.Name = "cmbGrau"
        Me.cmbGrau.Size = New System.Drawing.Size(162, 22)
        Me.cmbGrau.TabIndex = 50
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(7, 560)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(71, 13)
        Me.Label41.TabIndex = 103
        Me.Label41.Text = "Grau de Inst."
        '
        'txtValeTransp
        '
        Me.txtValeTransp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValeTransp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtValeTransp.Enabled = False
        Me.txtValeTransp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValeTransp.Location = New System.Drawing.Point(215, 250)
        Me.txtValeTransp.MaxLength = 1
        Me.txtValeTransp.Name = "txtValeTransp"
        Me.txtValeTransp.Size = New System.Drawing.Size(15, 20)
        Me.txtValeTransp.TabIndex = 35
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(127, 251)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 13)
        Me.Label40.TabIndex = 101
        Me.Label40.Text = "Vl Transporte.?"
        '
        'cmbTipRemu
        '
        Me.cmbTipRemu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipRemu.Enabled = False
        Me.cmbTipRemu.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipRemu.FormattingEnabled = True
        Me.cmbTipRemu.Items.AddRange(New Object() {"1 - Fixo", "2 - Fixo + Comissão", "3 - Comissão"})
        Me.cmbTipRemu.Location = New System.Drawing.Point(405, 220)
        Me.cmbTipRemu.Name = "cmbTipRemu"
        Me.cmbTipRemu.Size = New System.Drawing.Size(108, 22)
        Me.cmbTipRemu.TabIndex = 32
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(331, 221)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(77, 13)
        Me.Label39.TabIndex = 99
        Me.Label39.Text = "Remuneração:"
        '
        'txtLocalNasc
        '
        Me.txtLocalNasc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLocalNasc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLocalNasc.Enabled = False
        Me.txtLocalNasc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocalNasc.Location = New System.Drawing.Point(191, 130)
        Me.txtLocalNasc.MaxLength = 20
        Me.txtLocalNasc.Name = "txtLocalNasc"
        Me.txtLocalNasc.Size = New System.Drawing.Size(219, 20)
        Me.txtLocalNasc.TabIndex = 17
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(148, 131)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 13)
        Me.Label22.TabIndex = 97
        Me.Label22.Text = "Local:"
        '
        'txtComissao
        '
        Me.txtComissao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComissao.Enabled = False
        Me.txtComissao.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComissao.Location = New System.Drawing.Point(69, 250)
        Me.txtComissao.MaxLength = 25
        Me.txtComissao.Name = "txtComissao"
        Me.txtComissao.Size = New System.Drawing.Size(52, 20)
        Me.txtComissao.TabIndex = 34
        Me.txtComissao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(6, 251)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(56, 13)
        Me.Label38.TabIndex = 95
        Me.Label38.Text = "Comissão:"
        '
        'cmbEmpresa
        '
        Me.cmbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmpresa.Enabled = False
        Me.cmbEmpresa.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEmpresa.FormattingEnabled = True
        Me.cmbEmpresa.Items.AddRange(New Object() {"1   - Matriz"})
        Me.cmbEmpresa.Location = New System.Drawing.Point(376, 557)
        Me.cmbEmpresa.Name = "cmbEmpresa"
        Me.cmbEmpresa.Size = New System.Drawing.Size(269, 22)
        Me.cmbEmpresa.TabIndex = 51
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(318, 560)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(52, 13)
        Me.Label37.TabIndex = 93
        Me.Label37.Text = "Empresa:"
        '
        'cmbEstCiv
        '
        Me.cmbEstCiv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstCiv.Enabled = False
        Me.cmbEstCiv.FormattingEnabled = True
        Me.cmbEstCiv.Items.AddRange(New Object() {"Solteiro(a)", "Casado(a)", "Divorciado(a)"})
        Me.cmbEstCiv.Location = New System.Drawing.Point(524, 8)
        Me.cmbEstCiv.Name = "cmbEstCiv"
        Me.cmbEstCiv.Size = New System.Drawing.Size(121, 21)
        Me.cmbEstCiv.TabIndex = 4
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtParDep5)
        Me.GroupBox3.Controls.Add(Me.dtpDep5)
        Me.GroupBox3.Controls.Add(Me.txtNomDep5)
        Me.GroupBox3.Controls.Add(Me.txtParDep4)
        Me.GroupBox3.Controls.Add(Me.dtpDep4)
        Me.GroupBox3.Controls.Add(Me.txtNomDep4)
        Me.GroupBox3.Controls.Add(Me.txtParDep3)
        Me.GroupBox3.Controls.Add(Me.txtParDep2)
        Me.GroupBox3.Controls.Add(Me.txtParDep1)
        Me.GroupBox3.Controls.Add(Me.dtpDep3)
        Me.GroupBox3.Controls.Add(Me.dtpDep2)
        Me.GroupBox3.Controls.Add(Me.dtpDep1)
        Me.GroupBox3.Controls.Add(Me.txtNomDep3)
        Me.GroupBox3.Controls.Add(Me.txtNomDep2)
        Me.GroupBox3.Controls.Add(Me.txtNomDep1)
        Me.GroupBox3.Location = New System.Drawing.Point(112, 366)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(522, 150)
        Me.GroupBox3.TabIndex = 90
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dependentes"
        '
        'txtParDep5
        '
        Me.txtParDep5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParDep5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtParDep5.Enabled = False
        Me.txtParDep5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParDep5.Location = New System.Drawing.Point(354, 126)
        Me.txtParDep5.MaxLength = 60
        Me.txtParDep5.Name = "txtParDep5"
        Me.txtParDep5.Size = New System.Drawing.Size(162, 20)
        Me.txtParDep5.TabIndex = 101
        '
        'dtpDep5
        '
        Me.dtpDep5.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDep5.Enabled = False
        Me.dtpDep5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDep5.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDep5.Location = New System.Drawing.Point(248, 125)
        Me.dtpDep5.Name = "dtpDep5"
        Me.dtpDep5.Size = New System.Drawing.Size(89, 20)
        Me.dtpDep5.TabIndex = 100
        '
        'txtNomDep5
        '
        Me.txtNomDep5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNomDep5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomDep5.Enabled = False
        Me.txtNomDep5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomDep5.Location = New System.Drawing.Point(6, 126)
        Me.txtNomDep5.MaxLength = 60
        Me.txtNomDep5.Name = "txtNomDep5"
        Me.txtNomDep5.Size = New System.Drawing.Size(230, 20)
        Me.txtNomDep5.TabIndex = 99
        '
        'txtParDep4
        '
        Me.txtParDep4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParDep4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtParDep4.Enabled = False
        Me.txtParDep4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParDep4.Location = New System.Drawing.Point(354, 100)
        Me.txtParDep4.MaxLength = 60
        Me.txtParDep4.Name = "txtParDep4"
        Me.txtParDep4.Size = New System.Drawing.Size(162, 20)
        Me.txtParDep4.TabIndex = 98
        '
        'dtpDep4
        '
        Me.dtpDep4.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDep4.Enabled = False
        Me.dtpDep4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDep4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDep4.Location = New System.Drawing.Point(248, 99)
        Me.dtpDep4.Name = "dtpDep4"
        Me.dtpDep4.Size = New System.Drawing.Size(89, 20)
        Me.dtpDep4.TabIndex = 97
        '
        'txtNomDep4
        '
        Me.txtNomDep4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNomDep4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomDep4.Enabled = False
        Me.txtNomDep4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomDep4.Location = New System.Drawing.Point(6, 100)
        Me.txtNomDep4.MaxLength = 60
        Me.txtNomDep4.Name = "txtNomDep4"
        Me.txtNomDep4.Size = New System.Drawing.Size(230, 20)
        Me.txtNomDep4.TabIndex = 96
        '
        'txtParDep3
        '
        Me.txtParDep3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParDep3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtParDep3.Enabled = False
        Me.txtParDep3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParDep3.Location = New System.Drawing.Point(354, 74)
        Me.txtParDep3.MaxLength = 60
        Me.txtParDep3.Name = "txtParDep3"
        Me.txtParDep3.Size = New System.Drawing.Size(162, 20)
        Me.txtParDep3.TabIndex = 95
        '
        'txtParDep2
        '
        Me.txtParDep2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParDep2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtParDep2.Enabled = False
        Me.txtParDep2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParDep2.Location = New System.Drawing.Point(354, 48)
        Me.txtParDep2.MaxLength = 60
        Me.txtParDep2.Name = "txtParDep2"
        Me.txtParDep2.Size = New System.Drawing.Size(162, 20)
        Me.txtParDep2.TabIndex = 92
        '
        'txtParDep1
        '
        Me.txtParDep1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParDep1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtParDep1.Enabled = False
        Me.txtParDep1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParDep1.Location = New System.Drawing.Point(354, 23)
        Me.txtParDep1.MaxLength = 60
        Me.txtParDep1.Name = "txtParDep1"
        Me.txtParDep1.Size = New System.Drawing.Size(162, 20)
        Me.txtParDep1.TabIndex = 89
        '
        'dtpDep3
        '
        Me.dtpDep3.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDep3.Enabled = False
        Me.dtpDep3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDep3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDep3.Location = New System.Drawing.Point(248, 73)
        Me.dtpDep3.Name = "dtpDep3"
        Me.dtpDep3.Size = New System.Drawing.Size(89, 20)
        Me.dtpDep3.TabIndex = 94
        '
        'dtpDep2
        '
        Me.dtpDep2.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDep2.Enabled = False
        Me.dtpDep2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDep2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDep2.Location = New System.Drawing.Point(248, 48)
        Me.dtpDep2.Name = "dtpDep2"
        Me.dtpDep2.Size = New System.Drawing.Size(89, 20)
        Me.dtpDep2.TabIndex = 91
        '
        'dtpDep1
        '
        Me.dtpDep1.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDep1.Enabled = False
        Me.dtpDep1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDep1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDep1.Location = New System.Drawing.Point(248, 22)
        Me.dtpDep1.Name = "dtpDep1"
        Me.dtpDep1.Size = New System.Drawing.Size(89, 20)
        Me.dtpDep1.TabIndex = 88
        '
        'txtNomDep3
        '
        Me.txtNomDep3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNomDep3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomDep3.Enabled = False
        Me.txtNomDep3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomDep3.Location = New System.Drawing.Point(6, 74)
        Me.txtNomDep3.MaxLength = 60
        Me.txtNomDep3.Name = "txtNomDep3"
        Me.txtNomDep3.Size = New System.Drawing.Size(230, 20)
        Me.txtNomDep3.TabIndex = 93
        '
        'txtNomDep2
        '
        Me.txtNomDep2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNomDep2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomDep2.Enabled = False
        Me.txtNomDep2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomDep2.Location = New System.Drawing.Point(6, 48)
        Me.txtNomDep2.MaxLength = 60
        Me.txtNomDep2.Name = "txtNomDep2"
        Me.txtNomDep2.Size = New System.Drawing.Size(230, 20)
        Me.txtNomDep2.TabIndex = 90
        '
        'txtNomDep1
        '
        Me.txtNomDep1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNomDep1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomDep1.Enabled = False
        Me.txtNomDep1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomDep1.Location = New System.Drawing.Point(6, 22)
        Me.txtNomDep1.MaxLength = 60
        Me.txtNomDep1.Name = "txtNomDep1"
        Me.txtNomDep1.Size = New System.Drawing.Size(230, 20)
        Me.txtNomDep1.TabIndex = 87
        '
        'txtMae
        '
        Me.txtMae.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMae.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMae.Enabled = False
        Me.txtMae.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMae.Location = New System.Drawing.Point(344, 340)
        Me.txtMae.MaxLength = 40
        Me.txtMae.Name = "txtMae"
        Me.txtMae.Size = New System.Drawing.Size(250, 20)
        Me.txtMae.TabIndex = 46
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(306, 341)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(31, 13)
        Me.Label36.TabIndex = 89
        Me.Label36.Text = "Mãe:"
        '
        'txtPai
        '
        Me.txtPai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPai.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPai.Enabled = False
        Me.txtPai.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPai.Location = New System.Drawing.Point(41, 340)
        Me.txtPai.MaxLength = 40
        Me.txtPai.Name = "txtPai"
        Me.txtPai.Size = New System.Drawing.Size(250, 20)
        Me.txtPai.TabIndex = 45
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(6, 341)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(25, 13)
        Me.Label35.TabIndex = 87
        Me.Label35.Text = "Pai:"
        '
        'txtserie
        '
        Me.txtserie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtserie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtserie.Enabled = False
        Me.txtserie.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtserie.Location = New System.Drawing.Point(462, 100)
        Me.txtserie.MaxLength = 12
        Me.txtserie.Name = "txtserie"
        Me.txtserie.Size = New System.Drawing.Size(54, 20)
        Me.txtserie.TabIndex = 14
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(425, 101)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(35, 13)
        Me.Label34.TabIndex = 85
        Me.Label34.Text = "Série:"
        '
        'txtctps
        '
        Me.txtctps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtctps.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtctps.Enabled = False
        Me.txtctps.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtctps.Location = New System.Drawing.Point(355, 100)
        Me.txtctps.MaxLength = 12
        Me.txtctps.Name = "txtctps"
        Me.txtctps.Size = New System.Drawing.Size(64, 20)
        Me.txtctps.TabIndex = 13
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(318, 101)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 13)
        Me.Label33.TabIndex = 83
        Me.Label33.Text = "CTPS"
        '
        'mskAlmSA
        '
        Me.mskAlmSA.Enabled = False
        Me.mskAlmSA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAlmSA.Location = New System.Drawing.Point(554, 310)
        Me.mskAlmSA.Mask = "00:00 ás 00:00"
        Me.mskAlmSA.Name = "mskAlmSA"
        Me.mskAlmSA.Size = New System.Drawing.Size(91, 20)
        Me.mskAlmSA.TabIndex = 44
        Me.mskAlmSA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mskHorTrabSA
        '
        Me.mskHorTrabSA.Enabled = False
        Me.mskHorTrabSA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHorTrabSA.Location = New System.Drawing.Point(404, 310)
        Me.mskHorTrabSA.Mask = "00:00 ás 00:00"
        Me.mskHorTrabSA.Name = "mskHorTrabSA"
        Me.mskHorTrabSA.Size = New System.Drawing.Size(91, 20)
        Me.mskHorTrabSA.TabIndex = 43
        Me.mskHorTrabSA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mskAlmSS
        '
        Me.mskAlmSS.Enabled = False
        Me.mskAlmSS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAlmSS.Location = New System.Drawing.Point(555, 280)
        Me.mskAlmSS.Mask = "00:00 ás 00:00"
        Me.mskAlmSS.Name = "mskAlmSS"
        Me.mskAlmSS.Size = New System.Drawing.Size(91, 20)
        Me.mskAlmSS.TabIndex = 40
        Me.mskAlmSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mskHorTrabSS
        '
        Me.mskHorTrabSS.Enabled = False
        Me.mskHorTrabSS.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskHorTrabSS.Location = New System.Drawing.Point(405, 280)
        Me.mskHorTrabSS.Mask = "00:00 ás 00:00"
        Me.mskHorTrabSS.Name = "mskHorTrabSS"
        Me.mskHorTrabSS.Size = New System.Drawing.Size(91, 20)
        Me.mskHorTrabSS.TabIndex = 39
        Me.mskHorTrabSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(501, 311)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(45, 13)
        Me.Label32.TabIndex = 77
        Me.Label32.Text = "Almoço:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(502, 281)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(45, 13)
        Me.Label31.TabIndex = 76
        Me.Label31.Text = "Almoço:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(344, 311)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(57, 13)
        Me.Label30.TabIndex = 75
        Me.Label30.Text = "Hor. Sáb.:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(314, 281)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(73, 13)
        Me.Label29.TabIndex = 74
        Me.Label29.Text = "Hor. Seg/Qui:"
        '
        'txtSalario
        '
        Me.txtSalario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalario.Enabled = False
        Me.txtSalario.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalario.Location = New System.Drawing.Point(563, 220)
        Me.txtSalario.MaxLength = 25
        Me.txtSalario.Name = "txtSalario"
        Me.txtSalario.Size = New System.Drawing.Size(83, 20)
        Me.txtSalario.TabIndex = 33
        Me.txtSalario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(521, 221)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(43, 13)
        Me.Label28.TabIndex = 72
        Me.Label28.Text = "Salário:"
        '
        'txtApelido
        '
        Me.txtApelido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApelido.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtApelido.Enabled = False
        Me.txtApelido.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApelido.Location = New System.Drawing.Point(466, 250)
        Me.txtApelido.MaxLength = 25
        Me.txtApelido.Name = "txtApelido"
        Me.txtApelido.Size = New System.Drawing.Size(180, 20)
        Me.txtApelido.TabIndex = 37
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(418, 251)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(46, 13)
        Me.Label25.TabIndex = 70
        Me.Label25.Text = "Apelido:"
        '
        'dtpFerias
        '
        Me.dtpFerias.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFerias.Enabled = False
        Me.dtpFerias.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFerias.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFerias.Location = New System.Drawing.Point(64, 220)
        Me.dtpFerias.Name = "dtpFerias"
        Me.dtpFerias.Size = New System.Drawing.Size(98, 20)
        Me.dtpFerias.TabIndex = 30
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(6, 221)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 13)
        Me.Label21.TabIndex = 64
        Me.Label21.Text = "Últ. Férias"
        '
        'dtpRegistro
        '
        Me.dtpRegistro.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpRegistro.Enabled = False
        Me.dtpRegistro.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpRegistro.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRegistro.Location = New System.Drawing.Point(548, 190)
        Me.dtpRegistro.Name = "dtpRegistro"
        Me.dtpRegistro.Size = New System.Drawing.Size(98, 20)
        Me.dtpRegistro.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(474, 191)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "Dt. Registro"
        '
        'txtCargo
        '
        Me.txtCargo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCargo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCargo.Enabled = False
        Me.txtCargo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCargo.Location = New System.Drawing.Point(486, 70)
        Me.txtCargo.MaxLength = 20
        Me.txtCargo.Name = "txtCargo"
        Me.txtCargo.Size = New System.Drawing.Size(159, 20)
        Me.txtCargo.TabIndex = 10
        '
        'txtPis
        '
        Me.txtPis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPis.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPis.Enabled = False
        Me.txtPis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPis.Location = New System.Drawing.Point(355, 190)
        Me.txtPis.MaxLength = 18
        Me.txtPis.Name = "txtPis"
        Me.txtPis.Size = New System.Drawing.Size(118, 20)
        Me.txtPis.TabIndex = 28
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(324, 191)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 13)
        Me.Label20.TabIndex = 60
        Me.Label20.Text = "PIS"
        '
        'dtpCtps
        '
        Me.dtpCtps.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCtps.Enabled = False
        Me.dtpCtps.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpCtps.Location = New System.Drawing.Point(547, 97)
        Me.dtpCtps.Name = "dtpCtps"
        Me.dtpCtps.Size = New System.Drawing.Size(98, 21)
        Me.dtpCtps.TabIndex = 15
        '
        'dtpNascimento
        '
        Me.dtpNascimento.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpNascimento.Enabled = False
        Me.dtpNascimento.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpNascimento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNascimento.Location = New System.Drawing.Point(44, 130)
        Me.dtpNascimento.Name = "dtpNascimento"
        Me.dtpNascimento.Size = New System.Drawing.Size(98, 20)
        Me.dtpNascimento.TabIndex = 16
        '
        'dtpData
        '
        Me.dtpData.CalendarFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData.Enabled = False
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(547, 519)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(98, 21)
        Me.dtpData.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(521, 101)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(24, 13)
        Me.Label19.TabIndex = 54
        Me.Label19.Text = "DT:"
        '
        'txtOrgEmiRG
        '
        Me.txtOrgEmiRG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrgEmiRG.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOrgEmiRG.Enabled = False
        Me.txtOrgEmiRG.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrgEmiRG.Location = New System.Drawing.Point(570, 160)
        Me.txtOrgEmiRG.MaxLength = 12
        Me.txtOrgEmiRG.Name = "txtOrgEmiRG"
        Me.txtOrgEmiRG.Size = New System.Drawing.Size(75, 20)
        Me.txtOrgEmiRG.TabIndex = 25
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(507, 161)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 13)
        Me.Label18.TabIndex = 52
        Me.Label18.Text = "Org Emis."
        '
        'txtSexo
        '
        Me.txtSexo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSexo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSexo.Enabled = False
        Me.txtSexo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSexo.Location = New System.Drawing.Point(486, 10)
        Me.txtSexo.MaxLength = 1
        Me.txtSexo.Name = "txtSexo"
        Me.txtSexo.Size = New System.Drawing.Size(15, 20)
        Me.txtSexo.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(446, 11)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "Sexo"
        '
        'cmbEstado
        '
        Me.cmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstado.Enabled = False
        Me.cmbEstado.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmbEstado.FormattingEnabled = True
        Me.cmbEstado.Items.AddRange(New Object() {"SP", "AC", "AL", "AM", "AP", "BA", "CE", "DF", "ES", "GO", "MA", "MG", "MS", "MT", "PA", "PB", "PE", "PI", "PR", "RJ", "RN", "RO", "RR", "RS", "SC", "SE", "TO"})
        Me.cmbEstado.Location = New System.Drawing.Point(254, 70)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.Size = New System.Drawing.Size(46, 21)
        Me.cmbEstado.TabIndex = 8
        '
        'mskCEP
        '
        Me.mskCEP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCEP.Enabled = False
        Me.mskCEP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCEP.Location = New System.Drawing.Point(346, 70)
        Me.mskCEP.Mask = "00000-999"
        Me.mskCEP.Name = "mskCEP"
        Me.mskCEP.Size = New System.Drawing.Size(64, 20)
        Me.mskCEP.TabIndex = 9
        '
        'mskTelefone
        '
        Me.mskTelefone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskTelefone.Enabled = False
        Me.mskTelefone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskTelefone.Location = New System.Drawing.Point(64, 100)
        Me.mskTelefone.Mask = "(99) 00000-0000"
        Me.mskTelefone.Name = "mskTelefone"
        Me.mskTelefone.Size = New System.Drawing.Size(95, 20)
        Me.mskTelefone.TabIndex = 11
        '
        'mskCPF
        '
        Me.mskCPF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCPF.Enabled = False
        Me.mskCPF.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCPF.Location = New System.Drawing.Point(41, 187)
        Me.mskCPF.Mask = "000,000,000-99"
        Me.mskCPF.Name = "mskCPF"
        Me.mskCPF.Size = New System.Drawing.Size(90, 20)
        Me.mskCPF.TabIndex = 26
        '
        'mskCelular
        '
        Me.mskCelular.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCelular.Enabled = False
        Me.mskCelular.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCelular.Location = New System.Drawing.Point(217, 100)
        Me.mskCelular.Mask = "(99) 00000-0000"
        Me.mskCelular.Name = "mskCelular"
        Me.mskCelular.Size = New System.Drawing.Size(95, 20)
        Me.mskCelular.TabIndex = 12
        '
        'txtObservacao
        '
        Me.txtObservacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObservacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObservacao.Enabled = False
        Me.txtObservacao.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacao.Location = New System.Drawing.Point(189, 522)
        Me.txtObservacao.MaxLength = 60
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.Size = New System.Drawing.Size(352, 20)
        Me.txtObservacao.TabIndex = 49
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEmail.Enabled = False
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(52, 280)
        Me.txtEmail.MaxLength = 60
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(221, 20)
        Me.txtEmail.TabIndex = 38
        '
        'txtCidade
        '
        Me.txtCidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCidade.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCidade.Enabled = False
        Me.txtCidade.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCidade.Location = New System.Drawing.Point(58, 70)
        Me.txtCidade.MaxLength = 25
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(139, 20)
        Me.txtCidade.TabIndex = 7
        '
        'txtBairro
        '
        Me.txtBairro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBairro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBairro.Enabled = False
        Me.txtBairro.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBairro.Location = New System.Drawing.Point(501, 40)
        Me.txtBairro.MaxLength = 25
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(144, 20)
        Me.txtBairro.TabIndex = 6
        '
        'txtEndereco
        '
        Me.txtEndereco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEndereco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEndereco.Enabled = False
        Me.txtEndereco.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(71, 40)
        Me.txtEndereco.MaxLength = 60
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(369, 20)
        Me.txtEndereco.TabIndex = 5
        '
        'txtNome
        '
        Me.txtNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNome.Enabled = False
        Me.txtNome.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(112, 10)
        Me.txtNome.MaxLength = 40
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(328, 20)
        Me.txtNome.TabIndex = 2
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox3.Enabled = False
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(58, 10)
        Me.TextBox3.MaxLength = 4
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(42, 20)
        Me.TextBox3.TabIndex = 1
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(109, 524)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(74, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Observações:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(442, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Cargo:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(6, 131)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 13)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Nasc.:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(6, 281)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "EMail:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(6, 190)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "CPF:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(165, 101)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Celular:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(6, 101)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Telefone:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(310, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "CEP:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(204, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Estado:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(6, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Cidade:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(452, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Bairro:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Endereço:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(6, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Código:"
        '
        'PicFoto
        '
        Me.PicFoto.BackColor = System.Drawing.Color.Transparent
        Me.PicFoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicFoto.Location = New System.Drawing.Point(13, 404)
        Me.PicFoto.Name = "PicFoto"
        Me.PicFoto.Size = New System.Drawing.Size(87, 94)
        Me.PicFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFoto.TabIndex = 56
        Me.PicFoto.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgvContasFunc)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(677, 25)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(315, 436)
        Me.GroupBox2.TabIndex = 71
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Contas em Aberto"
        '
        'dgvContasFunc
        '
        Me.dgvContasFunc.AllowUserToAddRows = False
        Me.dgvContasFunc.AllowUserToDeleteRows = False
        Me.dgvContasFunc.BackgroundColor = System.Drawing.Color.Silver
        Me.dgvContasFunc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvContasFunc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvContasFunc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvContasFunc.Location = New System.Drawing.Point(3, 17)
        Me.dgvContasFunc.Name = "dgvContasFunc"
        Me.dgvContasFunc.ReadOnly = True
        Me.dgvContasFunc.RowHeadersVisible = False
        Me.dgvContasFunc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvContasFunc.Size = New System.Drawing.Size(309, 416)
        Me.dgvContasFunc.TabIndex = 0
        '
        'dtpInicio
        '
        Me.dtpInicio.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicio.Location = New System.Drawing.Point(732, 589)
        Me.dtpInicio.Name = "dtpInicio"
        Me.dtpInicio.Size = New System.Drawing.Size(119, 23)
        Me.dtpInicio.TabIndex = 93
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(684, 593)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(49, 15)
        Me.Label26.TabIndex = 92
        Me.Label26.Text = "Periodo:"
        '
        'dtpFinal
        '
        Me.dtpFinal.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(874, 589)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(111, 23)
        Me.dtpFinal.TabIndex = 94
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(857, 593)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(13, 15)
        Me.Label27.TabIndex = 95
        Me.Label27.Text = "a"
        '
        'btnFolPonto
        '
        Me.btnFolPonto.BackColor = System.Drawing.Color.Transparent
        Me.btnFolPonto.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFolPonto.ForeColor = System.Drawing.Color.Black
        Me.btnFolPonto.Image = My.Resources.Resources.printer
        Me.btnFolPonto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFolPonto.Location = New System.Drawing.Point(788, 512)
        Me.btnFolPonto.Name = "btnFolPonto"
        Me.btnFolPonto.Size = New System.Drawing.Size(95, 30)
        Me.btnFolPonto.TabIndex = 28
        Me.btnFolPonto.Text = "&F. Ponto"
        Me.btnFolPonto.UseVisualStyleBackColor = False
        '
        'btnFicha
        '
        Me.btnFicha.BackColor = System.Drawing.Color.Transparent
        Me.btnFicha.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFicha.ForeColor = System.Drawing.Color.Black
        Me.btnFicha.Image = My.Resources.Resources.printer
        Me.btnFicha.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFicha.Location = New System.Drawing.Point(687, 548)
        Me.btnFicha.Name = "btnFicha"
        Me.btnFicha.Size = New System.Drawing.Size(95, 30)
        Me.btnFicha.TabIndex = 24
        Me.btnFicha.Text = "&Ficha"
        Me.btnFicha.UseVisualStyleBackColor = False
        '
        'btnFerias
        '
        Me.btnFerias.BackColor = System.Drawing.Color.Transparent
        Me.btnFerias.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFerias.ForeColor = System.Drawing.Color.Black
        Me.btnFerias.Image = My.Resources.Resources.printer
        Me.btnFerias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFerias.Location = New System.Drawing.Point(889, 512)
        Me.btnFerias.Name = "btnFerias"
        Me.btnFerias.Size = New System.Drawing.Size(95, 30)
        Me.btnFerias.TabIndex = 26
        Me.btnFerias.Text = "&Av de Férias"
        Me.btnFerias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFerias.UseVisualStyleBackColor = False
        '
        'btnContra
        '
        Me.btnContra.BackColor = System.Drawing.Color.Transparent
        Me.btnContra.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContra.Image = My.Resources.Resources.printer
        Me.btnContra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnContra.Location = New System.Drawing.Point(687, 512)
        Me.btnContra.Name = "btnContra"
        Me.btnContra.Size = New System.Drawing.Size(95, 30)
        Me.btnContra.TabIndex = 27
        Me.btnContra.Text = "&Contrato"
        Me.btnContra.UseVisualStyleBackColor = False
        '
        'btnAlterar
        '
        Me.btnAlterar.BackColor = System.Drawing.Color.Transparent
        Me.btnAlterar.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlterar.Image = My.Resources.Resources.page_edit
        Me.btnAlterar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAlterar.Location = New System.Drawing.Point(788, 476)
        Me.btnAlterar.Name = "btnAlterar"
        Me.btnAlterar.Size = New System.Drawing.Size(95, 30)
        Me.btnAlterar.TabIndex = 19
        Me.btnAlterar.Text = "&Alterar"
        Me.btnAlterar.UseVisualStyleBackColor = False
        '
        'btnNovo
        '
        Me.btnNovo.BackColor = System.Drawing.Color.Transparent
        Me.btnNovo.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovo.Image = My.Resources.Resources.page
        Me.btnNovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNovo.Location = New System.Drawing.Point(687, 476)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(95, 30)
        Me.btnNovo.TabIndex = 18
        Me.btnNovo.Text = "&Novo"
        Me.btnNovo.UseVisualStyleBackColor = False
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
        'cmbCarta
        '
        Me.cmbCarta.BackColor = System.Drawing.Color.Honeydew
        Me.cmbCarta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCarta.Enabled = False
        Me.cmbCarta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCarta.FormattingEnabled = True
        Me.cmbCarta.Items.AddRange(New Object() {"0 - Aviso de Prévio", "1 - Rescisão de Contrato", "2 - Advertência", "3 - Prorrogação de Contrato", "4 - Carta de Referencia", "5 - Termo de Responsabilida", "6 - Declaração de Dependentes", "7 - Acordo para Compensação", "8 - Desistencia de VT", "9 - Declaração Opção FGTS", "A - Recibo CTPS", "B - FICHA DE REGISTRO", "C - Recibo de Vale Transporte"})
        Me.cmbCarta.Location = New System.Drawing.Point(687, 629)
        Me.cmbCarta.Name = "cmbCarta"
        Me.cmbCarta.Size = New System.Drawing.Size(183, 21)
        Me.cmbCarta.TabIndex = 98
        '
        'btnImpCarta
        '
        Me.btnImpCarta.BackColor = System.Drawing.Color.Transparent
        Me.btnImpCarta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImpCarta.Enabled = False
        Me.btnImpCarta.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpCarta.Image = My.Resources.Resources.printer
        Me.btnImpCarta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImpCarta.Location = New System.Drawing.Point(890, 623)
        Me.btnImpCarta.Name = "btnImpCarta"
        Me.btnImpCarta.Size = New System.Drawing.Size(95, 30)
        Me.btnImpCarta.TabIndex = 99
        Me.btnImpCarta.Text = "&Imp. Carta"
        Me.btnImpCarta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImpCarta.UseVisualStyleBackColor = False
        '
        'btnGravar
        '
        Me.btnGravar.BackColor = System.Drawing.Color.Transparent
        Me.btnGravar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnGravar.Enabled = False
        Me.btnGravar.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGravar.Image = My.Resources.Resources.disk_multiple
        Me.btnGravar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGravar.Location = New System.Drawing.Point(788, 548)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(95, 30)
        Me.btnGravar.TabIndex = 21
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.UseVisualStyleBackColor = False
        '
        'btnSair
        '
        Me.btnSair.BackColor = System.Drawing.Color.Transparent
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSair.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = My.Resources.Resources.door_in
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(890, 548)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(95, 30)
        Me.btnSair.TabIndex = 29
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = False
        '
        'btnExcluir
        '
        Me.btnExcluir.BackColor = System.Drawing.Color.Transparent
        Me.btnExcluir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExcluir.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluir.Image = My.Resources.Resources.cross
        Me.btnExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcluir.Location = New System.Drawing.Point(889, 476)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(95, 30)
        Me.btnExcluir.TabIndex = 20
        Me.btnExcluir.Text = "&Excluir"
        Me.btnExcluir.UseVisualStyleBackColor = False
        Me.btnExcluir.Visible = False
        '
        'Funcionarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1000, 669)
        Me.Controls.Add(Me.btnImpCarta)
        Me.Controls.Add(Me.cmbCarta)
        Me.Controls.Add(Me.btnFolPonto)
        Me.Controls.Add(Me.btnFicha)
        Me.Controls.Add(Me.btnFerias)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.dtpFinal)
        Me.Controls.Add(Me.dtpInicio)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnGravar)
        Me.Controls.Add(Me.btnContra)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnAlterar)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "Funcionarios"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Funcionarios"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PicLCEP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvContasFunc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNomes As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmbEstado As System.Windows.Forms.ComboBox
    Friend WithEvents mskCEP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskTelefone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskCPF As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskCelular As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtObservacao As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSexo As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtOrgEmiRG As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents PicFoto As System.Windows.Forms.PictureBox
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnAlterar As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnGravar As System.Windows.Forms.Button
    Friend WithEvents dtpCtps As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpNascimento As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPis As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnContra As System.Windows.Forms.Button
    Friend WithEvents txtCargo As System.Windows.Forms.TextBox
    Friend WithEvents dtpFerias As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents dtpRegistro As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtApelido As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvContasFunc As System.Windows.Forms.DataGridView
    Friend WithEvents dtpInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtSalario As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnFicha As System.Windows.Forms.Button
    Friend WithEvents btnFerias As System.Windows.Forms.Button
    Friend WithEvents btnFolPonto As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents mskAlmSA As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskHorTrabSA As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskAlmSS As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskHorTrabSS As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtserie As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtctps As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtMae As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtPai As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtParDep3 As System.Windows.Forms.TextBox
    Friend WithEvents txtParDep2 As System.Windows.Forms.TextBox
    Friend WithEvents txtParDep1 As System.Windows.Forms.TextBox
    Friend WithEvents dtpDep3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDep2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDep1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtNomDep3 As System.Windows.Forms.TextBox
    Friend WithEvents txtNomDep2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNomDep1 As System.Windows.Forms.TextBox
    Friend WithEvents txtParDep4 As System.Windows.Forms.TextBox
    Friend WithEvents dtpDep4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtNomDep4 As System.Windows.Forms.TextBox
    Friend WithEvents txtParDep5 As System.Windows.Forms.TextBox
    Friend WithEvents dtpDep5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtNomDep5 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmbEstCiv As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEmpresa As System.Windows.Forms.ComboBox
    Friend WithEvents txtComissao As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cmbTipRemu As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtLocalNasc As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbGrau As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtValeTransp As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cmbContrato As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cmbTipVT As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbEstatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents cmbControle As System.Windows.Forms.ComboBox
    Friend WithEvents dtpExa As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnEnvCont As System.Windows.Forms.Button
    Friend WithEvents btnEnvFicha As System.Windows.Forms.Button
    Friend WithEvents cmbPesEmp As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents mskAlmSE As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskHorTrabSe As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents dtpPis As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtSecao As System.Windows.Forms.TextBox
    Friend WithEvents txtZona As System.Windows.Forms.TextBox
    Friend WithEvents txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtReserv As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents dtpEmiRG As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtRG As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtReferencia As System.Windows.Forms.TextBox
    Friend WithEvents cmbEst As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCarta As System.Windows.Forms.ComboBox
    Friend WithEvents btnImpCarta As System.Windows.Forms.Button
    Friend WithEvents dtpDemissao As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label52 As System.Windows.Forms.Label
End Class
